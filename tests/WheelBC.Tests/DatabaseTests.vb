Imports System.Data.SqlClient

''' <summary>
''' The jobs that go through the database: MDI's Load, Scanner Settings and CheckBC, on the SQL
''' Server stand-in.
''' </summary>
Public Class DatabaseTests
    <Fact>
    Public Sub MdiLoadReadsTheSettingsRow()
        OnUi(Sub()
                 Main.Close()
                 Main.Show()
                 ' A separate connection reads the row, so the check leaves Main.DBConn's open or
                 ' closed state as it was.
                 Using oConn As New SqlConnection(Main.DBConn.ConnectionString), oCmd As New SqlCommand("SELECT * FROM Settings WHERE ID=1", oConn)
                     oConn.Open()
                     Dim dr As SqlDataReader = oCmd.ExecuteReader()
                     Assert.True(dr.Read())
                     ' Every Settings column except ID and UpdatedDate must have a public member
                     ' of the same name, found late-bound by CallByName and compared as text, so a
                     ' new column without such a member fails the test; PLCPollTimerInterval is
                     ' the one renamed pair.
                     For i As Integer = 0 To dr.FieldCount - 1
                         Dim sColumn As String = dr.GetName(i)
                         If sColumn = "ID" Or sColumn = "UpdatedDate" Then Continue For
                         Dim sMember As String = If(sColumn = "PLCPollTimerInterval", "PLCPOLLInterval", sColumn)
                         Assert.Equal(CStr(dr(i)), CStr(CallByName(Main, sMember, CallType.Get)))
                     Next
                 End Using
                 Assert.True(Main.Left_Scanner_In_Live)
                 ' Bit4 has no column, so it must keep its default of 8.
                 Assert.Equal(CByte(&H8), Main.IO_Input_Bit4BitCompare)
             End Sub)
    End Sub

    <Fact>
    Public Sub ScannerSettingsShowsAndSavesTheRow()
        OnUi(Sub()
                 Dim settings = Global.WheelBC.My.MyProject.Forms.ScannerSettings
                 settings.MdiParent = Main
                 settings.Show()
                 Try
                     Assert.Equal(Query("SELECT Right_Scanner_Out_PortName FROM Settings"), settings.txtRightScannerOutPortName.Text)
                     Assert.Equal(Query("SELECT SettingsPassword FROM Settings"), settings.txtPasswordOrig.Text)
                     Assert.True(settings.chkLiveIO.Checked)

                     ' After the save, both the table and Main's fields must hold the new values,
                     ' without Main reading the row again.
                     settings.txtLeftScannerInPollTime.Text = "120"
                     settings.txtPassword1.Text = "secret"
                     settings.txtPassword2.Text = "secret"
                     settings.btnSave.PerformClick()
                     Assert.Equal(120, CInt(Query("SELECT Left_Scanner_In_PollTime FROM Settings")))
                     Assert.Equal("secret", Query("SELECT SettingsPassword FROM Settings"))
                     Assert.Equal(120, Main.Left_Scanner_In_PollTime)
                     Assert.Equal("secret", Main.SettingsPassword)
                 Finally
                     ' Closing in Finally keeps a failed assertion from leaving the screen open
                     ' for the other tests.
                     settings.Close()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub CheckBCAcceptsOnlyNewCodesThatMatchABondCode()
        OnUi(Sub()
                 Dim sCode As String = NewCode()
                 Assert.Equal(1S, CheckBC(sCode, "Left Front"))
                 Assert.Equal("Left Front", Query("SELECT Wheel FROM Scans WHERE BC=@p0", sCode))

                 ' The same code from another wheel is still a duplicate, since Scans is matched
                 ' on the code alone, and no second row is written.
                 Assert.Equal(0S, CheckBC(sCode, "Left Rear"))
                 Assert.True(Logged("DUPLICATE SCAN Left Rear:" & sCode))
                 Assert.Equal(1, CInt(Query("SELECT COUNT(*) FROM Scans WHERE BC=@p0", sCode)))

                 ' With X in front, the code is expected to match no BondCode pattern, so nothing
                 ' is inserted.
                 Assert.Equal(0S, CheckBC("X" & sCode, "Right Front"))
                 Assert.True(Logged("INVALID BOND CODE Right Front:X" & sCode))
                 Assert.Equal(0, CInt(Query("SELECT COUNT(*) FROM Scans WHERE BC=@p0", "X" & sCode)))

                 Dim oConn As SqlConnection = Main.DBConn
                 ' Port 1 on the loopback is expected to refuse, and the 2-second timeout keeps
                 ' the failed open short; CheckBC's catch writes ex.ToString, whose type name the
                 ' test looks for.
                 Main.DBConn = New SqlConnection("Data Source=127.0.0.1,1;Connect Timeout=2")
                 Try
                     Assert.Equal(0S, CheckBC(NewCode(), "Right Rear"))
                     Assert.True(Logged("SqlException"))
                 Finally
                     ' The original connection is put back even when an assertion fails, so later
                     ' tests still reach the database.
                     Main.DBConn = oConn
                 End Try
             End Sub)
    End Sub
End Class
