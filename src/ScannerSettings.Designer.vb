<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScannerSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Label15 As System.Windows.Forms.Label
        Dim Label14 As System.Windows.Forms.Label
        Dim Label20 As System.Windows.Forms.Label
        Dim Label6 As System.Windows.Forms.Label
        Dim Label16 As System.Windows.Forms.Label
        Dim Label17 As System.Windows.Forms.Label
        Dim Label18 As System.Windows.Forms.Label
        Dim Label19 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim Label1 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        Dim Label5 As System.Windows.Forms.Label
        Dim Label7 As System.Windows.Forms.Label
        Dim Label8 As System.Windows.Forms.Label
        Dim Label9 As System.Windows.Forms.Label
        Dim Label10 As System.Windows.Forms.Label
        Dim Label11 As System.Windows.Forms.Label
        Dim Label12 As System.Windows.Forms.Label
        Dim Label13 As System.Windows.Forms.Label
        Dim Label21 As System.Windows.Forms.Label
        Dim Label22 As System.Windows.Forms.Label
        Dim Label23 As System.Windows.Forms.Label
        Dim Label24 As System.Windows.Forms.Label
        Dim Label25 As System.Windows.Forms.Label
        Dim Label26 As System.Windows.Forms.Label
        Dim Label30 As System.Windows.Forms.Label
        Dim Label31 As System.Windows.Forms.Label
        Dim Label32 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ScannerSettings))
        Me.txtPassword2 = New System.Windows.Forms.TextBox()
        Me.txtPassword1 = New System.Windows.Forms.TextBox()
        Me.txtLeftScannerInPollTime = New System.Windows.Forms.TextBox()
        Me.txtLeftScannerInBaudrate = New System.Windows.Forms.TextBox()
        Me.txtLeftScannerInDataBits = New System.Windows.Forms.TextBox()
        Me.txtLeftScannerInStopBits = New System.Windows.Forms.TextBox()
        Me.txtLeftScannerInParity = New System.Windows.Forms.TextBox()
        Me.txtLeftScannerInPortName = New System.Windows.Forms.TextBox()
        Me.txtUpdated = New System.Windows.Forms.TextBox()
        Me.chkLeftScannerInLive = New System.Windows.Forms.CheckBox()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.chkRightScannerInLive = New System.Windows.Forms.CheckBox()
        Me.txtRightScannerInPollTime = New System.Windows.Forms.TextBox()
        Me.txtRightScannerInBaudRate = New System.Windows.Forms.TextBox()
        Me.txtRightScannerInDatabits = New System.Windows.Forms.TextBox()
        Me.txtRightScannerInStopBits = New System.Windows.Forms.TextBox()
        Me.txtRightScannerInParity = New System.Windows.Forms.TextBox()
        Me.txtRightScannerInPortName = New System.Windows.Forms.TextBox()
        Me.chkLeftScannerOutLive = New System.Windows.Forms.CheckBox()
        Me.txtLeftScannerOutBaudRate = New System.Windows.Forms.TextBox()
        Me.txtLeftScannerOutDataBits = New System.Windows.Forms.TextBox()
        Me.txtLeftScannerOutStopBits = New System.Windows.Forms.TextBox()
        Me.txtLeftScannerOutParity = New System.Windows.Forms.TextBox()
        Me.txtLeftScannerOutPortName = New System.Windows.Forms.TextBox()
        Me.chkRightScannerOutLive = New System.Windows.Forms.CheckBox()
        Me.txtrightScannerOutBaudRate = New System.Windows.Forms.TextBox()
        Me.txtRightScannerOutDataBits = New System.Windows.Forms.TextBox()
        Me.txtRightScannerOutStopBits = New System.Windows.Forms.TextBox()
        Me.txtrightScannerOutParity = New System.Windows.Forms.TextBox()
        Me.txtRightScannerOutPortName = New System.Windows.Forms.TextBox()
        Me.txtPasswordOrig = New System.Windows.Forms.TextBox()
        Me.txtResetDelay = New System.Windows.Forms.TextBox()
        Me.txtIOInputBit1 = New System.Windows.Forms.TextBox()
        Me.txtPLCPollTimer = New System.Windows.Forms.TextBox()
        Me.txtIOConnectionString = New System.Windows.Forms.TextBox()
        Me.chkLiveIO = New System.Windows.Forms.CheckBox()
        Label15 = New System.Windows.Forms.Label()
        Label14 = New System.Windows.Forms.Label()
        Label20 = New System.Windows.Forms.Label()
        Label6 = New System.Windows.Forms.Label()
        Label16 = New System.Windows.Forms.Label()
        Label17 = New System.Windows.Forms.Label()
        Label18 = New System.Windows.Forms.Label()
        Label19 = New System.Windows.Forms.Label()
        Label2 = New System.Windows.Forms.Label()
        Label1 = New System.Windows.Forms.Label()
        Label3 = New System.Windows.Forms.Label()
        Label4 = New System.Windows.Forms.Label()
        Label5 = New System.Windows.Forms.Label()
        Label7 = New System.Windows.Forms.Label()
        Label8 = New System.Windows.Forms.Label()
        Label9 = New System.Windows.Forms.Label()
        Label10 = New System.Windows.Forms.Label()
        Label11 = New System.Windows.Forms.Label()
        Label12 = New System.Windows.Forms.Label()
        Label13 = New System.Windows.Forms.Label()
        Label21 = New System.Windows.Forms.Label()
        Label22 = New System.Windows.Forms.Label()
        Label23 = New System.Windows.Forms.Label()
        Label24 = New System.Windows.Forms.Label()
        Label25 = New System.Windows.Forms.Label()
        Label26 = New System.Windows.Forms.Label()
        Label30 = New System.Windows.Forms.Label()
        Label31 = New System.Windows.Forms.Label()
        Label32 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label15
        '
        Label15.AutoSize = True
        Label15.Location = New System.Drawing.Point(11, 41)
        Label15.Name = "Label15"
        Label15.Size = New System.Drawing.Size(98, 13)
        Label15.TabIndex = 297
        Label15.Text = "ReEnter Password:"
        '
        'Label14
        '
        Label14.AutoSize = True
        Label14.Location = New System.Drawing.Point(11, 15)
        Label14.Name = "Label14"
        Label14.Size = New System.Drawing.Size(56, 13)
        Label14.TabIndex = 296
        Label14.Text = "Password:"
        '
        'Label20
        '
        Label20.AutoSize = True
        Label20.Location = New System.Drawing.Point(11, 78)
        Label20.Name = "Label20"
        Label20.Size = New System.Drawing.Size(129, 13)
        Label20.TabIndex = 318
        Label20.Text = "Left Scanner In Poll Time:"
        '
        'Label6
        '
        Label6.AutoSize = True
        Label6.Location = New System.Drawing.Point(11, 208)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(134, 13)
        Label6.TabIndex = 316
        Label6.Text = "Left Scanner In BaudRate:"
        '
        'Label16
        '
        Label16.AutoSize = True
        Label16.Location = New System.Drawing.Point(11, 182)
        Label16.Name = "Label16"
        Label16.Size = New System.Drawing.Size(123, 13)
        Label16.TabIndex = 315
        Label16.Text = "Left Scanner In DataBits"
        '
        'Label17
        '
        Label17.AutoSize = True
        Label17.Location = New System.Drawing.Point(11, 156)
        Label17.Name = "Label17"
        Label17.Size = New System.Drawing.Size(125, 13)
        Label17.TabIndex = 314
        Label17.Text = "Left Scanner In StopBits:"
        '
        'Label18
        '
        Label18.AutoSize = True
        Label18.Location = New System.Drawing.Point(11, 130)
        Label18.Name = "Label18"
        Label18.Size = New System.Drawing.Size(112, 13)
        Label18.TabIndex = 313
        Label18.Text = "Left Scanner In Parity:"
        '
        'Label19
        '
        Label19.AutoSize = True
        Label19.Location = New System.Drawing.Point(11, 104)
        Label19.Name = "Label19"
        Label19.Size = New System.Drawing.Size(136, 13)
        Label19.TabIndex = 312
        Label19.Text = "Left Scanner In Port Name:"
        '
        'Label2
        '
        Label2.AutoSize = True
        Label2.Location = New System.Drawing.Point(427, 454)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(74, 13)
        Label2.TabIndex = 320
        Label2.Text = "Last Updated:"
        '
        'Label1
        '
        Label1.AutoSize = True
        Label1.Location = New System.Drawing.Point(417, 78)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(136, 13)
        Label1.TabIndex = 335
        Label1.Text = "Right Scanner In Poll Time:"
        '
        'Label3
        '
        Label3.AutoSize = True
        Label3.Location = New System.Drawing.Point(417, 208)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(141, 13)
        Label3.TabIndex = 333
        Label3.Text = "Right Scanner In BaudRate:"
        '
        'Label4
        '
        Label4.AutoSize = True
        Label4.Location = New System.Drawing.Point(417, 182)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(130, 13)
        Label4.TabIndex = 332
        Label4.Text = "Right Scanner In DataBits"
        '
        'Label5
        '
        Label5.AutoSize = True
        Label5.Location = New System.Drawing.Point(417, 156)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(132, 13)
        Label5.TabIndex = 331
        Label5.Text = "Right Scanner In StopBits:"
        '
        'Label7
        '
        Label7.AutoSize = True
        Label7.Location = New System.Drawing.Point(417, 130)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(119, 13)
        Label7.TabIndex = 330
        Label7.Text = "Right Scanner In Parity:"
        '
        'Label8
        '
        Label8.AutoSize = True
        Label8.Location = New System.Drawing.Point(417, 104)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(143, 13)
        Label8.TabIndex = 329
        Label8.Text = "Right Scanner In Port Name:"
        '
        'Label9
        '
        Label9.AutoSize = True
        Label9.Location = New System.Drawing.Point(11, 388)
        Label9.Name = "Label9"
        Label9.Size = New System.Drawing.Size(142, 13)
        Label9.TabIndex = 346
        Label9.Text = "Left Scanner Out BaudRate:"
        '
        'Label10
        '
        Label10.AutoSize = True
        Label10.Location = New System.Drawing.Point(11, 362)
        Label10.Name = "Label10"
        Label10.Size = New System.Drawing.Size(131, 13)
        Label10.TabIndex = 345
        Label10.Text = "Left Scanner Out DataBits"
        '
        'Label11
        '
        Label11.AutoSize = True
        Label11.Location = New System.Drawing.Point(11, 336)
        Label11.Name = "Label11"
        Label11.Size = New System.Drawing.Size(133, 13)
        Label11.TabIndex = 344
        Label11.Text = "Left Scanner Out StopBits:"
        '
        'Label12
        '
        Label12.AutoSize = True
        Label12.Location = New System.Drawing.Point(11, 310)
        Label12.Name = "Label12"
        Label12.Size = New System.Drawing.Size(120, 13)
        Label12.TabIndex = 343
        Label12.Text = "Left Scanner Out Parity:"
        '
        'Label13
        '
        Label13.AutoSize = True
        Label13.Location = New System.Drawing.Point(11, 284)
        Label13.Name = "Label13"
        Label13.Size = New System.Drawing.Size(144, 13)
        Label13.TabIndex = 342
        Label13.Text = "Left Scanner Out Port Name:"
        '
        'Label21
        '
        Label21.AutoSize = True
        Label21.Location = New System.Drawing.Point(417, 388)
        Label21.Name = "Label21"
        Label21.Size = New System.Drawing.Size(149, 13)
        Label21.TabIndex = 357
        Label21.Text = "Right Scanner Out BaudRate:"
        '
        'Label22
        '
        Label22.AutoSize = True
        Label22.Location = New System.Drawing.Point(417, 362)
        Label22.Name = "Label22"
        Label22.Size = New System.Drawing.Size(138, 13)
        Label22.TabIndex = 356
        Label22.Text = "Right Scanner Out DataBits"
        '
        'Label23
        '
        Label23.AutoSize = True
        Label23.Location = New System.Drawing.Point(417, 336)
        Label23.Name = "Label23"
        Label23.Size = New System.Drawing.Size(140, 13)
        Label23.TabIndex = 355
        Label23.Text = "Right Scanner Out StopBits:"
        '
        'Label24
        '
        Label24.AutoSize = True
        Label24.Location = New System.Drawing.Point(417, 310)
        Label24.Name = "Label24"
        Label24.Size = New System.Drawing.Size(127, 13)
        Label24.TabIndex = 354
        Label24.Text = "Right Scanner Out Parity:"
        '
        'Label25
        '
        Label25.AutoSize = True
        Label25.Location = New System.Drawing.Point(417, 284)
        Label25.Name = "Label25"
        Label25.Size = New System.Drawing.Size(151, 13)
        Label25.TabIndex = 353
        Label25.Text = "Right Scanner Out Port Name:"
        '
        'Label26
        '
        Label26.AutoSize = True
        Label26.Location = New System.Drawing.Point(417, 41)
        Label26.Name = "Label26"
        Label26.Size = New System.Drawing.Size(127, 13)
        Label26.TabIndex = 361
        Label26.Text = "Screen Reset Delay (ms):"
        '
        'txtPassword2
        '
        Me.txtPassword2.Location = New System.Drawing.Point(153, 38)
        Me.txtPassword2.Name = "txtPassword2"
        Me.txtPassword2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword2.Size = New System.Drawing.Size(247, 20)
        Me.txtPassword2.TabIndex = 295
        '
        'txtPassword1
        '
        Me.txtPassword1.Location = New System.Drawing.Point(153, 12)
        Me.txtPassword1.Name = "txtPassword1"
        Me.txtPassword1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword1.Size = New System.Drawing.Size(247, 20)
        Me.txtPassword1.TabIndex = 294
        '
        'txtLeftScannerInPollTime
        '
        Me.txtLeftScannerInPollTime.Location = New System.Drawing.Point(153, 75)
        Me.txtLeftScannerInPollTime.Name = "txtLeftScannerInPollTime"
        Me.txtLeftScannerInPollTime.Size = New System.Drawing.Size(247, 20)
        Me.txtLeftScannerInPollTime.TabIndex = 317
        '
        'txtLeftScannerInBaudrate
        '
        Me.txtLeftScannerInBaudrate.Location = New System.Drawing.Point(153, 205)
        Me.txtLeftScannerInBaudrate.Name = "txtLeftScannerInBaudrate"
        Me.txtLeftScannerInBaudrate.Size = New System.Drawing.Size(247, 20)
        Me.txtLeftScannerInBaudrate.TabIndex = 311
        '
        'txtLeftScannerInDataBits
        '
        Me.txtLeftScannerInDataBits.Location = New System.Drawing.Point(153, 179)
        Me.txtLeftScannerInDataBits.Name = "txtLeftScannerInDataBits"
        Me.txtLeftScannerInDataBits.Size = New System.Drawing.Size(247, 20)
        Me.txtLeftScannerInDataBits.TabIndex = 310
        '
        'txtLeftScannerInStopBits
        '
        Me.txtLeftScannerInStopBits.Location = New System.Drawing.Point(153, 153)
        Me.txtLeftScannerInStopBits.Name = "txtLeftScannerInStopBits"
        Me.txtLeftScannerInStopBits.Size = New System.Drawing.Size(247, 20)
        Me.txtLeftScannerInStopBits.TabIndex = 309
        '
        'txtLeftScannerInParity
        '
        Me.txtLeftScannerInParity.Location = New System.Drawing.Point(153, 127)
        Me.txtLeftScannerInParity.Name = "txtLeftScannerInParity"
        Me.txtLeftScannerInParity.Size = New System.Drawing.Size(247, 20)
        Me.txtLeftScannerInParity.TabIndex = 308
        '
        'txtLeftScannerInPortName
        '
        Me.txtLeftScannerInPortName.Location = New System.Drawing.Point(153, 101)
        Me.txtLeftScannerInPortName.Name = "txtLeftScannerInPortName"
        Me.txtLeftScannerInPortName.Size = New System.Drawing.Size(247, 20)
        Me.txtLeftScannerInPortName.TabIndex = 307
        '
        'txtUpdated
        '
        Me.txtUpdated.Enabled = False
        Me.txtUpdated.Location = New System.Drawing.Point(569, 451)
        Me.txtUpdated.Name = "txtUpdated"
        Me.txtUpdated.Size = New System.Drawing.Size(247, 20)
        Me.txtUpdated.TabIndex = 319
        '
        'chkLeftScannerInLive
        '
        Me.chkLeftScannerInLive.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkLeftScannerInLive.Location = New System.Drawing.Point(14, 231)
        Me.chkLeftScannerInLive.Name = "chkLeftScannerInLive"
        Me.chkLeftScannerInLive.Size = New System.Drawing.Size(158, 19)
        Me.chkLeftScannerInLive.TabIndex = 321
        Me.chkLeftScannerInLive.Text = "Left Scanner In Live:"
        Me.chkLeftScannerInLive.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(727, 517)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(103, 29)
        Me.btnExit.TabIndex = 323
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(618, 517)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(103, 29)
        Me.btnSave.TabIndex = 322
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'chkRightScannerInLive
        '
        Me.chkRightScannerInLive.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkRightScannerInLive.Location = New System.Drawing.Point(420, 231)
        Me.chkRightScannerInLive.Name = "chkRightScannerInLive"
        Me.chkRightScannerInLive.Size = New System.Drawing.Size(158, 19)
        Me.chkRightScannerInLive.TabIndex = 336
        Me.chkRightScannerInLive.Text = "Right Scanner In Live:"
        Me.chkRightScannerInLive.UseVisualStyleBackColor = True
        '
        'txtRightScannerInPollTime
        '
        Me.txtRightScannerInPollTime.Location = New System.Drawing.Point(569, 75)
        Me.txtRightScannerInPollTime.Name = "txtRightScannerInPollTime"
        Me.txtRightScannerInPollTime.Size = New System.Drawing.Size(247, 20)
        Me.txtRightScannerInPollTime.TabIndex = 334
        '
        'txtRightScannerInBaudRate
        '
        Me.txtRightScannerInBaudRate.Location = New System.Drawing.Point(569, 205)
        Me.txtRightScannerInBaudRate.Name = "txtRightScannerInBaudRate"
        Me.txtRightScannerInBaudRate.Size = New System.Drawing.Size(247, 20)
        Me.txtRightScannerInBaudRate.TabIndex = 328
        '
        'txtRightScannerInDatabits
        '
        Me.txtRightScannerInDatabits.Location = New System.Drawing.Point(569, 179)
        Me.txtRightScannerInDatabits.Name = "txtRightScannerInDatabits"
        Me.txtRightScannerInDatabits.Size = New System.Drawing.Size(247, 20)
        Me.txtRightScannerInDatabits.TabIndex = 327
        '
        'txtRightScannerInStopBits
        '
        Me.txtRightScannerInStopBits.Location = New System.Drawing.Point(569, 153)
        Me.txtRightScannerInStopBits.Name = "txtRightScannerInStopBits"
        Me.txtRightScannerInStopBits.Size = New System.Drawing.Size(247, 20)
        Me.txtRightScannerInStopBits.TabIndex = 326
        '
        'txtRightScannerInParity
        '
        Me.txtRightScannerInParity.Location = New System.Drawing.Point(569, 127)
        Me.txtRightScannerInParity.Name = "txtRightScannerInParity"
        Me.txtRightScannerInParity.Size = New System.Drawing.Size(247, 20)
        Me.txtRightScannerInParity.TabIndex = 325
        '
        'txtRightScannerInPortName
        '
        Me.txtRightScannerInPortName.Location = New System.Drawing.Point(569, 101)
        Me.txtRightScannerInPortName.Name = "txtRightScannerInPortName"
        Me.txtRightScannerInPortName.Size = New System.Drawing.Size(247, 20)
        Me.txtRightScannerInPortName.TabIndex = 324
        '
        'chkLeftScannerOutLive
        '
        Me.chkLeftScannerOutLive.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkLeftScannerOutLive.Location = New System.Drawing.Point(14, 411)
        Me.chkLeftScannerOutLive.Name = "chkLeftScannerOutLive"
        Me.chkLeftScannerOutLive.Size = New System.Drawing.Size(158, 19)
        Me.chkLeftScannerOutLive.TabIndex = 347
        Me.chkLeftScannerOutLive.Text = "Left Scanner Out Live:"
        Me.chkLeftScannerOutLive.UseVisualStyleBackColor = True
        '
        'txtLeftScannerOutBaudRate
        '
        Me.txtLeftScannerOutBaudRate.Location = New System.Drawing.Point(153, 385)
        Me.txtLeftScannerOutBaudRate.Name = "txtLeftScannerOutBaudRate"
        Me.txtLeftScannerOutBaudRate.Size = New System.Drawing.Size(247, 20)
        Me.txtLeftScannerOutBaudRate.TabIndex = 341
        '
        'txtLeftScannerOutDataBits
        '
        Me.txtLeftScannerOutDataBits.Location = New System.Drawing.Point(153, 359)
        Me.txtLeftScannerOutDataBits.Name = "txtLeftScannerOutDataBits"
        Me.txtLeftScannerOutDataBits.Size = New System.Drawing.Size(247, 20)
        Me.txtLeftScannerOutDataBits.TabIndex = 340
        '
        'txtLeftScannerOutStopBits
        '
        Me.txtLeftScannerOutStopBits.Location = New System.Drawing.Point(153, 333)
        Me.txtLeftScannerOutStopBits.Name = "txtLeftScannerOutStopBits"
        Me.txtLeftScannerOutStopBits.Size = New System.Drawing.Size(247, 20)
        Me.txtLeftScannerOutStopBits.TabIndex = 339
        '
        'txtLeftScannerOutParity
        '
        Me.txtLeftScannerOutParity.Location = New System.Drawing.Point(153, 307)
        Me.txtLeftScannerOutParity.Name = "txtLeftScannerOutParity"
        Me.txtLeftScannerOutParity.Size = New System.Drawing.Size(247, 20)
        Me.txtLeftScannerOutParity.TabIndex = 338
        '
        'txtLeftScannerOutPortName
        '
        Me.txtLeftScannerOutPortName.Location = New System.Drawing.Point(153, 281)
        Me.txtLeftScannerOutPortName.Name = "txtLeftScannerOutPortName"
        Me.txtLeftScannerOutPortName.Size = New System.Drawing.Size(247, 20)
        Me.txtLeftScannerOutPortName.TabIndex = 337
        '
        'chkRightScannerOutLive
        '
        Me.chkRightScannerOutLive.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkRightScannerOutLive.Location = New System.Drawing.Point(420, 411)
        Me.chkRightScannerOutLive.Name = "chkRightScannerOutLive"
        Me.chkRightScannerOutLive.Size = New System.Drawing.Size(158, 19)
        Me.chkRightScannerOutLive.TabIndex = 358
        Me.chkRightScannerOutLive.Text = "Right Scanner Out Live:"
        Me.chkRightScannerOutLive.UseVisualStyleBackColor = True
        '
        'txtrightScannerOutBaudRate
        '
        Me.txtrightScannerOutBaudRate.Location = New System.Drawing.Point(569, 385)
        Me.txtrightScannerOutBaudRate.Name = "txtrightScannerOutBaudRate"
        Me.txtrightScannerOutBaudRate.Size = New System.Drawing.Size(247, 20)
        Me.txtrightScannerOutBaudRate.TabIndex = 352
        '
        'txtRightScannerOutDataBits
        '
        Me.txtRightScannerOutDataBits.Location = New System.Drawing.Point(569, 359)
        Me.txtRightScannerOutDataBits.Name = "txtRightScannerOutDataBits"
        Me.txtRightScannerOutDataBits.Size = New System.Drawing.Size(247, 20)
        Me.txtRightScannerOutDataBits.TabIndex = 351
        '
        'txtRightScannerOutStopBits
        '
        Me.txtRightScannerOutStopBits.Location = New System.Drawing.Point(569, 333)
        Me.txtRightScannerOutStopBits.Name = "txtRightScannerOutStopBits"
        Me.txtRightScannerOutStopBits.Size = New System.Drawing.Size(247, 20)
        Me.txtRightScannerOutStopBits.TabIndex = 350
        '
        'txtrightScannerOutParity
        '
        Me.txtrightScannerOutParity.Location = New System.Drawing.Point(569, 307)
        Me.txtrightScannerOutParity.Name = "txtrightScannerOutParity"
        Me.txtrightScannerOutParity.Size = New System.Drawing.Size(247, 20)
        Me.txtrightScannerOutParity.TabIndex = 349
        '
        'txtRightScannerOutPortName
        '
        Me.txtRightScannerOutPortName.Location = New System.Drawing.Point(569, 281)
        Me.txtRightScannerOutPortName.Name = "txtRightScannerOutPortName"
        Me.txtRightScannerOutPortName.Size = New System.Drawing.Size(247, 20)
        Me.txtRightScannerOutPortName.TabIndex = 348
        '
        'txtPasswordOrig
        '
        Me.txtPasswordOrig.Location = New System.Drawing.Point(618, 15)
        Me.txtPasswordOrig.Name = "txtPasswordOrig"
        Me.txtPasswordOrig.Size = New System.Drawing.Size(119, 20)
        Me.txtPasswordOrig.TabIndex = 359
        Me.txtPasswordOrig.Visible = False
        '
        'txtResetDelay
        '
        Me.txtResetDelay.Location = New System.Drawing.Point(569, 38)
        Me.txtResetDelay.Name = "txtResetDelay"
        Me.txtResetDelay.Size = New System.Drawing.Size(247, 20)
        Me.txtResetDelay.TabIndex = 360
        '
        'Label30
        '
        Label30.AutoSize = True
        Label30.Location = New System.Drawing.Point(11, 506)
        Label30.Name = "Label30"
        Label30.Size = New System.Drawing.Size(72, 13)
        Label30.TabIndex = 367
        Label30.Text = "IO Input Bit 1:"
        '
        'txtIOInputBit1
        '
        Me.txtIOInputBit1.Location = New System.Drawing.Point(153, 503)
        Me.txtIOInputBit1.Name = "txtIOInputBit1"
        Me.txtIOInputBit1.Size = New System.Drawing.Size(247, 20)
        Me.txtIOInputBit1.TabIndex = 366
        '
        'Label31
        '
        Label31.AutoSize = True
        Label31.Location = New System.Drawing.Point(11, 480)
        Label31.Name = "Label31"
        Label31.Size = New System.Drawing.Size(79, 13)
        Label31.TabIndex = 365
        Label31.Text = "PLC Poll Timer:"
        '
        'txtPLCPollTimer
        '
        Me.txtPLCPollTimer.Location = New System.Drawing.Point(153, 477)
        Me.txtPLCPollTimer.Name = "txtPLCPollTimer"
        Me.txtPLCPollTimer.Size = New System.Drawing.Size(247, 20)
        Me.txtPLCPollTimer.TabIndex = 363
        '
        'Label32
        '
        Label32.AutoSize = True
        Label32.Location = New System.Drawing.Point(11, 454)
        Label32.Name = "Label32"
        Label32.Size = New System.Drawing.Size(108, 13)
        Label32.TabIndex = 364
        Label32.Text = "IO Connection String:"
        '
        'txtIOConnectionString
        '
        Me.txtIOConnectionString.Location = New System.Drawing.Point(153, 451)
        Me.txtIOConnectionString.Name = "txtIOConnectionString"
        Me.txtIOConnectionString.Size = New System.Drawing.Size(247, 20)
        Me.txtIOConnectionString.TabIndex = 362
        '
        'chkLiveIO
        '
        Me.chkLiveIO.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkLiveIO.Location = New System.Drawing.Point(14, 529)
        Me.chkLiveIO.Name = "chkLiveIO"
        Me.chkLiveIO.Size = New System.Drawing.Size(135, 17)
        Me.chkLiveIO.TabIndex = 368
        Me.chkLiveIO.Text = "Live IO:"
        Me.chkLiveIO.UseVisualStyleBackColor = True
        '
        'ScannerSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(842, 553)
        Me.Controls.Add(Me.chkLiveIO)
        Me.Controls.Add(Label30)
        Me.Controls.Add(Me.txtIOInputBit1)
        Me.Controls.Add(Label31)
        Me.Controls.Add(Me.txtPLCPollTimer)
        Me.Controls.Add(Label32)
        Me.Controls.Add(Me.txtIOConnectionString)
        Me.Controls.Add(Label26)
        Me.Controls.Add(Me.txtResetDelay)
        Me.Controls.Add(Me.txtPasswordOrig)
        Me.Controls.Add(Me.chkRightScannerOutLive)
        Me.Controls.Add(Label21)
        Me.Controls.Add(Me.txtrightScannerOutBaudRate)
        Me.Controls.Add(Label22)
        Me.Controls.Add(Me.txtRightScannerOutDataBits)
        Me.Controls.Add(Label23)
        Me.Controls.Add(Me.txtRightScannerOutStopBits)
        Me.Controls.Add(Label24)
        Me.Controls.Add(Me.txtrightScannerOutParity)
        Me.Controls.Add(Label25)
        Me.Controls.Add(Me.txtRightScannerOutPortName)
        Me.Controls.Add(Me.chkLeftScannerOutLive)
        Me.Controls.Add(Label9)
        Me.Controls.Add(Me.txtLeftScannerOutBaudRate)
        Me.Controls.Add(Label10)
        Me.Controls.Add(Me.txtLeftScannerOutDataBits)
        Me.Controls.Add(Label11)
        Me.Controls.Add(Me.txtLeftScannerOutStopBits)
        Me.Controls.Add(Label12)
        Me.Controls.Add(Me.txtLeftScannerOutParity)
        Me.Controls.Add(Label13)
        Me.Controls.Add(Me.txtLeftScannerOutPortName)
        Me.Controls.Add(Me.chkRightScannerInLive)
        Me.Controls.Add(Label1)
        Me.Controls.Add(Me.txtRightScannerInPollTime)
        Me.Controls.Add(Label3)
        Me.Controls.Add(Me.txtRightScannerInBaudRate)
        Me.Controls.Add(Label4)
        Me.Controls.Add(Me.txtRightScannerInDatabits)
        Me.Controls.Add(Label5)
        Me.Controls.Add(Me.txtRightScannerInStopBits)
        Me.Controls.Add(Label7)
        Me.Controls.Add(Me.txtRightScannerInParity)
        Me.Controls.Add(Label8)
        Me.Controls.Add(Me.txtRightScannerInPortName)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.chkLeftScannerInLive)
        Me.Controls.Add(Label2)
        Me.Controls.Add(Me.txtUpdated)
        Me.Controls.Add(Label20)
        Me.Controls.Add(Me.txtLeftScannerInPollTime)
        Me.Controls.Add(Label6)
        Me.Controls.Add(Me.txtLeftScannerInBaudrate)
        Me.Controls.Add(Label16)
        Me.Controls.Add(Me.txtLeftScannerInDataBits)
        Me.Controls.Add(Label17)
        Me.Controls.Add(Me.txtLeftScannerInStopBits)
        Me.Controls.Add(Label18)
        Me.Controls.Add(Me.txtLeftScannerInParity)
        Me.Controls.Add(Label19)
        Me.Controls.Add(Me.txtLeftScannerInPortName)
        Me.Controls.Add(Label15)
        Me.Controls.Add(Me.txtPassword2)
        Me.Controls.Add(Label14)
        Me.Controls.Add(Me.txtPassword1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ScannerSettings"
        Me.Text = "Scanner Settings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtPassword2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword1 As System.Windows.Forms.TextBox
    Friend WithEvents txtLeftScannerInPollTime As System.Windows.Forms.TextBox
    Friend WithEvents txtLeftScannerInBaudrate As System.Windows.Forms.TextBox
    Friend WithEvents txtLeftScannerInDataBits As System.Windows.Forms.TextBox
    Friend WithEvents txtLeftScannerInStopBits As System.Windows.Forms.TextBox
    Friend WithEvents txtLeftScannerInParity As System.Windows.Forms.TextBox
    Friend WithEvents txtLeftScannerInPortName As System.Windows.Forms.TextBox
    Friend WithEvents txtUpdated As System.Windows.Forms.TextBox
    Friend WithEvents chkLeftScannerInLive As System.Windows.Forms.CheckBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents chkRightScannerInLive As System.Windows.Forms.CheckBox
    Friend WithEvents txtRightScannerInPollTime As System.Windows.Forms.TextBox
    Friend WithEvents txtRightScannerInBaudRate As System.Windows.Forms.TextBox
    Friend WithEvents txtRightScannerInDatabits As System.Windows.Forms.TextBox
    Friend WithEvents txtRightScannerInStopBits As System.Windows.Forms.TextBox
    Friend WithEvents txtRightScannerInParity As System.Windows.Forms.TextBox
    Friend WithEvents txtRightScannerInPortName As System.Windows.Forms.TextBox
    Friend WithEvents chkLeftScannerOutLive As System.Windows.Forms.CheckBox
    Friend WithEvents txtLeftScannerOutBaudRate As System.Windows.Forms.TextBox
    Friend WithEvents txtLeftScannerOutDataBits As System.Windows.Forms.TextBox
    Friend WithEvents txtLeftScannerOutStopBits As System.Windows.Forms.TextBox
    Friend WithEvents txtLeftScannerOutParity As System.Windows.Forms.TextBox
    Friend WithEvents txtLeftScannerOutPortName As System.Windows.Forms.TextBox
    Friend WithEvents chkRightScannerOutLive As System.Windows.Forms.CheckBox
    Friend WithEvents txtrightScannerOutBaudRate As System.Windows.Forms.TextBox
    Friend WithEvents txtRightScannerOutDataBits As System.Windows.Forms.TextBox
    Friend WithEvents txtRightScannerOutStopBits As System.Windows.Forms.TextBox
    Friend WithEvents txtrightScannerOutParity As System.Windows.Forms.TextBox
    Friend WithEvents txtRightScannerOutPortName As System.Windows.Forms.TextBox
    Friend WithEvents txtPasswordOrig As System.Windows.Forms.TextBox
    Friend WithEvents txtResetDelay As System.Windows.Forms.TextBox
    Friend WithEvents txtIOInputBit1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPLCPollTimer As System.Windows.Forms.TextBox
    Friend WithEvents txtIOConnectionString As System.Windows.Forms.TextBox
    Friend WithEvents chkLiveIO As System.Windows.Forms.CheckBox
End Class
