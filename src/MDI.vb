Imports System.Data.SqlClient
''' <summary>
''' The parent window and the program's shared state: Common reaches these public fields through the
''' default instance, as MDI.DBConn and MDI.Left_Scanner_In, so they hold whatever the last Load or
''' settings save put there.
''' </summary>
Public Class MDI
    ''' <summary>
    ''' The settings both screens use. They are read from the Settings row ID=1 on Load, and
    ''' ScannerSettings writes them back after a save.
    ''' </summary>
    Public DBConn As SqlConnection
    ''' <summary>
    ''' Stays empty until Load reads the row, and stays so when there is no ID=1 row.
    ''' </summary>
    Public SettingsPassword As String = ""
    Public ResetDelay As Integer
    Public Live_IO As Boolean
    Public IOConnectionString As String = ""
    Public PLCPOLLInterval As Integer
    ''' <summary>
    ''' Only Bit1 is stored in the Settings table; the other inputs are the board's next bits.
    ''' </summary>
    Public IO_Input_Bit1BitCompare As Byte = &H1
    ''' <summary>
    ''' These three keep their defaults whatever Bit1 is loaded as, so a Bit1 of 0x10 still leaves
    ''' Bit2 at 0x2.
    ''' </summary>
    Public IO_Input_Bit2BitCompare As Byte = &H2
    Public IO_Input_Bit3BitCompare As Byte = &H4
    Public IO_Input_Bit4BitCompare As Byte = &H8

    Public Left_Scanner_In_Live As Boolean
    Public Left_Scanner_In_PollTime As Integer
    Public Left_Scanner_In_PortName, Left_Scanner_In_Parity, Left_Scanner_In_StopBits, Left_Scanner_In_DataBits, Left_Scanner_In_BaudRate As String
    Public Right_Scanner_In_Live As Boolean
    Public Right_Scanner_In_PollTime As Integer
    Public Right_Scanner_In_PortName, Right_Scanner_In_Parity, Right_Scanner_In_StopBits, Right_Scanner_In_DataBits, Right_Scanner_In_BaudRate As String
    Public Left_Scanner_Out_Live As Boolean
    Public Left_Scanner_Out_PortName, Left_Scanner_Out_Parity, Left_Scanner_Out_StopBits, Left_Scanner_Out_DataBits, Left_Scanner_Out_BaudRate As String
    Public Right_Scanner_Out_Live As Boolean
    Public Right_Scanner_Out_PortName, Right_Scanner_Out_Parity, Right_Scanner_Out_StopBits, Right_Scanner_Out_DataBits, Right_Scanner_Out_BaudRate As String

    ''' <summary>
    ''' Nothing until the matching Open sub in Common runs with that side's Live flag set; after a
    ''' failed open, the field holds a closed port.
    ''' </summary>
    Public Left_Scanner_In, Right_Scanner_In, Left_Scanner_Out, Right_Scanner_Out As ScannerPort

    Private Sub MDI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sqlCmd As New SqlCommand
        Try
            ' The connection string comes from the WheelBC entry in the application config; a
            ' missing entry throws here, is caught below, and leaves DBConn Nothing.
            DBConn = New SqlConnection(Configuration.ConfigurationManager.ConnectionStrings("WheelBC").ConnectionString)
            sqlCmd.Connection = DBConn
            OpenDBConnection()
            sqlCmd.CommandText = "SELECT * FROM Settings WHERE ID=1"
            Dim sqlDr As SqlDataReader = sqlCmd.ExecuteReader
            ' With no ID=1 row, every field keeps its declared default.
            If sqlDr.Read Then
                ' The columns reach the fields by implicit conversion, so a NULL column (DBNull)
                ' throws, and every field after it in this list keeps its previous value.
                SettingsPassword = sqlDr("SettingsPassword")
                ResetDelay = sqlDr("ResetDelay")
                Left_Scanner_In_PollTime = sqlDr("Left_Scanner_In_PollTime")
                Left_Scanner_In_PortName = sqlDr("Left_Scanner_In_PortName")
                Left_Scanner_In_Parity = sqlDr("Left_Scanner_In_Parity")
                Left_Scanner_In_StopBits = sqlDr("Left_Scanner_In_StopBits")
                Left_Scanner_In_DataBits = sqlDr("Left_Scanner_In_DataBits")
                Left_Scanner_In_BaudRate = sqlDr("Left_Scanner_In_BaudRate")
                Left_Scanner_In_Live = sqlDr("Left_Scanner_In_Live")
                Right_Scanner_In_PollTime = sqlDr("Right_Scanner_In_PollTime")
                Right_Scanner_In_PortName = sqlDr("Right_Scanner_In_PortName")
                Right_Scanner_In_Parity = sqlDr("Right_Scanner_In_Parity")
                Right_Scanner_In_StopBits = sqlDr("Right_Scanner_In_StopBits")
                Right_Scanner_In_DataBits = sqlDr("Right_Scanner_In_DataBits")
                Right_Scanner_In_BaudRate = sqlDr("Right_Scanner_In_BaudRate")
                Right_Scanner_In_Live = sqlDr("Right_Scanner_In_Live")
                Left_Scanner_Out_PortName = sqlDr("Left_Scanner_Out_PortName")
                Left_Scanner_Out_Parity = sqlDr("Left_Scanner_Out_Parity")
                Left_Scanner_Out_StopBits = sqlDr("Left_Scanner_Out_StopBits")
                Left_Scanner_Out_DataBits = sqlDr("Left_Scanner_Out_DataBits")
                Left_Scanner_Out_BaudRate = sqlDr("Left_Scanner_Out_BaudRate")
                Left_Scanner_Out_Live = sqlDr("Left_Scanner_Out_Live")
                Right_Scanner_Out_PortName = sqlDr("Right_Scanner_Out_PortName")
                Right_Scanner_Out_Parity = sqlDr("Right_Scanner_Out_Parity")
                Right_Scanner_Out_StopBits = sqlDr("Right_Scanner_Out_StopBits")
                Right_Scanner_Out_DataBits = sqlDr("Right_Scanner_Out_DataBits")
                Right_Scanner_Out_BaudRate = sqlDr("Right_Scanner_Out_BaudRate")
                Right_Scanner_Out_Live = sqlDr("Right_Scanner_Out_Live")
                IOConnectionString = sqlDr("IOConnectionString")
                ' The column is PLCPollTimerInterval while the field is PLCPOLLInterval, the one
                ' pair here whose names differ.
                PLCPOLLInterval = sqlDr("PLCPollTimerInterval")
                ' CByte throws on a value above 255 or below 0, which ends the reads here as a
                ' NULL would.
                IO_Input_Bit1BitCompare = CByte(sqlDr("IO_Input_Bit1BitCompare"))
                Live_IO = sqlDr("Live_IO")
            End If
            sqlDr.Close()
        Catch ex As Exception
            LogError(ex.ToString)
            ' Failures are shown as well as logged, and the window still opens with whatever
            ' fields were read before the failure.
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
        End Try
    End Sub

    Private Sub mnuProductionScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProductionScreen.Click
        ' The default instance is reused while it is open, so a second click shows the same screen
        ' again rather than a second copy.
        MainScreen.MdiParent = Me
        MainScreen.Show()
    End Sub

    Private Sub mnuScannerSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuScannerSettings.Click
        ' The answer is compared as an exact string with SettingsPassword, that is, with the value
        ' Load read or a settings save wrote back.
        If InputBox("Enter the settings password.", "Scanner Settings") = SettingsPassword Then
            ScannerSettings.MdiParent = Me
            ScannerSettings.Show()
        Else
            MsgBox("The password is wrong.")
        End If
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        ' Closing the MDI parent closes its child screens with it.
        Me.Close()
    End Sub
End Class
