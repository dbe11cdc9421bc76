Public Class MainScreen
    ''' <summary>
    ''' Slot state read by UpdateScreen: 0 shows AWAITING SCAN, 1 shows INVALID/DUPLICATE SCAN and 2
    ''' shows OK. When all four slots reach 2, tmrReset is armed, and its tick sets all four back to
    ''' 0.
    ''' </summary>
    Dim LeftFrontStatus As Short = 0
    Dim RightFrontStatus As Short = 0
    Dim LeftRearStatus As Short = 0
    Dim RightRearStatus As Short = 0
    ''' <summary>
    ''' The last trimmed barcode taken for each slot, kept even when CheckBC rejects it, so the
    ''' label shows what was read. tmrReset and btnReset clear these to an empty string.
    ''' </summary>
    Dim LeftFrontBC As String = ""
    Dim LeftRearBC As String = ""
    Dim RightFrontBC As String = ""
    Dim RightRearBC As String = ""

    ''' <summary>
    ''' The SeaMAX handle is opened in OpenIO, read in ReadIO and closed in CloseIO. Only byte 0 of
    ''' SMReadData is examined after a read.
    ''' </summary>
    Dim SMIO As New Sealevel.SeaMAX
    Dim SMReadData(8) As Byte
    Dim SMResult As Long
    ''' <summary>
    ''' Mirrors input bit 1 as last read by ReadIO. It starts False and only gates scans and the
    ''' display while MDI.Live_IO is on.
    ''' </summary>
    Dim PI_Ready As Boolean

    ''' <summary>
    ''' The timer is disabled while a scan is handled so that a slow CheckBC cannot run this handler
    ''' again. Scans fill Left Front first and then Left Rear. For example, scan A is valid so
    ''' LeftFrontStatus becomes 2. Scan B is rejected so LeftRearStatus becomes 1. Scan C is valid
    ''' so LeftRearStatus becomes 2. Scan D is only logged as ignored.
    ''' </summary>
    Private Sub tmrScannerLeft_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrScannerLeft.Tick
        tmrScannerLeft.Enabled = False

        'Check to see if the scanner has a read ready. If so grab that value.
        If MDI.Left_Scanner_In.DataReady Then
            Dim sBC As String = Trim(MDI.Left_Scanner_In.GetData)
            Dim sResult As Short
            If sBC <> "" Then
                'PLC must be ready OFFLINE mode the PLC register is not used
                'If the MDI form Live_IO is set to true
                If PI_Ready And MDI.Live_IO Or Not MDI.Live_IO Then
                    ' A slot at 1 is retried, so the next scan overwrites the rejected barcode in
                    ' the same slot instead of moving on.
                    If LeftFrontStatus = 0 Or LeftFrontStatus = 1 Then
                        sResult = CheckBC(sBC, "Left Front")
                        LeftFrontBC = sBC
                        If sResult = 1 Then
                            If MDI.Left_Scanner_Out_Live Then
                                ' The raw scanner data is passed on only for a scan that CheckBC
                                ' returned 1 for, and only when the output port is live.
                                MDI.Left_Scanner_Out.WriteData(MDI.Left_Scanner_In.GetDataRaw)
                            End If
                            LeftFrontStatus = 2
                        Else
                            LeftFrontStatus = 1
                        End If
                    Else
                        If LeftRearStatus = 0 Or LeftRearStatus = 1 Then
                            sResult = CheckBC(sBC, "Left Rear")
                            LeftRearBC = sBC
                            If sResult = 1 Then
                                If MDI.Left_Scanner_Out_Live Then
                                    MDI.Left_Scanner_Out.WriteData(MDI.Left_Scanner_In.GetDataRaw)
                                End If
                                LeftRearStatus = 2
                            Else
                                LeftRearStatus = 1
                            End If
                        Else
                            '' This probably means we're producing right and left scanner might be getting bad data / we have an error in the system
                            LogError("SCAN IGNORED BECAUSE LEFT SIDE ALREADY COMPLETE:" + sBC)
                        End If
                    End If

                    ' Repainting here can also arm tmrReset once the last slot turns OK.
                    UpdateScreen()

                Else
                    LogError("SCAN IGNORED BECAUSE LEFT SIDE PI NOT READY:" + sBC)
                End If
            End If
        End If

        ' The poll time is re-read on every tick, so a changed MDI value takes effect from the
        ' next cycle.
        tmrScannerLeft.Interval = MDI.Left_Scanner_In_PollTime
        tmrScannerLeft.Enabled = True
    End Sub
    ''' <summary>
    ''' Same flow as the left handler, for Right Front then Right Rear, using the right-hand ports
    ''' and poll time.
    ''' </summary>
    Private Sub tmrScannerRight_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrScannerRight.Tick
        tmrScannerRight.Enabled = False
        'Check to see if the scanner has a read ready. If so grab that value.
        If MDI.Right_Scanner_In.DataReady Then
            Dim sBC As String = Trim(MDI.Right_Scanner_In.GetData)
            Dim sResult As Short
            If sBC <> "" Then

                'PLC must be ready OFFLINE mode the PC register is not used
                'If the MDI form Live_IO is set to true
                If PI_Ready And MDI.Live_IO Or Not MDI.Live_IO Then

                    If RightFrontStatus = 0 Or RightFrontStatus = 1 Then
                        sResult = CheckBC(sBC, "Right Front")
                        RightFrontBC = sBC

                        If sResult = 1 Then
                            If MDI.Right_Scanner_Out_Live Then
                                MDI.Right_Scanner_Out.WriteData(MDI.Right_Scanner_In.GetDataRaw)
                            End If
                            RightFrontStatus = 2
                        Else
                            RightFrontStatus = 1
                        End If
                    Else
                        If RightRearStatus = 0 Or RightRearStatus = 1 Then
                            sResult = CheckBC(sBC, "Right Rear")
                            RightRearBC = sBC
                            If sResult = 1 Then
                                If MDI.Right_Scanner_Out_Live Then
                                    MDI.Right_Scanner_Out.WriteData(MDI.Right_Scanner_In.GetDataRaw)
                                End If
                                RightRearStatus = 2
                            Else
                                RightRearStatus = 1
                            End If
                        Else
                            '' This probably means we're producing right and left scanner might be getting bad data / we have an error in the system
                            LogError("SCAN IGNORED BECAUSE RIGHT SIDE ALREADY COMPLETE:" + sBC)
                        End If
                    End If

                    UpdateScreen()

                Else
                    LogError("SCAN IGNORED BECAUSE RIGHT SIDE PI NOT READY:" + sBC)
                End If
            End If
        End If

        tmrScannerRight.Interval = MDI.Right_Scanner_In_PollTime
        tmrScannerRight.Enabled = True
    End Sub
    ''' <summary>
    ''' Paints the four status and barcode labels from the slot fields, then arms the auto-reset
    ''' when every slot is OK. It is called after scans, PI_Ready changes, resets and form load.
    ''' </summary>
    Private Sub UpdateScreen()
        '' POSSIBLE STATUS POSSIBILITIES
        '' PLC NOT READY   ' IF LIVE IO TRUE IN MDI
        '' AWAITING SCAN   ' SCANNER NULL CHAR
        '' OK              ' PASSES SCAN CRITERIA VALID BC # AND NOT IN DB
        '' INVALID/DUPLICATE SCAN ' BOND CODE INVALID: IN DB ALREADY OR DOES NO MATCH ACCEPTABLE BOND CODES

        '' If PI is not ready and live IO is turned turn on we want a red PLC NOT READY MESSAGE 
        '' ALSO CHECK THAT WE'RE NOT IN RESET MODE!!
        If Not PI_Ready And MDI.Live_IO And tmrReset.Enabled = False Then
            lblLeftFrontStatus.Text = "NOT READY"
            lblLeftFrontStatus.BackColor = Color.Red

            lblLeftRearStatus.Text = "NOT READY"
            lblLeftRearStatus.BackColor = Color.Red

            lblRightRearStatus.Text = "NOT READY"
            lblRightRearStatus.BackColor = Color.Red

            lblRightFrontStatus.Text = "NOT READY"
            lblRightFrontStatus.BackColor = Color.Red
        Else
            ' A status outside 0 to 2 leaves the label as it was.
            If LeftFrontStatus = 0 Then
                lblLeftFrontStatus.Text = "AWAITING SCAN"
                lblLeftFrontStatus.BackColor = Color.Yellow
            ElseIf LeftFrontStatus = 1 Then
                lblLeftFrontStatus.Text = "INVALID/DUPLICATE SCAN"
                lblLeftFrontStatus.BackColor = Color.Red
            ElseIf LeftFrontStatus = 2 Then
                lblLeftFrontStatus.Text = "OK"
                lblLeftFrontStatus.BackColor = Color.LightGreen
            End If
            lblLeftFrontBC.Text = LeftFrontBC

            If LeftRearStatus = 0 Then
                lblLeftRearStatus.Text = "AWAITING SCAN"
                lblLeftRearStatus.BackColor = Color.Yellow
            ElseIf LeftRearStatus = 1 Then
                lblLeftRearStatus.Text = "INVALID/DUPLICATE SCAN"
                lblLeftRearStatus.BackColor = Color.Red
            ElseIf LeftRearStatus = 2 Then
                lblLeftRearStatus.Text = "OK"
                lblLeftRearStatus.BackColor = Color.LightGreen
            End If
            lblLeftRearBC.Text = LeftRearBC

            If RightFrontStatus = 0 Then
                lblRightFrontStatus.Text = "AWAITING SCAN"
                lblRightFrontStatus.BackColor = Color.Yellow
            ElseIf RightFrontStatus = 1 Then
                lblRightFrontStatus.Text = "INVALID/DUPLICATE SCAN"
                lblRightFrontStatus.BackColor = Color.Red
            ElseIf RightFrontStatus = 2 Then
                lblRightFrontStatus.Text = "OK"
                lblRightFrontStatus.BackColor = Color.LightGreen
            End If
            lblRightFrontBC.Text = RightFrontBC

            If RightRearStatus = 0 Then
                lblRightRearStatus.Text = "AWAITING SCAN"
                lblRightRearStatus.BackColor = Color.Yellow
            ElseIf RightRearStatus = 1 Then
                lblRightRearStatus.Text = "INVALID/DUPLICATE SCAN"
                lblRightRearStatus.BackColor = Color.Red
            ElseIf RightRearStatus = 2 Then
                lblRightRearStatus.Text = "OK"
                lblRightRearStatus.BackColor = Color.LightGreen
            End If
            lblRightRearBC.Text = RightRearBC
        End If

        ' The Enabled check arms the delay only once. Later UpdateScreen calls, for example from a
        ' PI_Ready change, do not restart the ResetDelay countdown.
        If LeftFrontStatus = 2 And LeftRearStatus = 2 And RightFrontStatus = 2 And RightRearStatus = 2 Then
            If tmrReset.Enabled = False Then
                tmrReset.Interval = MDI.ResetDelay
                tmrReset.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Releases all four scanner ports and then the IO board when the form is destroyed.
    ''' </summary>
    Private Sub MainScreen_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        CloseCommPortLeftInScanner()
        CloseCommPortLeftOutScanner()
        CloseCommPortRightInScanner()
        CloseCommPortRightOutScanner()
        CloseIO()
    End Sub

    ''' <summary>
    ''' PI_Ready is forced False and read once before the first UpdateScreen, so the initial display
    ''' reflects the board.
    ''' </summary>
    Private Sub MainScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PI_Ready = False

        OpenCommPortLeftInScanner()
        OpenCommPortLeftOutScanner()
        OpenCommPortRightInScanner()
        OpenCommPortRightOutScanner()
        OpenIO()
        ReadIO()

        ' The PLC poll always runs because ReadIO does nothing when live IO is off. The scanner
        ' timers start only for inputs marked live.
        tmrPLC.Interval = MDI.PLCPOLLInterval
        tmrPLC.Enabled = True

        If MDI.Left_Scanner_In_Live Then
            tmrScannerLeft.Interval = MDI.Left_Scanner_In_PollTime
            tmrScannerLeft.Enabled = True
        End If

        If MDI.Right_Scanner_In_Live Then
            tmrScannerRight.Interval = MDI.Right_Scanner_In_PollTime
            tmrScannerRight.Enabled = True
        End If
        UpdateScreen()
    End Sub

    ''' <summary>
    ''' One-shot: it disables itself first, then returns every slot to AWAITING SCAN with empty
    ''' barcodes, ready for the next set of four.
    ''' </summary>
    Private Sub tmrReset_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrReset.Tick
        tmrReset.Enabled = False
        LeftFrontStatus = 0
        RightFrontStatus = 0
        LeftRearStatus = 0
        RightRearStatus = 0
        LeftFrontBC = ""
        LeftRearBC = ""
        RightFrontBC = ""
        RightRearBC = ""
        UpdateScreen()
    End Sub


    ''' <summary>
    ''' Same disable, work, re-enable pattern as the scanner timers, so reads never overlap and
    ''' MDI.PLCPOLLInterval changes apply on the next poll.
    ''' </summary>
    Private Sub tmrPLC_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrPLC.Tick
        tmrPLC.Enabled = False
        ReadIO()
        tmrPLC.Interval = MDI.PLCPOLLInterval
        tmrPLC.Enabled = True
    End Sub

    ''' <summary>
    ''' Each input counts as set only when every bit of its compare mask is set in byte 0. For
    ''' example, mask 3 against byte 1 gives False, and against byte 7 gives True.
    ''' </summary>
    Private Sub ReadIO()
        Dim bInputBit1, bInputBit2, bInputBit3, bInputBit4 As Boolean
        bInputBit1 = False
        bInputBit2 = False
        bInputBit3 = False
        bInputBit4 = False
        If MDI.Live_IO Then
            ' Try to read input
            Try
                ' Read four digital inputs from SeaMAX starting at input 0.
                SMResult = SMIO.SM_ReadDigitalInputs(0, 4, SMReadData)
                ' A negative result or an exception is logged and leaves PI_Ready unchanged.
                If SMResult >= 0 Then

                    bInputBit1 = IIf((SMReadData(0) And MDI.IO_Input_Bit1BitCompare) = MDI.IO_Input_Bit1BitCompare, True, False)
                    bInputBit2 = IIf((SMReadData(0) And MDI.IO_Input_Bit2BitCompare) = MDI.IO_Input_Bit2BitCompare, True, False)
                    bInputBit3 = IIf((SMReadData(0) And MDI.IO_Input_Bit3BitCompare) = MDI.IO_Input_Bit3BitCompare, True, False)
                    bInputBit4 = IIf((SMReadData(0) And MDI.IO_Input_Bit4BitCompare) = MDI.IO_Input_Bit4BitCompare, True, False)

                    ' Repaints only when the ready input actually changes, not on every poll.
                    If PI_Ready <> bInputBit1 Then
                        PI_Ready = bInputBit1
                        UpdateScreen()
                    End If

                Else
                    LogError("Unable to read IO, error code: " + SMResult.ToString)
                End If
            Catch ex As Exception
                LogError(ex.ToString)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' SM_Open returning 0 is taken as success. Any other code is logged, and later reads will then
    ''' fail and log too.
    ''' </summary>
    Private Sub OpenIO()
        ' Open connection to the IO board
        If MDI.Live_IO Then
            Try
                SMResult = SMIO.SM_Open(MDI.IOConnectionString)
                If SMResult = 0 Then
                Else
                    LogError("Unable to connect to IO, error code: " + SMResult.ToString)
                End If
            Catch ex As Exception
                LogError(ex.ToString)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Does nothing when live IO is off, matching OpenIO. A nonzero close result is logged only.
    ''' </summary>
    Private Sub CloseIO()
        ' Close connection
        If MDI.Live_IO Then
            Try
                SMResult = SMIO.SM_Close()

                If SMResult = 0 Then


                Else
                    LogError("Unable to close IO, error code: " + SMResult.ToString)
                End If
            Catch ex As Exception
                LogError(ex.ToString)
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Manually clears all four slots and barcodes, as tmrReset does, without waiting for every
    ''' slot to be OK.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        LeftFrontStatus = 0
        RightFrontStatus = 0
        LeftRearStatus = 0
        RightRearStatus = 0
        LeftFrontBC = ""
        LeftRearBC = ""
        RightFrontBC = ""
        RightRearBC = ""
        UpdateScreen()
    End Sub
End Class
