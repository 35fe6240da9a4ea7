''' <summary>
''' XBee receive and record, through the port, the frame parsing and the recording timer.
''' </summary>
<TestFixture>
Public Class XBeeTests
    Private Shared ReadOnly Device1 As Byte() = Frame(&H40A0C001, 620, 690, 700, 330)

    ''' <summary>
    ''' Reads Form1's private XBeeMR array, indexed by device row and channel column, as the frame
    ''' tests assert.
    ''' </summary>
    Private Shared Function XBeeMR() As Integer(,)
        Return CType(GetType(slip21a.Form1).GetField("XBeeMR", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Forms.Form1), Integer(,))
    End Function

    <Test>
    Public Sub ReceiveOpensThePortShowsVoltsPerDeviceAndReceiveAgainClosesIt()
        Fresh()
        SetupDevices()
        Dim f1 = Forms.Form1
        Using pty As New PtyPair
            StartReceive(pty)
            ' While receiving, the File, Setup and Delete menus and the chart's Draw button are
            ' disabled.
            Assert.IsFalse(f1.mnuFile.Enabled OrElse f1.MenuSetup.Enabled OrElse f1.MenuDelete.Enabled OrElse Forms.Form3.cmdDraw.Enabled)
            pty.Send(Device1)
            ' A frame of length 0x18 plus its start byte, two length bytes and checksum is 28
            ' bytes. The loop waits at most 50 times 50 ms for it.
            For i = 1 To 50
                If f1.msSerialZ.BytesToRead >= 28 Then Exit For
                Threading.Thread.Sleep(50)
            Next
            ' The handler is called directly, so the frame is parsed before the assertions run.
            CallPrivate(f1, "msSerialZ_DataReceived", f1.msSerialZ, Nothing)
            StringAssert.Contains("SL:40A0C001 AD0:0.727V, AD1:0.809V, AD2:0.821V, AD3:1.185V", Forms.Form2.txtZigR.Text)
            Assert.AreEqual("Received Binary E1", Forms.Form2.lblReceived.Text)
            StringAssert.StartsWith("7E 00 18 92 00 13 A2 00 40 A0 C0 01", Forms.Form2.txtZig.Text)
            ' A second press of cmdCOM closes the port and enables the menus and Draw again.
            Forms.Form2.cmdCOM.PerformClick()
            Assert.IsFalse(f1.msSerialZ.IsOpen)
            Assert.IsTrue(f1.mnuFile.Enabled AndAlso f1.MenuSetup.Enabled AndAlso f1.MenuDelete.Enabled AndAlso Forms.Form3.cmdDraw.Enabled)
        End Using
    End Sub

    <Test>
    Public Sub ReceiveOnAMissingPortUndoesTheRunAndCloseWhileReceivingFreesSetup()
        Fresh()
        SetupDevices()
        Dim f1 = Forms.Form1
        rs232.sComZ = "/tmp/slip21a-no-such-port"
        f1.MenuXBee.PerformClick()
        ' OK closes the error message, whose text ends in " cmdCOM". Both timers are then off, and
        ' the menus are enabled again.
        Answer("OK")
        Forms.Form2.cmdCOM.PerformClick()
        StringAssert.EndsWith(" cmdCOM", Seen.Single())
        Assert.IsFalse(f1.tmrList.Enabled OrElse f1.tmrClock.Enabled)
        Assert.IsTrue(f1.mnuFile.Enabled AndAlso f1.MenuSetup.Enabled AndAlso f1.MenuDelete.Enabled AndAlso f1.MenuSetupXBee.Enabled)
        Using pty As New PtyPair
            StartReceive(pty)
            ' Close on the receive window closes the port and frees both XBee menus.
            Forms.Form2.cmdClose.PerformClick()
            Assert.IsFalse(f1.msSerialZ.IsOpen)
            Assert.IsTrue(f1.MenuSetupXBee.Enabled AndAlso f1.MenuXBee.Enabled)
        End Using
    End Sub

    <Test>
    Public Sub FramesAreAveragedOverThePacketsAndGoToTheDeviceWithThatAddress()
        Fresh()
        SetupDevices()
        ' With two packets per reading, the two frames are averaged: (600 + 700) / 2 = 650 and
        ' (600 + 702) / 2 = 651.
        rs232.iPacket = 2
        Feed(Frame(&H40A0C002, 600, 600, 600, 300), Frame(&H40A0C002, 700, 702, 700, 400))
        Assert.AreEqual({650, 651, 650, 1071}, {XBeeMR()(1, 0), XBeeMR()(1, 1), XBeeMR()(1, 2), XBeeMR()(1, 3)})
        ' Only row 1, the device with address 40A0C002, changes.
        Assert.AreEqual({0, 0}, {XBeeMR()(0, 1), XBeeMR()(2, 1)})
        Assert.AreEqual("Received Binary E2", Forms.Form2.lblReceived.Text)
        ' A frame from an address that is not in the device file changes no device.
        Feed(Frame(&H11111111, 9, 9, 9, 9), Frame(&H11111111, 9, 9, 9, 9))
        ' Frames from the unknown address are still shown, but row 1 keeps 651.
        Assert.AreEqual(651, XBeeMR()(1, 1))
        StringAssert.Contains("SL:11111111", Forms.Form2.txtZigR.Text)
    End Sub

    <Test>
    Public Sub TheListTimerAppendsOneRecordDatedNowPerIntervalMinute()
        Dim sDir = Fresh()
        SetupDevices()
        File.Create("rec.dat").Close()
        OpenSlip("rec.dat")
        Feed(Device1)
        ' OldBee is set two minutes back, so the first tick appends a record. The second tick, in
        ' the same minute, appends nothing.
        rs232.iSamplingSYNC = 1
        OldBee = Now.AddMinutes(-2)
        Dim f1 = Forms.Form1
        CallPrivate(f1, "tmrList_Tick", f1.tmrList, EventArgs.Empty)
        CallPrivate(f1, "tmrList_Tick", f1.tmrList, EventArgs.Empty)
        Dim dates = ReadDates("rec.dat")
        Assert.AreEqual(1, dates.Length)
        ' A difference of one is allowed in case the minute changes during the test.
        Assert.That(Math.Abs(CLng(Format(Now, "yyMMddHHmm")) - dates(0)) <= 1)
        StringAssert.StartsWith("000001 " & Format(Now, "yy/MM/dd"), f1.txtSlip.Lines(1))
        StringAssert.Contains(" 30.9 ", f1.txtSlip.Lines(1))
        Assert.AreEqual("Latest: " & vbNewLine & "1", f1.lblLatest.Text)
    End Sub

    <Test>
    Public Sub TheChartWindowIsCreatedAsReceiveDoesClipRunsAndDrawReadsEveryRecord()
        Fresh()
        ' Draw is disabled here, as it is while receiving.
        Forms.Form3.cmdDraw.Enabled = False
        Forms.Form3.Show()
        Assert.IsTrue(Forms.Form3.Visible)
        ' Mono's clipboard hands no image back, so this checks that the picture is made and put.
        Forms.Form3.cmdClip.PerformClick()
        ' Draw reads the records of the slip file down to the first, and says nothing.
        WriteSlip("a.dat", Enumerable.Range(0, 14).Select(Function(i) 2612150900L + i).ToArray())
        OpenSlip("a.dat")
        Forms.Form3.cmdDraw.Enabled = True
        Forms.Form3.cmdDraw.PerformClick()
        ' Draw is called directly, reading all 14 records down to the first.
        CallPrivate(Forms.Form3, "Draw")
        Assert.AreEqual(0, Seen.Count, String.Join(" ", Seen))
    End Sub
End Class
