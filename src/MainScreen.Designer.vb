<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainScreen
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainScreen))
        Me.tmrScannerLeft = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.gbLeftFront = New System.Windows.Forms.GroupBox()
        Me.lblLeftFrontStatus = New System.Windows.Forms.Label()
        Me.lblLeftFrontBC = New System.Windows.Forms.Label()
        Me.gbRightFront = New System.Windows.Forms.GroupBox()
        Me.lblRightFrontStatus = New System.Windows.Forms.Label()
        Me.lblRightFrontBC = New System.Windows.Forms.Label()
        Me.gbLeftRear = New System.Windows.Forms.GroupBox()
        Me.lblLeftRearStatus = New System.Windows.Forms.Label()
        Me.lblLeftRearBC = New System.Windows.Forms.Label()
        Me.gbRightRear = New System.Windows.Forms.GroupBox()
        Me.lblRightRearStatus = New System.Windows.Forms.Label()
        Me.lblRightRearBC = New System.Windows.Forms.Label()
        Me.tmrScannerRight = New System.Windows.Forms.Timer(Me.components)
        Me.tmrReset = New System.Windows.Forms.Timer(Me.components)
        Me.tmrPLC = New System.Windows.Forms.Timer(Me.components)
        Me.btnReset = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.gbLeftFront.SuspendLayout()
        Me.gbRightFront.SuspendLayout()
        Me.gbLeftRear.SuspendLayout()
        Me.gbRightRear.SuspendLayout()
        Me.SuspendLayout()
        '
        'tmrScannerLeft
        '
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.gbLeftFront, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.gbRightFront, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.gbLeftRear, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.gbRightRear, 1, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(12, 12)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(803, 456)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'gbLeftFront
        '
        Me.gbLeftFront.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbLeftFront.Controls.Add(Me.lblLeftFrontStatus)
        Me.gbLeftFront.Controls.Add(Me.lblLeftFrontBC)
        Me.gbLeftFront.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbLeftFront.Location = New System.Drawing.Point(3, 3)
        Me.gbLeftFront.Name = "gbLeftFront"
        Me.gbLeftFront.Size = New System.Drawing.Size(395, 222)
        Me.gbLeftFront.TabIndex = 0
        Me.gbLeftFront.TabStop = False
        Me.gbLeftFront.Text = "LEFT FRONT"
        '
        'lblLeftFrontStatus
        '
        Me.lblLeftFrontStatus.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLeftFrontStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLeftFrontStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLeftFrontStatus.Location = New System.Drawing.Point(6, 73)
        Me.lblLeftFrontStatus.Name = "lblLeftFrontStatus"
        Me.lblLeftFrontStatus.Size = New System.Drawing.Size(383, 146)
        Me.lblLeftFrontStatus.TabIndex = 1
        Me.lblLeftFrontStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLeftFrontBC
        '
        Me.lblLeftFrontBC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLeftFrontBC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLeftFrontBC.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLeftFrontBC.Location = New System.Drawing.Point(6, 28)
        Me.lblLeftFrontBC.Name = "lblLeftFrontBC"
        Me.lblLeftFrontBC.Size = New System.Drawing.Size(383, 36)
        Me.lblLeftFrontBC.TabIndex = 0
        Me.lblLeftFrontBC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbRightFront
        '
        Me.gbRightFront.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbRightFront.Controls.Add(Me.lblRightFrontStatus)
        Me.gbRightFront.Controls.Add(Me.lblRightFrontBC)
        Me.gbRightFront.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbRightFront.Location = New System.Drawing.Point(404, 3)
        Me.gbRightFront.Name = "gbRightFront"
        Me.gbRightFront.Size = New System.Drawing.Size(396, 222)
        Me.gbRightFront.TabIndex = 1
        Me.gbRightFront.TabStop = False
        Me.gbRightFront.Text = "RIGHT FRONT"
        '
        'lblRightFrontStatus
        '
        Me.lblRightFrontStatus.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRightFrontStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRightFrontStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRightFrontStatus.Location = New System.Drawing.Point(6, 73)
        Me.lblRightFrontStatus.Name = "lblRightFrontStatus"
        Me.lblRightFrontStatus.Size = New System.Drawing.Size(383, 146)
        Me.lblRightFrontStatus.TabIndex = 3
        Me.lblRightFrontStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRightFrontBC
        '
        Me.lblRightFrontBC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRightFrontBC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRightFrontBC.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRightFrontBC.Location = New System.Drawing.Point(6, 28)
        Me.lblRightFrontBC.Name = "lblRightFrontBC"
        Me.lblRightFrontBC.Size = New System.Drawing.Size(383, 36)
        Me.lblRightFrontBC.TabIndex = 2
        Me.lblRightFrontBC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbLeftRear
        '
        Me.gbLeftRear.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbLeftRear.Controls.Add(Me.lblLeftRearStatus)
        Me.gbLeftRear.Controls.Add(Me.lblLeftRearBC)
        Me.gbLeftRear.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbLeftRear.Location = New System.Drawing.Point(3, 231)
        Me.gbLeftRear.Name = "gbLeftRear"
        Me.gbLeftRear.Size = New System.Drawing.Size(395, 222)
        Me.gbLeftRear.TabIndex = 2
        Me.gbLeftRear.TabStop = False
        Me.gbLeftRear.Text = "LEFT REAR"
        '
        'lblLeftRearStatus
        '
        Me.lblLeftRearStatus.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLeftRearStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLeftRearStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLeftRearStatus.Location = New System.Drawing.Point(6, 73)
        Me.lblLeftRearStatus.Name = "lblLeftRearStatus"
        Me.lblLeftRearStatus.Size = New System.Drawing.Size(383, 146)
        Me.lblLeftRearStatus.TabIndex = 3
        Me.lblLeftRearStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLeftRearBC
        '
        Me.lblLeftRearBC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLeftRearBC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLeftRearBC.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLeftRearBC.Location = New System.Drawing.Point(6, 28)
        Me.lblLeftRearBC.Name = "lblLeftRearBC"
        Me.lblLeftRearBC.Size = New System.Drawing.Size(383, 36)
        Me.lblLeftRearBC.TabIndex = 2
        Me.lblLeftRearBC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbRightRear
        '
        Me.gbRightRear.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbRightRear.Controls.Add(Me.lblRightRearStatus)
        Me.gbRightRear.Controls.Add(Me.lblRightRearBC)
        Me.gbRightRear.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbRightRear.Location = New System.Drawing.Point(404, 231)
        Me.gbRightRear.Name = "gbRightRear"
        Me.gbRightRear.Size = New System.Drawing.Size(396, 222)
        Me.gbRightRear.TabIndex = 3
        Me.gbRightRear.TabStop = False
        Me.gbRightRear.Text = "RIGHT REAR"
        '
        'lblRightRearStatus
        '
        Me.lblRightRearStatus.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRightRearStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRightRearStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRightRearStatus.Location = New System.Drawing.Point(7, 73)
        Me.lblRightRearStatus.Name = "lblRightRearStatus"
        Me.lblRightRearStatus.Size = New System.Drawing.Size(383, 146)
        Me.lblRightRearStatus.TabIndex = 5
        Me.lblRightRearStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRightRearBC
        '
        Me.lblRightRearBC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRightRearBC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRightRearBC.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRightRearBC.Location = New System.Drawing.Point(7, 28)
        Me.lblRightRearBC.Name = "lblRightRearBC"
        Me.lblRightRearBC.Size = New System.Drawing.Size(383, 36)
        Me.lblRightRearBC.TabIndex = 4
        Me.lblRightRearBC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tmrScannerRight
        '
        '
        'tmrReset
        '
        '
        'tmrPLC
        '
        '
        'btnReset
        '
        Me.btnReset.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReset.Location = New System.Drawing.Point(347, 474)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(129, 29)
        Me.btnReset.TabIndex = 1
        Me.btnReset.Text = "Reset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'MainScreen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(827, 510)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MainScreen"
        Me.Text = "Production Screen"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.gbLeftFront.ResumeLayout(False)
        Me.gbRightFront.ResumeLayout(False)
        Me.gbLeftRear.ResumeLayout(False)
        Me.gbRightRear.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tmrScannerLeft As System.Windows.Forms.Timer
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gbLeftFront As System.Windows.Forms.GroupBox
    Friend WithEvents gbRightFront As System.Windows.Forms.GroupBox
    Friend WithEvents gbLeftRear As System.Windows.Forms.GroupBox
    Friend WithEvents gbRightRear As System.Windows.Forms.GroupBox
    Friend WithEvents lblLeftFrontBC As System.Windows.Forms.Label
    Friend WithEvents lblLeftFrontStatus As System.Windows.Forms.Label
    Friend WithEvents lblLeftRearStatus As System.Windows.Forms.Label
    Friend WithEvents lblLeftRearBC As System.Windows.Forms.Label
    Friend WithEvents tmrScannerRight As System.Windows.Forms.Timer
    Friend WithEvents tmrReset As System.Windows.Forms.Timer
    Friend WithEvents lblRightFrontStatus As System.Windows.Forms.Label
    Friend WithEvents lblRightFrontBC As System.Windows.Forms.Label
    Friend WithEvents lblRightRearStatus As System.Windows.Forms.Label
    Friend WithEvents lblRightRearBC As System.Windows.Forms.Label
    Friend WithEvents tmrPLC As System.Windows.Forms.Timer
    Friend WithEvents btnReset As System.Windows.Forms.Button

End Class
