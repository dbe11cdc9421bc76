Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' The Production Screen, opened from the MDI menu, scanning through the socat ports into CheckBC
''' on the SQL Server stand-in, with the SeaMAX stand-in's input file as the PLC.
''' </summary>
Public Class ProductionScreenTests
    ''' <summary>
    ''' Returns the four status labels in the order left front, left rear, right front, right rear,
    ''' so AllShow can check them all together.
    ''' </summary>
    Private Shared Function Panels(ByVal screen As WheelBC.MainScreen) As Label()
        Return {screen.lblLeftFrontStatus, screen.lblLeftRearStatus, screen.lblRightFrontStatus, screen.lblRightRearStatus}
    End Function

    ''' <summary>
    ''' Reads the labels once and does not wait, so callers wrap it in WaitFor to let the screen's
    ''' timers update the text first.
    ''' </summary>
    Private Shared Function AllShow(ByVal screen As WheelBC.MainScreen, ByVal sText As String) As Boolean
        Return Panels(screen).All(Function(l) l.Text = sText)
    End Function

    ''' <summary>
    ''' With Live_IO on and the PLC input file set to "0", scans must be refused until the input
    ''' turns to "1".
    ''' </summary>
    <Fact>
    Public Sub PlcInputGatesTheScans()
        OnUi(Sub()
                 Main.Live_IO = True
                 SetPlcInput("0")
                 Dim screen = OpenProductionScreen()
                 Try
                     Assert.True(WaitFor(Function() AllShow(screen, "NOT READY")))
                     ' Checking only the left front colour assumes all four panels share the red
                     ' NOT READY style.
                     Assert.Equal(Color.Red, screen.lblLeftFrontStatus.BackColor)
                     Dim sCode As String = NewCode()
                     Scan("left", sCode & vbCr)
                     Assert.True(WaitFor(Function() Logged("SCAN IGNORED BECAUSE LEFT SIDE PI NOT READY:" & sCode)))
                     ' Query returns an Object, hence CInt; a count of zero shows the refused scan
                     ' was logged but never stored.
                     Assert.Equal(0, CInt(Query("SELECT COUNT(*) FROM Scans WHERE BC=@p0", sCode)))
                     SetPlcInput("1")
                     Assert.True(WaitFor(Function() AllShow(screen, "AWAITING SCAN")))
                 Finally
                     ' Restores the input to "1" even when an assertion fails, because every test
                     ' shares the one forms thread and the same input file.
                     SetPlcInput("1")
                     screen.Close()
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' Runs once per side; sSide names the serial device and goes into the log text, while sName
    ''' builds control names such as lblLeftFrontStatus and the Wheel value "Left Rear".
    ''' </summary>
    <Theory>
    <InlineData("left", "Left")>
    <InlineData("right", "Right")>
    Public Sub EachSideTakesFrontThenRear(ByVal sSide As String, ByVal sName As String)
        OnUi(Sub()
                 Dim screen = OpenProductionScreen()
                 ' Searching all children finds the label inside nested containers; indexing with
                 ' (0) throws if no control has that name.
                 Dim front As Control = screen.Controls.Find("lbl" & sName & "FrontStatus", True)(0)
                 Dim rear As Control = screen.Controls.Find("lbl" & sName & "RearStatus", True)(0)
                 Dim frontBC As Control = screen.Controls.Find("lbl" & sName & "FrontBC", True)(0)
                 Try
                     ' The rejected code still appears in the front barcode label, but the rear
                     ' stays AWAITING SCAN, so the front slot is still open for the next scan.
                     Scan(sSide, "NOBOND1" & vbCr)
                     Assert.True(WaitFor(Function() front.Text = "INVALID/DUPLICATE SCAN"))
                     Assert.Equal("NOBOND1", frontBC.Text)
                     Assert.Equal("AWAITING SCAN", rear.Text)

                     ' NewCode gives fresh codes, so scans left in the Scans table by earlier runs
                     ' cannot make these look like duplicates.
                     Dim sFront As String = NewCode(), sRear As String = NewCode(), sExtra As String = NewCode()
                     Scan(sSide, sFront & vbCr)
                     Assert.True(WaitFor(Function() front.Text = "OK"))
                     Assert.Equal(Color.LightGreen, front.BackColor)
                     Assert.Equal(sFront, frontBC.Text)
                     Assert.Equal("AWAITING SCAN", rear.Text)

                     Scan(sSide, sRear & vbCr)
                     Assert.True(WaitFor(Function() rear.Text = "OK"))
                     Assert.Equal(sName & " Rear", Query("SELECT Wheel FROM Scans WHERE BC=@p0", sRear))

                     Scan(sSide, sExtra & vbCr)
                     ' ToUpper turns "left" into the "LEFT SIDE" wording that the log line is
                     ' expected to use.
                     Assert.True(WaitFor(Function() Logged("SCAN IGNORED BECAUSE " & sSide.ToUpper() & " SIDE ALREADY COMPLETE:" & sExtra)))
                     Assert.Equal(0, CInt(Query("SELECT COUNT(*) FROM Scans WHERE BC=@p0", sExtra)))
                 Finally
                     screen.Close()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub AcceptedScansAreForwardedAsTheyCame()
        OnUi(Sub()
                 Dim screen = OpenProductionScreen()
                 Try
                     ' Drops bytes left from earlier tests, so only this scan's forwarded output
                     ' is read.
                     Device("right-out").DiscardInBuffer()
                     Dim sCode As String = NewCode()
                     ' A scan that arrives in two pieces is still one scan.
                     Scan("right", "NOBOND2" & vbCrLf & sCode.Substring(0, 5))
                     Assert.True(WaitFor(Function() screen.lblRightFrontStatus.Text = "INVALID/DUPLICATE SCAN"))
                     Scan("right", sCode.Substring(5) & vbCrLf)
                     Assert.True(WaitFor(Function() screen.lblRightFrontStatus.Text = "OK"))
                     Dim sOut As String = ""
                     ' Output can arrive in chunks, so reads build up until the code plus CrLf is
                     ' in, for example 15 + 2 = 17 characters.
                     Assert.True(WaitFor(Function()
                                             If Device("right-out").BytesToRead > 0 Then sOut &= Device("right-out").ReadExisting()
                                             Return sOut.Length >= sCode.Length + 2
                                         End Function))
                     ' An exact match shows that the CrLf terminator is passed through and nothing
                     ' of the rejected NOBOND2 is sent.
                     Assert.Equal(sCode & vbCrLf, sOut)
                 Finally
                     screen.Close()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub FourOksResetAfterTheDelayAndResetClearsAtOnce()
        OnUi(Sub()
                 ' Set before the screen opens, so the screen can read the new delay when it
                 ' loads.
                 Main.ResetDelay = 1500
                 Dim screen = OpenProductionScreen()
                 Try
                     For Each sSide As String In {"left", "left", "right", "right"}
                         Scan(sSide, NewCode() & vbCr)
                         Threading.Thread.Sleep(250)
                     Next
                     Assert.True(WaitFor(Function() AllShow(screen, "OK")))
                     ' After the four OKs, a second wait sees the automatic reset, and the cleared
                     ' barcode label confirms it.
                     Assert.True(WaitFor(Function() AllShow(screen, "AWAITING SCAN")))
                     Assert.Equal("", screen.lblRightRearBC.Text)

                     Scan("left", NewCode() & vbCr)
                     Assert.True(WaitFor(Function() screen.lblLeftFrontStatus.Text = "OK"))
                     screen.btnReset.PerformClick()
                     ' Checked without WaitFor, so the Reset click must clear the panels before
                     ' PerformClick returns.
                     Assert.True(AllShow(screen, "AWAITING SCAN"))
                     Assert.Equal("", screen.lblLeftFrontBC.Text)
                 Finally
                     screen.Close()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub ReopenedScreenStillScansTheLeftSide()
        OnUi(Sub()
                 ' Closing the default instance means the next menu click yields a fresh
                 ' MainScreen, which must still scan the left side.
                 OpenProductionScreen().Close()
                 Dim screen = OpenProductionScreen()
                 Try
                     Scan("left", NewCode() & vbCr)
                     Assert.True(WaitFor(Function() screen.lblLeftFrontStatus.Text = "OK"))
                 Finally
                     screen.Close()
                 End Try
             End Sub)
    End Sub
End Class
