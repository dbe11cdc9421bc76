Imports System.Data.SqlClient
Public Class ScannerSettings
    ''' <summary>
    ''' Writes every field on the form to the single Settings row with ID 1, then copies the same
    ''' values into the matching MDI members so the running program uses them without rereading the
    ''' table. Nothing is written unless the two password boxes agree.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim SqlCmd As New SqlCommand
        Try
            ' Two empty password boxes also match, which means the stored password is left
            ' unchanged (see the parameter below).
            If txtPassword1.Text = txtPassword2.Text Then
                Cursor.Current = Cursors.WaitCursor
                ' The command borrows the shared MDI.DBConn rather than owning a connection.
                ' OpenDBConnection here and CloseDBConnection in the Finally block bracket its
                ' use, so the connection is closed even when the update fails.
                SqlCmd.Connection = MDI.DBConn
                OpenDBConnection()
                Dim cmdText As String = ""
                ' The statement is built in pieces, one per group of settings. Each @name must
                ' have a parameter with the same name added below, or SQL Server rejects the
                ' command when it runs.
                cmdText &= "UPDATE Settings SET SettingsPassword=@SettingsPassword,UpdatedDate=@UpdatedDate,ResetDelay=@ResetDelay,"
                cmdText &= "Left_Scanner_In_PollTime=@Left_Scanner_In_PollTime,Left_Scanner_In_PortName=@Left_Scanner_In_PortName,Left_Scanner_In_Parity=@Left_Scanner_In_Parity,Left_Scanner_In_StopBits=@Left_Scanner_In_StopBits,Left_Scanner_In_DataBits=@Left_Scanner_In_DataBits,Left_Scanner_In_BaudRate=@Left_Scanner_In_BaudRate,Left_Scanner_In_Live=@Left_Scanner_In_Live,"
                cmdText &= "Right_Scanner_In_PollTime=@Right_Scanner_In_PollTime,Right_Scanner_In_PortName=@Right_Scanner_In_PortName,Right_Scanner_In_Parity=@Right_Scanner_In_Parity,Right_Scanner_In_StopBits=@Right_Scanner_In_StopBits,Right_Scanner_In_DataBits=@Right_Scanner_In_DataBits,Right_Scanner_In_BaudRate=@Right_Scanner_In_BaudRate,Right_Scanner_In_Live=@Right_Scanner_In_Live,"
                cmdText &= "Left_Scanner_Out_PortName=@Left_Scanner_Out_PortName,Left_Scanner_Out_Parity=@Left_Scanner_Out_Parity,Left_Scanner_Out_StopBits=@Left_Scanner_Out_StopBits,Left_Scanner_Out_DataBits=@Left_Scanner_Out_DataBits,Left_Scanner_Out_BaudRate=@Left_Scanner_Out_BaudRate,Left_Scanner_Out_Live=@Left_Scanner_Out_Live,"
                cmdText &= "Right_Scanner_Out_PortName=@Right_Scanner_Out_PortName,Right_Scanner_Out_Parity=@Right_Scanner_Out_Parity,Right_Scanner_Out_StopBits=@Right_Scanner_Out_StopBits,Right_Scanner_Out_DataBits=@Right_Scanner_Out_DataBits,Right_Scanner_Out_BaudRate=@Right_Scanner_Out_BaudRate,Right_Scanner_Out_Live=@Right_Scanner_Out_Live,"
                cmdText &= "IOConnectionString=@IOConnectionString,PLCPollTImerInterval=@PLCPollTImerInterval,IO_Input_Bit1BitCompare=@IO_Input_Bit1BitCompare,Live_IO=@Live_IO"
                ' The table is treated as a single row. Only ID 1 is updated, and no row is
                ' inserted if it is missing; the command then changes nothing and raises no error.
                cmdText &= " WHERE ID=1"
                SqlCmd.CommandText = cmdText
                ' A blank new password means keep the current one. The current password comes from
                ' txtPasswordOrig, which Settings_Load filled from the database.
                If Not txtPassword1.Text = "" Then
                    SqlCmd.Parameters.Add(New SqlParameter("@SettingsPassword", SqlDbType.VarChar)).Value = txtPassword1.Text
                Else
                    SqlCmd.Parameters.Add(New SqlParameter("@SettingsPassword", SqlDbType.VarChar)).Value = txtPasswordOrig.Text
                End If
                ' The timestamp is the local clock at save time. On the next load it is shown in
                ' txtUpdated.
                SqlCmd.Parameters.Add(New SqlParameter("@UpdatedDate", SqlDbType.DateTime)).Value = Now
                ' The numeric settings pass through GetValue before binding as BigInt, and the
                ' same GetValue call is repeated when the MDI copy is set. The two copies
                ' therefore always come from the same conversion.
                SqlCmd.Parameters.Add(New SqlParameter("@ResetDelay", SqlDbType.BigInt)).Value = GetValue(txtResetDelay.Text)
                SqlCmd.Parameters.Add(New SqlParameter("@Left_Scanner_In_PollTime", SqlDbType.BigInt)).Value = GetValue(txtLeftScannerInPollTime.Text)
                ' The serial-port fields are stored as text exactly as typed. Nothing here checks
                ' the port name, parity, stop bits, data bits or baud rate.
                SqlCmd.Parameters.Add(New SqlParameter("@Left_Scanner_In_PortName", SqlDbType.VarChar)).Value = txtLeftScannerInPortName.Text
                SqlCmd.Parameters.Add(New SqlParameter("@Left_Scanner_In_Parity", SqlDbType.VarChar)).Value = txtLeftScannerInParity.Text
                SqlCmd.Parameters.Add(New SqlParameter("@Left_Scanner_In_StopBits", SqlDbType.VarChar)).Value = txtLeftScannerInStopBits.Text
                SqlCmd.Parameters.Add(New SqlParameter("@Left_Scanner_In_DataBits", SqlDbType.VarChar)).Value = txtLeftScannerInDataBits.Text
                SqlCmd.Parameters.Add(New SqlParameter("@Left_Scanner_In_BaudRate", SqlDbType.VarChar)).Value = txtLeftScannerInBaudrate.Text
                ' A check box's Checked Boolean maps directly to the SQL Bit column.
                SqlCmd.Parameters.Add(New SqlParameter("@Left_Scanner_In_Live", SqlDbType.Bit)).Value = chkLeftScannerInLive.Checked
                SqlCmd.Parameters.Add(New SqlParameter("@Right_Scanner_In_PollTime", SqlDbType.BigInt)).Value = GetValue(txtRightScannerInPollTime.Text)
                SqlCmd.Parameters.Add(New SqlParameter("@Right_Scanner_In_PortName", SqlDbType.VarChar)).Value = txtRightScannerInPortName.Text
                SqlCmd.Parameters.Add(New SqlParameter("@Right_Scanner_In_Parity", SqlDbType.VarChar)).Value = txtRightScannerInParity.Text
                SqlCmd.Parameters.Add(New SqlParameter("@Right_Scanner_In_StopBits", SqlDbType.VarChar)).Value = txtRightScannerInStopBits.Text
                SqlCmd.Parameters.Add(New SqlParameter("@Right_Scanner_In_DataBits", SqlDbType.VarChar)).Value = txtRightScannerInDatabits.Text
                SqlCmd.Parameters.Add(New SqlParameter("@Right_Scanner_In_BaudRate", SqlDbType.VarChar)).Value = txtRightScannerInBaudRate.Text
                SqlCmd.Parameters.Add(New SqlParameter("@Right_Scanner_In_Live", SqlDbType.Bit)).Value = chkRightScannerInLive.Checked
                SqlCmd.Parameters.Add(New SqlParameter("@Left_Scanner_Out_PortName", SqlDbType.VarChar)).Value = txtLeftScannerOutPortName.Text
                SqlCmd.Parameters.Add(New SqlParameter("@Left_Scanner_Out_Parity", SqlDbType.VarChar)).Value = txtLeftScannerOutParity.Text
                SqlCmd.Parameters.Add(New SqlParameter("@Left_Scanner_Out_StopBits", SqlDbType.VarChar)).Value = txtLeftScannerOutStopBits.Text
                SqlCmd.Parameters.Add(New SqlParameter("@Left_Scanner_Out_DataBits", SqlDbType.VarChar)).Value = txtLeftScannerOutDataBits.Text
                SqlCmd.Parameters.Add(New SqlParameter("@Left_Scanner_Out_BaudRate", SqlDbType.VarChar)).Value = txtLeftScannerOutBaudRate.Text
                SqlCmd.Parameters.Add(New SqlParameter("@Left_Scanner_Out_Live", SqlDbType.Bit)).Value = chkLeftScannerOutLive.Checked
                SqlCmd.Parameters.Add(New SqlParameter("@Right_Scanner_Out_PortName", SqlDbType.VarChar)).Value = txtRightScannerOutPortName.Text
                SqlCmd.Parameters.Add(New SqlParameter("@Right_Scanner_Out_Parity", SqlDbType.VarChar)).Value = txtrightScannerOutParity.Text
                SqlCmd.Parameters.Add(New SqlParameter("@Right_Scanner_Out_StopBits", SqlDbType.VarChar)).Value = txtRightScannerOutStopBits.Text
                SqlCmd.Parameters.Add(New SqlParameter("@Right_Scanner_Out_DataBits", SqlDbType.VarChar)).Value = txtRightScannerOutDataBits.Text
                SqlCmd.Parameters.Add(New SqlParameter("@Right_Scanner_Out_BaudRate", SqlDbType.VarChar)).Value = txtrightScannerOutBaudRate.Text
                SqlCmd.Parameters.Add(New SqlParameter("@Right_Scanner_Out_Live", SqlDbType.Bit)).Value = chkRightScannerOutLive.Checked
                SqlCmd.Parameters.Add(New SqlParameter("@IOConnectionString", SqlDbType.VarChar)).Value = txtIOConnectionString.Text
                SqlCmd.Parameters.Add(New SqlParameter("@PLCPollTimerInterval", SqlDbType.BigInt)).Value = GetValue(txtPLCPollTimer.Text)
                ' CByte converts the text to a byte in the range 0 to 255. For example, "3" gives
                ' 3, but "300" or "abc" throws. The exception jumps to the Catch block before
                ' ExecuteNonQuery runs, so nothing is saved.
                SqlCmd.Parameters.Add(New SqlParameter("@IO_Input_Bit1BitCompare", SqlDbType.Int)).Value = CByte(txtIOInputBit1.Text)
                SqlCmd.Parameters.Add(New SqlParameter("@Live_IO", SqlDbType.Bit)).Value = chkLiveIO.Checked
                ' The database is written before any MDI member changes. If this call throws, the
                ' in-memory settings keep their old values and still match the table.
                SqlCmd.ExecuteNonQuery()
                ' From here on, each value saved above is mirrored into the MDI member of the same
                ' meaning, using the same controls and conversions, so the database row and memory
                ' agree.
                MDI.Left_Scanner_In_PollTime = GetValue(txtLeftScannerInPollTime.Text)
                MDI.Left_Scanner_In_PortName = txtLeftScannerInPortName.Text
                MDI.Left_Scanner_In_Parity = txtLeftScannerInParity.Text
                MDI.Left_Scanner_In_StopBits = txtLeftScannerInStopBits.Text
                MDI.Left_Scanner_In_DataBits = txtLeftScannerInDataBits.Text
                MDI.Left_Scanner_In_BaudRate = txtLeftScannerInBaudrate.Text
                MDI.Left_Scanner_In_Live = chkLeftScannerInLive.Checked
                MDI.Right_Scanner_In_PollTime = GetValue(txtRightScannerInPollTime.Text)
                MDI.Right_Scanner_In_PortName = txtRightScannerInPortName.Text
                MDI.Right_Scanner_In_Parity = txtRightScannerInParity.Text
                MDI.Right_Scanner_In_StopBits = txtRightScannerInStopBits.Text
                MDI.Right_Scanner_In_DataBits = txtRightScannerInDatabits.Text
                MDI.Right_Scanner_In_BaudRate = txtRightScannerInBaudRate.Text
                MDI.Right_Scanner_In_Live = chkRightScannerInLive.Checked
                MDI.Left_Scanner_Out_PortName = txtLeftScannerOutPortName.Text
                MDI.Left_Scanner_Out_Parity = txtLeftScannerOutParity.Text
                MDI.Left_Scanner_Out_StopBits = txtLeftScannerOutStopBits.Text
                MDI.Left_Scanner_Out_DataBits = txtLeftScannerOutDataBits.Text
                MDI.Left_Scanner_Out_BaudRate = txtLeftScannerOutBaudRate.Text
                MDI.Left_Scanner_Out_Live = chkLeftScannerOutLive.Checked
                MDI.Right_Scanner_Out_PortName = txtRightScannerOutPortName.Text
                MDI.Right_Scanner_Out_Parity = txtrightScannerOutParity.Text
                MDI.Right_Scanner_Out_StopBits = txtRightScannerOutStopBits.Text
                MDI.Right_Scanner_Out_DataBits = txtRightScannerOutDataBits.Text
                MDI.Right_Scanner_Out_BaudRate = txtrightScannerOutBaudRate.Text
                MDI.Right_Scanner_Out_Live = chkRightScannerOutLive.Checked
                MDI.IOConnectionString = txtIOConnectionString.Text
                ' The column is PLCPollTimerInterval, but the MDI member is named PLCPOLLInterval.
                MDI.PLCPOLLInterval = GetValue(txtPLCPollTimer.Text)
                ' This second CByte conversion cannot fail, because the identical conversion
                ' already succeeded when the parameter was built.
                MDI.IO_Input_Bit1BitCompare = CByte(txtIOInputBit1.Text)
                MDI.Live_IO = chkLiveIO.Checked
                ' The same rule applies as for the saved password: a blank entry keeps the value
                ' loaded into txtPasswordOrig.
                If Not txtPassword1.Text = "" Then
                    MDI.SettingsPassword = txtPassword1.Text
                Else
                    MDI.SettingsPassword = txtPasswordOrig.Text
                End If
                MDI.ResetDelay = GetValue(txtResetDelay.Text)

            Else
                ' On a mismatch, nothing is written and no MDI member changes. The user can
                ' correct the boxes and save again.
                MsgBox("The passwords must match.")
            End If
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            ' Any failure is reported with the full exception text. This includes a conversion
            ' error, a connection problem or a database error.
            MessageBox.Show(ex.ToString)
        Finally
            CloseDBConnection()
        End Try
    End Sub


    ''' <summary>
    ''' Fills the form from the Settings row with ID 1 when the form opens. This also fills
    ''' txtPasswordOrig, which btnSave_Click relies on to keep the password when the new-password
    ''' boxes are left blank.
    ''' </summary>
    Private Sub Settings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sqlCmd As New SqlCommand
        ' Places the form at the top-left corner of its container each time it opens.
        Me.Top = 0
        Me.Left = 0
        Try
            Cursor.Current = Cursors.WaitCursor
            sqlCmd.Connection = MDI.DBConn
            OpenDBConnection()
            ' Reads the same single row that btnSave_Click updates. Because SELECT * is used, the
            ' columns are read by name, not by position.
            sqlCmd.CommandText = "SELECT * FROM Settings WHERE ID=1"
            Dim sqlDr As SqlDataReader = sqlCmd.ExecuteReader
            ' If row 1 does not exist, every control keeps its designer default and no error is
            ' shown.
            If sqlDr.Read Then
                ' Each column arrives as an Object and is converted to the control's type when
                ' assigned. A NULL column (DBNull) cannot be converted and throws. The load then
                ' stops at that field, the later controls stay unfilled, and the Catch block shows
                ' the error.
                txtUpdated.Text = sqlDr("UpdatedDate")
                ' The stored password goes to txtPasswordOrig, not to the entry boxes. Those boxes
                ' start empty, so a save without typing a password keeps this value.
                txtPasswordOrig.Text = sqlDr("SettingsPassword")
                txtResetDelay.Text = sqlDr("ResetDelay")
                txtLeftScannerInPollTime.Text = sqlDr("Left_Scanner_In_PollTime")
                txtLeftScannerInPortName.Text = sqlDr("Left_Scanner_In_PortName")
                txtLeftScannerInParity.Text = sqlDr("Left_Scanner_In_Parity")
                txtLeftScannerInStopBits.Text = sqlDr("Left_Scanner_In_StopBits")
                txtLeftScannerInDataBits.Text = sqlDr("Left_Scanner_In_DataBits")
                txtLeftScannerInBaudrate.Text = sqlDr("Left_Scanner_In_BaudRate")
                ' Bit columns are assigned to Checked as Booleans, so NULL in these columns fails
                ' in the same way as in the text fields.
                chkLeftScannerInLive.Checked = sqlDr("Left_Scanner_In_Live")
                txtRightScannerInPollTime.Text = sqlDr("Right_Scanner_In_PollTime")
                txtRightScannerInPortName.Text = sqlDr("Right_Scanner_In_PortName")
                txtRightScannerInParity.Text = sqlDr("Right_Scanner_In_Parity")
                txtRightScannerInStopBits.Text = sqlDr("Right_Scanner_In_StopBits")
                txtRightScannerInDatabits.Text = sqlDr("Right_Scanner_In_DataBits")
                txtRightScannerInBaudRate.Text = sqlDr("Right_Scanner_In_BaudRate")
                chkRightScannerInLive.Checked = sqlDr("Right_Scanner_In_Live")
                txtLeftScannerOutPortName.Text = sqlDr("Left_Scanner_Out_PortName")
                txtLeftScannerOutParity.Text = sqlDr("Left_Scanner_Out_Parity")
                txtLeftScannerOutStopBits.Text = sqlDr("Left_Scanner_Out_StopBits")
                txtLeftScannerOutDataBits.Text = sqlDr("Left_Scanner_Out_DataBits")
                txtLeftScannerOutBaudRate.Text = sqlDr("Left_Scanner_Out_BaudRate")
                chkLeftScannerOutLive.Checked = sqlDr("Left_Scanner_Out_Live")
                txtRightScannerOutPortName.Text = sqlDr("Right_Scanner_Out_PortName")
                txtrightScannerOutParity.Text = sqlDr("Right_Scanner_Out_Parity")
                txtRightScannerOutStopBits.Text = sqlDr("Right_Scanner_Out_StopBits")
                txtRightScannerOutDataBits.Text = sqlDr("Right_Scanner_Out_DataBits")
                txtrightScannerOutBaudRate.Text = sqlDr("Right_Scanner_Out_BaudRate")
                chkRightScannerOutLive.Checked = sqlDr("Right_Scanner_Out_Live")
                txtIOConnectionString.Text = sqlDr("IOConnectionString")
                txtPLCPollTimer.Text = sqlDr("PLCPollTimerInterval")
                ' The byte value is shown as text. On save it must still convert back through
                ' CByte, so the user may only enter values from 0 to 255.
                txtIOInputBit1.Text = sqlDr("IO_Input_Bit1BitCompare")
                chkLiveIO.Checked = sqlDr("Live_IO")
            End If
            ' The reader is closed before the Finally block calls CloseDBConnection on the shared
            ' connection.
            sqlDr.Close()
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            ' Runs on every path, so the shared connection is released whether or not the load
            ' succeeded.
            CloseDBConnection()
        End Try
    End Sub

    ''' <summary>
    ''' Disposing the form closes it without saving. Any edits made since the last successful save
    ''' are discarded, and both the database and the MDI values stay as they were.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Dispose()
    End Sub
End Class
