''' <summary>
''' The MCU / oscilloscope window.
''' </summary>
<TestFixture>
Public Class McuTests
    ''' <summary>
    ''' Opens the MCU window from the main menu after Fresh and returns the Form4 instance that the
    ''' menu shows.
    ''' </summary>
    Private Shared Function OpenMcu() As slip21a.Form4
        Fresh()
        Forms.Form1.MenuMCU.PerformClick()
        Return Forms.Form4
    End Function

    ''' <summary>
    ''' The pty path is not among the ports the window lists, so it is added and selected before
    ''' Open.
    ''' </summary>
    Private Shared Sub OpenPort(ByVal f4 As slip21a.Form4, ByVal pty As PtyPair)
        f4.lstCOM.Items.Add(pty.Port)
        f4.lstCOM.SelectedItem = pty.Port
        f4.cmdOpen.PerformClick()
        Assert.IsTrue(f4.msSerial.IsOpen)
    End Sub

    <Test>
    Public Sub APickFillsTheSendBoxOutSendsItWithTheSavedDelimiterAndTheReplyShows()
        Dim f4 = OpenMcu()
        Using pty As New PtyPair
            OpenPort(f4, pty)
            f4.TabControl1.SelectedTab = f4.TabPage2
            ' The handler is called directly after the index is set, and index 4 puts the query
            ' M4? in the send box.
            f4.lstH8.SelectedIndex = 4
            CallPrivate(f4, "lstH8_SelectedIndexChanged", f4.lstH8, EventArgs.Empty)
            Assert.AreEqual("M4?", f4.txtOutData.Text)
            rs232.sDelimiter = "CR"
            ' The reader starts before Out is clicked, so the four bytes, M4? and the CR chosen
            ' just above as delimiter, are caught.
            Dim reader = pty.Receive(4)
            f4.cmdOut.PerformClick()
            reader.WaitForExit()
            Assert.AreEqual("M4?" & vbCr, reader.StandardOutput.ReadToEnd())
            ' The reply gets 300 ms to cross the pty before the receive handler is called by hand,
            ' and it is shown as received, CRLF included.
            pty.Send(Text.Encoding.ASCII.GetBytes("5.12E+02" & vbCrLf))
            Threading.Thread.Sleep(300)
            CallPrivate(f4, "msSerial_DataReceived", f4.msSerial, Nothing)
            Assert.AreEqual("5.12E+02" & vbCrLf, f4.txtInputData.Text)
            f4.cmdOpen.PerformClick()
            Assert.IsFalse(f4.msSerial.IsOpen)
        End Using
    End Sub

    <Test>
    Public Sub RunQueriesTheMcuAndShowsGainAndOffsetCorrectedValuesUntilStop()
        Dim f4 = OpenMcu()
        ' mcu.py sits in the stubs folder five levels above the test directory and runs against
        ' the peer end of the pty.
        Dim mcu = Path.Combine(TestContext.CurrentContext.TestDirectory, "..", "..", "..", "..", "..", "stubs", "mcu.py")
        Using pty As New PtyPair
            OpenPort(f4, pty)
            ' 512 and 600 come back as the first two corrected values: 600 of 1023 counts is 2.933
            ' V, and that / 2.099 + 500 mV gives 1.897.
            Dim device = Process.Start("python3", mcu & " " & pty.Peer & " 512 600")
            Threading.Thread.Sleep(500)
            ' Mono never raises DataReceived; this raises it while Run waits, as .NET would.
            Dim pump As New Timer With {.Interval = 20}
            AddHandler pump.Tick, Sub()
                                      If f4.msSerial.IsOpen AndAlso f4.msSerial.BytesToRead > 0 Then CallPrivate(f4, "msSerial_DataReceived", f4.msSerial, Nothing)
                                  End Sub
            pump.Start()
            f4.ckFlat.Checked = False
            rs232.iMeasurement = 2
            ' The click returns only after Run's first round, and the pump's ticks get in because
            ' Run's wait lets timer messages through.
            f4.cmdRun.PerformClick()
            pump.Stop()
            device.Kill()
            ' 512 of 1023 counts is 2.502 V; / gain 2.099 + 500 mV gives 1.692 V.
            Assert.AreEqual({"1.692", "1.897"}, f4.txtGain.Lines.Take(2).ToArray())
            ' After a round Run stays on: the button reads Stop and tmr1 stays enabled until the
            ' button is clicked again.
            Assert.AreEqual("Stop", f4.cmdRun.Text)
            Assert.IsTrue(f4.tmr1.Enabled)
            f4.cmdRun.PerformClick()
            Assert.AreEqual("Run", f4.cmdRun.Text)
            Assert.IsFalse(f4.tmr1.Enabled)
        End Using
    End Sub

    <Test>
    Public Sub StopEndsARunWhoseReplyNeverComes()
        Dim f4 = OpenMcu()
        Using pty As New PtyPair
            OpenPort(f4, pty)
            Dim hung = False
            ' Each tick clicks Stop while the button reads Stop, and stopper.Stop after the outer
            ' click keeps ticks away once Run has returned.
            Dim stopper As New Timer With {.Interval = 300}
            AddHandler stopper.Tick, Sub()
                                         If f4.cmdRun.Text = "Stop" Then
                                             f4.cmdRun.PerformClick()
                                         Else
                                             ' Still waiting after Stop: a whole reply lets the test end.
                                             hung = True
                                             ' The text is shaped as a one-value reply: the count
                                             ' 1, a dash where the time stamp goes, the echoed M1?
                                             ' and the value.
                                             f4.txtInputData.Text = "1" & vbCrLf & "-" & vbCrLf & "M1?" & vbCrLf & "5.12E+02" & vbCrLf
                                         End If
                                     End Sub
            f4.ckFlat.Checked = False
            rs232.iMeasurement = 1
            stopper.Start()
            f4.cmdRun.PerformClick()
            stopper.Stop()
            Assert.IsFalse(hung)
            Assert.AreEqual("Run", f4.cmdRun.Text)
        End Using
    End Sub

    <Test>
    Public Sub OpeningAMissingPortLeavesRunAndOutOffAndThePortChoiceFree()
        Dim f4 = OpenMcu()
        f4.lstCOM.Items.Add("/tmp/slip21a-no-such-port")
        f4.lstCOM.SelectedItem = "/tmp/slip21a-no-such-port"
        ' One answer for the one message box the failed open shows, and Seen.Count confirms that
        ' no second box appeared.
        Answer("OK")
        f4.cmdOpen.PerformClick()
        Assert.AreEqual(1, Seen.Count)
        ' Run and Out stay disabled, while port, flow and speed stay free for another choice.
        Assert.IsFalse(f4.cmdRun.Enabled OrElse f4.cmdOut.Enabled)
        Assert.IsTrue(f4.lstCOM.Enabled AndAlso f4.lstFlow.Enabled AndAlso f4.fraSpeed.Enabled)
    End Sub

    <Test>
    Public Sub MeasuReadsAnOscilloscopeReplyAsPlainValues()
        Dim f4 = OpenMcu()
        f4.lstFlow.SelectedItem = "Hardware"
        rs232.iMeasurement = 2
        ' The reply has the shape Measu reads: the count 2, a yyMMddHHmm:ss time stamp, then one
        ' value per line in E notation.
        f4.txtInputData.Text = "2" & vbCrLf & Format(Now, "yyMMddHHmm:ss") & vbCrLf & "1.5E-01" & vbCrLf & "2.5E+00" & vbCrLf
        Dim M = CType(f4.Measu(), Single())
        ' The values come back as sent, 1.5E-01 as 0.15, unlike Run's gain and offset corrected
        ' 1.692, and txtGain stays empty.
        Assert.AreEqual({0.15F, 2.5F}, M.Take(2).ToArray())
        Assert.AreEqual("", f4.txtGain.Text)
    End Sub

    <Test>
    Public Sub SaveStoresTheSettingsAndRefusesBadIdleTimeSamplingAndGain()
        Dim f4 = OpenMcu()
        ' The saved COM1 is not among the ports here, so none is picked: Save still stores.
        f4.cmdSaveParm.PerformClick()
        f4.lstCOM.Items.Add("/dev/ttyUSB9")
        f4.lstCOM.SelectedItem = "/dev/ttyUSB9"
        f4.optLF.Checked = True
        ' Three refused fields give three message boxes, one per Answer call; as the reload shows,
        ' they keep their former values: idle 50, sampling 1 and gain 2.099.
        f4.txtIdle.Text = "0"
        f4.txtSampling.Text = "0"
        f4.txtK.Text = "0"
        ' Both offsets start at 500 mV, and picking row 1 and typing 450 changes only
        ' ADC_Offset(1, 0).
        Assert.AreEqual({"500", "500"}, {f4.txtADC.Text, CStr(f4.lstADC.Items(1))})
        f4.lstADC.SelectedIndex = 1
        f4.txtADC.Text = "450"
        Answer("OK")
        Answer("OK")
        Answer("OK")
        f4.cmdSaveParm.PerformClick()
        Assert.AreEqual({"Illegal number: 0", "Input larger than 1" & vbCrLf & "Immediate sampling period:0", "Input positive for Gain:" & vbCrLf & "0"}, Seen.ToArray())
        rs232 = New RS232SET
        Restart()
        Assert.AreEqual({"/dev/ttyUSB9", "LF", "50", "1", "2.099"}, {rs232.sCom, rs232.sDelimiter, CStr(rs232.iIdleTime), CStr(rs232.iSampling), CStr(rs232.Gain(0))})
        Assert.AreEqual({500, 450}, {rs232.ADC_Offset(0, 0), rs232.ADC_Offset(1, 0)})
    End Sub

    <Test>
    Public Sub McuRecStopAsksForAMeasurementThenLocksTheFileMenusWhileRecording()
        Dim f4 = OpenMcu()
        Using pty As New PtyPair
            OpenPort(f4, pty)
            Dim f1 = Forms.Form1
            Dim seenStates As New List(Of String)
            ' state joins the MCU button's color with the clock timer and the enabled state of the
            ' file menus and the show frame.
            Dim state = Function() String.Join(" ", f1.cmdMCU.BackColor.Name, f1.tmrClock.Enabled, f1.mnuFile.Enabled, f1.MenuSetup.Enabled, f1.MenuDelete.Enabled, f1.fraShow.Enabled)
            ' Run (SYNC) waits in its loop; the clicks come in while it waits, as a user's do.
            Dim clicks As New Timer With {.Interval = 1}
            AddHandler clicks.Tick, Sub()
                                        ' Stopped first so the handler runs once, and all its
                                        ' clicks happen inside Run's wait.
                                        clicks.Stop()
                                        Answer("OK")
                                        ' Of the two clicks made with no measurement checked, only
                                        ' one message box appears; with ckM2 checked, the third
                                        ' click starts recording, turns the button LightCoral,
                                        ' starts the clock and locks the menus.
                                        f1.cmdMCU.PerformClick()
                                        f1.cmdMCU.PerformClick()
                                        f1.ckM2.Checked = True
                                        f1.cmdMCU.PerformClick()
                                        seenStates.Add(state())
                                        seenStates.Add(f1.lblStartTime.Text)
                                        ' The fourth click stops recording, turning the button
                                        ' LightCyan and unlocking the menus, and Run is then
                                        ' stopped so the outer click returns.
                                        f1.cmdMCU.PerformClick()
                                        seenStates.Add(state())
                                        f4.cmdRun.PerformClick()
                                    End Sub
            f4.ckFlat.Checked = True
            clicks.Start()
            f4.cmdRun.PerformClick()
            Assert.AreEqual({"Check one Measurement at least"}, Seen.ToArray())
            Assert.AreEqual("LightCoral True False False False False", seenStates(0))
            Assert.AreEqual(Format(vStart, "HH:mm MMM/dd"), seenStates(1))
            Assert.AreEqual("LightCyan False True True True True", seenStates(2))
            Assert.IsTrue(f1.Visible)
        End Using
    End Sub
End Class
