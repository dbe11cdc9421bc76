Imports System.Data.SqlClient
Imports System.IO
Imports System.IO.Ports
Public Module Common
    ''' <summary>
    ''' The error log, a text file in the program's folder.
    ''' </summary>
    Friend ReadOnly LogFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WheelBC.log")

    ''' <summary>
    ''' Returns 1 when sBC passes the scan criteria: it matches an acceptable bond code (each row of
    ''' BondCodes is a LIKE pattern) and is not in Scans yet. The accepted code is then recorded
    ''' with its wheel. Otherwise, or on a database error, the reason is logged and 0 returned.
    ''' </summary>
    Public Function CheckBC(ByVal sBC As String, ByVal sWheel As String) As Short
        ' Each statement runs on this one command against the shared MDI.DBConn, so @BC, added
        ' once, serves all three; @Wheel and @ScanDate are added only after both checks have
        ' passed.
        Dim SqlCmd As New SqlCommand
        Try
            SqlCmd.Connection = MDI.DBConn
            OpenDBConnection()
            SqlCmd.Parameters.AddWithValue("@BC", sBC)
            ' The scanned code is the left operand, so each BondCode row acts as a LIKE pattern: a
            ' row of 'AB%' accepts 'AB123', and the count is the number of patterns that match.
            SqlCmd.CommandText = "SELECT COUNT(*) FROM BondCodes WHERE @BC LIKE BondCode"
            If SqlCmd.ExecuteScalar = 0 Then
                LogError("INVALID BOND CODE " + sWheel + ":" + sBC)
                Return 0
            End If
            ' Scans is searched by code alone, so a code already recorded for any wheel counts as
            ' a duplicate, whichever wheel scans it now.
            SqlCmd.CommandText = "SELECT COUNT(*) FROM Scans WHERE BC=@BC"
            If SqlCmd.ExecuteScalar > 0 Then
                LogError("DUPLICATE SCAN " + sWheel + ":" + sBC)
                Return 0
            End If
            SqlCmd.CommandText = "INSERT INTO Scans (BC, Wheel, ScanDate) VALUES (@BC, @Wheel, @ScanDate)"
            SqlCmd.Parameters.AddWithValue("@Wheel", sWheel)
            SqlCmd.Parameters.AddWithValue("@ScanDate", Now)
            SqlCmd.ExecuteNonQuery()
            Return 1
        Catch ex As Exception
            ' ex.ToString begins with the exception's type name, so a connection failure logs text
            ' containing SqlException along with its stack trace.
            LogError(ex.ToString)
            Return 0
        Finally
            ' Finally runs after each Return too, so the shared connection is left closed on every
            ' path, the early rejections included.
            CloseDBConnection()
        End Try
    End Function

    Public Sub LogError(ByVal sMessage As String)
        ' Each entry is one line holding a 24-hour timestamp, a space and the message;
        ' AppendAllText makes the file on the first write.
        File.AppendAllText(LogFile, Now.ToString("yyyy-MM-dd HH:mm:ss") + " " + sMessage + vbCrLf)
    End Sub

    ''' <summary>
    ''' With the Live flag off, the MDI field is left untouched, so a side that was never opened
    ''' stays Nothing, which the Close subs below test for.
    ''' </summary>
    Public Sub OpenCommPortLeftInScanner()
        If MDI.Left_Scanner_In_Live Then
            MDI.Left_Scanner_In = OpenCommPort(MDI.Left_Scanner_In_PortName, MDI.Left_Scanner_In_BaudRate, MDI.Left_Scanner_In_Parity, MDI.Left_Scanner_In_DataBits, MDI.Left_Scanner_In_StopBits)
        End If
    End Sub

    Public Sub OpenCommPortLeftOutScanner()
        If MDI.Left_Scanner_Out_Live Then
            MDI.Left_Scanner_Out = OpenCommPort(MDI.Left_Scanner_Out_PortName, MDI.Left_Scanner_Out_BaudRate, MDI.Left_Scanner_Out_Parity, MDI.Left_Scanner_Out_DataBits, MDI.Left_Scanner_Out_StopBits)
        End If
    End Sub

    Public Sub OpenCommPortRightInScanner()
        If MDI.Right_Scanner_In_Live Then
            MDI.Right_Scanner_In = OpenCommPort(MDI.Right_Scanner_In_PortName, MDI.Right_Scanner_In_BaudRate, MDI.Right_Scanner_In_Parity, MDI.Right_Scanner_In_DataBits, MDI.Right_Scanner_In_StopBits)
        End If
    End Sub

    Public Sub OpenCommPortRightOutScanner()
        If MDI.Right_Scanner_Out_Live Then
            MDI.Right_Scanner_Out = OpenCommPort(MDI.Right_Scanner_Out_PortName, MDI.Right_Scanner_Out_BaudRate, MDI.Right_Scanner_Out_Parity, MDI.Right_Scanner_Out_DataBits, MDI.Right_Scanner_Out_StopBits)
        End If
    End Sub

    ''' <summary>
    ''' Opens a side's port with the settings; an error is logged and leaves the port closed.
    ''' </summary>
    Private Function OpenCommPort(ByVal sPortName As String, ByVal sBaudRate As String, ByVal sParity As String, ByVal sDataBits As String, ByVal sStopBits As String) As ScannerPort
        Dim oPort As New ScannerPort
        Try
            oPort.PortName = sPortName
            ' BaudRate and DataBits convert from text implicitly, so a non-numeric value throws
            ' here and is logged by the catch.
            oPort.BaudRate = sBaudRate
            ' Parse ignores case, so 'even' and 'EVEN' both give Parity.Even; an unknown name
            ' throws into the catch.
            oPort.Parity = [Enum].Parse(GetType(Parity), sParity, True)
            oPort.DataBits = sDataBits
            oPort.StopBits = [Enum].Parse(GetType(StopBits), sStopBits, True)
            oPort.Open()
        Catch ex As Exception
            LogError("Unable to open port " + sPortName + ": " + ex.Message)
        End Try
        ' The port object is returned even when Open failed, so the MDI field gets a closed port
        ' rather than Nothing; DataReady tests IsOpen, so such a port never reports a scan.
        Return oPort
    End Function

    Public Sub CloseCommPortLeftInScanner()
        If MDI.Left_Scanner_In IsNot Nothing Then MDI.Left_Scanner_In.Close()
    End Sub

    Public Sub CloseCommPortLeftOutScanner()
        If MDI.Left_Scanner_Out IsNot Nothing Then MDI.Left_Scanner_Out.Close()
    End Sub

    Public Sub CloseCommPortRightInScanner()
        If MDI.Right_Scanner_In IsNot Nothing Then MDI.Right_Scanner_In.Close()
    End Sub

    Public Sub CloseCommPortRightOutScanner()
        If MDI.Right_Scanner_Out IsNot Nothing Then MDI.Right_Scanner_Out.Close()
    End Sub

    Public Sub OpenDBConnection()
        If MDI.DBConn.State <> ConnectionState.Open Then MDI.DBConn.Open()
    End Sub

    Public Sub CloseDBConnection()
        If MDI.DBConn.State <> ConnectionState.Closed Then MDI.DBConn.Close()
    End Sub

    ''' <summary>
    ''' The number the text holds, or 0 where it holds none.
    ''' </summary>
    Public Function GetValue(ByVal sText As String) As Long
        ' IsNumeric admits decimals, so '1.5' becomes 2 by CLng's rounding, while 'abc', an empty
        ' string and Nothing give 0; a number beyond Long's range passes IsNumeric and then
        ' overflows in CLng.
        If IsNumeric(sText) Then Return CLng(sText)
        Return 0
    End Function
End Module
