''' <summary>
''' Setup > Basic and Setup > XBee, kept across a restart.
''' </summary>
<TestFixture>
Public Class SetupTests
    <Test>
    Public Sub BasicSaveStoresTheSettingsAndTheListingSize()
        ' The folder Fresh returns is the one expected in Data.PathSlip after the reload.
        Dim sDir = Fresh()
        Forms.Form1.MenuBasic.PerformClick()
        Dim m = Forms.frmMath1011
        ' Defaults: 240 lines, 1000 length, 15000 interval, and channels 1 and 2 read as
        ' temperatures.
        Assert.AreEqual({"240", "1000", "15000"}, {m.txtLines.Text, m.txtLength.Text, m.txtInterval.Text})
        Assert.AreEqual({False, True, True, False}, Enumerable.Range(0, 4).Select(Function(i) m.cklstTemp.GetItemChecked(i)).ToArray())
        m.txtLines.Text = "100"
        m.txtLength.Text = "64"
        m.txtInterval.Text = "20000"
        m.txtHtm.Text = "Room 1"
        ' This one path is stored as both PathMeas and PathLog.
        m.txtPathDat.Text = "/tmp"
        m.cklstTemp.SetItemChecked(1, False)
        m.cklstTemp.SetItemChecked(3, True)
        ' Selecting channel 2 makes lblOffset that channel's offset, stored as Data.Offset(2) =
        ' 450.
        m.cklstTemp.SelectedIndex = 2
        ' The header, lines and channel boxes are disabled in the window; Save stores what they hold.
        m.lblOffset.Text = "450"
        m.cmdSave.PerformClick()
        ' Right after Save the listing holds Length KB, 64 * 1024 = 65536 characters, and after a
        ' restart it holds 1000 more, 66536.
        Assert.AreEqual(64 * 1024, Forms.Form1.txtSlip.MaxLength)
        Data = New SLIPSET
        Restart()
        Assert.AreEqual({100, 64, 20000, 450}, {Data.Lines, Data.Length, Data.Interval, Data.Offset(2)})
        Assert.AreEqual({False, False, True, True}, Data.OffsetTemp)
        Assert.AreEqual({"Room 1", "/tmp", "/tmp", sDir}, {Trim(Data.Header), Data.PathMeas, Data.PathLog, Data.PathSlip})
        Assert.AreEqual(64 * 1024 + 1000, Forms.Form1.txtSlip.MaxLength)
    End Sub

    <Test>
    Public Sub BasicRefusesAZeroFieldAndSavesNothing()
        Fresh()
        ' The bytes are taken after Fresh, so the comparison proves the refused Save wrote
        ' nothing.
        Dim before = File.ReadAllBytes("Slip.bin")
        Forms.Form1.MenuBasic.PerformClick()
        Forms.frmMath1011.txtInterval.Text = "0"
        Answer("OK")
        Forms.frmMath1011.cmdSave.PerformClick()
        Assert.AreEqual({"Illegal Zero"}, Seen.ToArray())
        Assert.AreEqual(before, File.ReadAllBytes("Slip.bin"))
    End Sub

    <Test>
    Public Sub BasicFolderButtonFillsThePath()
        Fresh()
        Forms.Form1.MenuBasic.PerformClick()
        Forms.frmMath1011.txtPathDat.Text = ""
        Answer("OK")
        ' The folder button shows one box, answered OK, and the path box is then filled.
        Forms.frmMath1011.cmdRefHtm.PerformClick()
        Assert.AreEqual(1, Seen.Count)
        Assert.IsNotEmpty(Forms.frmMath1011.txtPathDat.Text)
    End Sub

    <Test>
    Public Sub XBeeSetupReadsTheDeviceFileAndOkStoresPortIntervalAndPackets()
        Fresh()
        Forms.Form1.MenuSetupXBee.PerformClick()
        Dim f7 = Forms.Form7
        ' Each E line of the device file is listed with its device number, and the C line gives
        ' the coordinator.
        Assert.AreEqual({"1 40A0C001 111", "2 40A0C002 11", "3 40A0C003 100"}, f7.lstEndSNL.Items.Cast(Of String)().ToArray())
        Assert.AreEqual("Coordinator: 0013A200", f7.lblCoord.Text)
        Assert.AreEqual("Devices:  3", f7.lblDevice.Text)
        ' iSDL row n holds device n+1, with its serial low in column 0 and the number after it in
        ' column 1, so 100 for device 3.
        Assert.AreEqual({&H40A0C002, 100}, {rs232.iSDL(1, 0), rs232.iSDL(2, 1)})
        f7.lstCOMz.Items.Add("/dev/ttyUSB9")
        f7.lstCOMz.SelectedItem = "/dev/ttyUSB9"
        f7.lstSampling.SelectedItem = 15
        f7.lstPacket.SelectedItem = 3
        ' Sampling goes to iSamplingSYNC and packets to iPacket, and iDevice is the 3 devices read
        ' from the file.
        f7.cmdOK.PerformClick()
        rs232 = New RS232SET
        Restart()
        Assert.AreEqual({"/dev/ttyUSB9", "15", "3", "3"}, {rs232.sComZ, CStr(rs232.iSamplingSYNC), CStr(rs232.iPacket), CStr(rs232.iDevice)})
    End Sub

    <Test>
    Public Sub XBeeSetupCancelStoresNothing()
        Fresh()
        Dim before = File.ReadAllBytes("TDSrs232.bin")
        Forms.Form1.MenuSetupXBee.PerformClick()
        Forms.Form7.lstPacket.SelectedItem = 4
        Forms.Form7.cmdCancel.PerformClick()
        ' Cancel leaves the file byte for byte as it was.
        Assert.AreEqual(before, File.ReadAllBytes("TDSrs232.bin"))
        Assert.IsTrue(Forms.Form1.MenuSetupXBee.Enabled)
    End Sub

    <Test>
    Public Sub XBeeSetupReportsAShortDeviceLineAndCountsTheDevicesBeforeIt()
        Fresh()
        ' The short line is the second E line, so one device counts before it.
        File.WriteAllText("Slip21-Device.txt", "C 0013A200" & vbLf & "E 40A0C001 111" & vbLf & "E 40A0" & vbLf & "E 40A0C003 100" & vbLf)
        Answer("OK")
        Forms.Form1.MenuSetupXBee.PerformClick()
        Assert.AreEqual({"End device line is short"}, Seen.ToArray())
        Assert.AreEqual(1, rs232.iDevice)
    End Sub

    <Test>
    Public Sub XBeeSetupSkipsABlankLineAndRefusesAFifthDevice()
        Fresh()
        ' The blank line after the C line is skipped, and the fifth E line is refused, which
        ' leaves four devices.
        File.WriteAllText("Slip21-Device.txt", "C 0013A200" & vbLf & vbLf & String.Concat(Enumerable.Range(1, 5).Select(Function(n) "E 40A0C00" & n & " 111" & vbLf)))
        Answer("OK")
        Forms.Form1.MenuSetupXBee.PerformClick()
        Assert.AreEqual({"Too many end devices"}, Seen.ToArray())
        Assert.AreEqual(4, rs232.iDevice)
    End Sub
End Class
