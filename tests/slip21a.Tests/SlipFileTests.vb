''' <summary>
''' Open, show, new, transform and delete a slip file.
''' </summary>
<TestFixture>
Public Class SlipFileTests
    ''' <summary>
    ''' Five record dates in yyMMddHHmm form, oldest first: the 14th at 10:00 and 18:00, then the
    ''' 15th at 09:00, 10:00 and 12:00. WriteSlip stores record n with n + 600 counts.
    ''' </summary>
    Private Shared ReadOnly Five As Long() = {2612141000, 2612141800, 2612150900, 2612151000, 2612151200}

    <Test>
    Public Sub OpenListsNewestFirstWithHeaderFromDeviceFlagsAndWritesLastDayToMeasTxt()
        Dim sDir = Fresh()
        ' The devices are set up before the file is opened, so the header columns come from the
        ' device flags.
        SetupDevices()
        WriteSlip("a.dat", Five)
        OpenSlip("a.dat")
        Dim f1 = Forms.Form1
        Dim lines = f1.txtSlip.Text.Split({vbNewLine}, StringSplitOptions.RemoveEmptyEntries)
        ' Flags 111, 011, 100: Ar for all three, Lq for the first two, Sn for the first and third.
        Assert.AreEqual("Record yy/mm/dd;HH:mm 01Ar 02Ar 03Ar 01Lq 02Lq 1Sn 3Sn 01Bt 02Bt 03Bt", lines(0))
        Assert.AreEqual("000005 26/12/15;12:00", lines(1).Substring(0, 21))
        Assert.AreEqual("000001 26/12/14;10:00", lines(5).Substring(0, 21))
        ' Equal lengths mean each record value sits under its header label.
        Assert.AreEqual(lines(0).Length, lines(1).Length, "Label and Collect give the same columns")
        Assert.AreEqual("Latest: " & vbNewLine & "5", f1.lblLatest.Text)
        Assert.AreEqual("Oldest: " & vbNewLine & "1", f1.lblLast.Text)
        ' The bottom date is the date of the oldest record, 2612141000, shown as 26/12/14;10:00.
        Assert.AreEqual("Bottom date: 26/12/14;10:00", f1.slblIdate.Text)
        StringAssert.StartsWith("CHRs: ", f1.ToolStripStatusLabel3.Text)
        StringAssert.StartsWith("Used: ", f1.ToolStripStatusLabel1.Text)
        StringAssert.EndsWith("a.dat", f1.Text)
        ' The newest record is on the 15th at 12:00: the 15th and the 14th after 12:00 stay.
        Dim meas = File.ReadAllLines(Path.Combine(sDir, "Meas.txt"))
        ' The first line of Meas.txt is skipped. The cut is the newest time one day back, 26/12/14
        ' 12:00, so record 2 (18:00) stays and record 1 (10:00) is left out.
        Assert.AreEqual({"000005", "000004", "000003", "000002"}, meas.Skip(1).Select(Function(l) l.Substring(0, 6)).ToArray())
        ' After a restart, Show and Delete work on the file opened before.
        Data = New SLIPSET
        Restart()
        Assert.AreEqual(Path.Combine(sDir, "a.dat"), Data.PathSlip)
        Forms.Form1.txtShow.Text = "5"
        Forms.Form1.cmdShow.PerformClick()
        Assert.AreEqual("000005", Forms.Form1.txtSlip.Lines(1).Substring(0, 6))
        ' OK with the text 1 answers the Delete prompt, so record 1 is removed from the file
        ' reopened at the start.
        Answer("OK", "1")
        Forms.Form1.MenuDelete.PerformClick()
        Assert.AreEqual(4, ReadDates("a.dat").Length)
    End Sub

    <Test>
    Public Sub MeasTxtOnTheFirstOfAMonthKeepsTheMonthEndAfterTheNewestTime()
        Dim sDir = Fresh()
        ' The newest record is 1 Dec 12:00, so the cut is 30 Nov 12:00: the 13:00 record stays and
        ' the 11:00 record is left out, across the month end.
        WriteSlip("b.dat", 2611301100, 2611301300, 2612010800, 2612011200)
        OpenSlip("b.dat")
        Dim meas = File.ReadAllLines(Path.Combine(sDir, "Meas.txt"))
        Assert.AreEqual({"000004", "000003", "000002"}, meas.Skip(1).Select(Function(l) l.Substring(0, 6)).ToArray())
    End Sub

    <Test>
    Public Sub OpenOfAnEmptyFileOnlyRecordsItsPath()
        Dim sDir = Fresh()
        ' Close releases the handle, so the program can open the zero-length file.
        File.Create("empty.dat").Close()
        OpenSlip("empty.dat")
        ' Nothing is listed for an empty file, not even the header line.
        Assert.AreEqual("", Forms.Form1.txtSlip.Text)
        Assert.AreEqual(Path.Combine(sDir, "empty.dat"), Data.PathSlip)
    End Sub

    <Test>
    Public Sub ShowListsFromTheGivenRecordAndRefusesZeroAndTooBig()
        Fresh()
        WriteSlip("a.dat", Five)
        OpenSlip("a.dat")
        Dim f1 = Forms.Form1
        f1.txtShow.Text = "3"
        f1.cmdShow.PerformClick()
        Assert.AreEqual("000003", f1.txtSlip.Lines(1).Substring(0, 6))
        ' Each refused value raises one message box, and this OK closes it. Seen records the
        ' message text.
        Answer("OK")
        f1.txtShow.Text = "0"
        f1.cmdShow.PerformClick()
        Answer("OK")
        f1.txtShow.Text = "6"
        f1.cmdShow.PerformClick()
        ' 0 is refused as illegal, and 6 is one more than the five records in the file.
        Assert.AreEqual({"Illegal number : 0", "Too big number : 6"}, Seen.ToArray())
    End Sub

    <Test>
    Public Sub NewCreatesTheFileRefusesAnExistingNameAndIgnoresAnEmptyAnswer()
        Fresh()
        WriteSlip("a.dat", Five)
        OpenSlip("a.dat")
        Dim f1 = Forms.Form1
        ' The first New takes new.dat in its input box, then OK on the "Open new.dat" message. The
        ' second New gets the same name and the "exists already" message. The Cancel gives only
        ' the input box.
        Answer("OK", "new.dat")
        Answer("OK")
        f1.MenuFileNew.PerformClick()
        Answer("OK", "new.dat")
        Answer("OK")
        f1.MenuFileNew.PerformClick()
        Answer("Cancel")
        f1.MenuFileNew.PerformClick()
        Assert.AreEqual({"New", "Open new.dat", "New", "new.dat exists already", "New"}, Seen.ToArray())
        ' New creates the file with no records.
        Assert.AreEqual(0, New FileInfo("new.dat").Length)
        ' Delete still works after New.
        Answer("OK", "5")
        f1.MenuDelete.PerformClick()
        ' The record is removed from a.dat, so New does not make new.dat the file that Delete
        ' changes.
        Assert.AreEqual(4, ReadDates("a.dat").Length)
    End Sub

    <Test>
    Public Sub TransformCopiesAnOldFileRecordByRecordAndRefusesAnExistingTarget()
        Fresh()
        SetupDevices()
        Dim r As New SOKUTEI_R
        ' The old record type also holds a 4 by 4 array, which must be sized before Len gives the
        ' record length.
        ReDim r.M(3, 3)
        FileOpen(9, "old.dat", OpenMode.Random, , , Len(r))
        For n = 1 To 3
            ' The dates 2012150901 to 2012150903 read as 20/12/15 09:01 to 09:03.
            r.iDate = 2012150900 + n
            r.M(0, 1) = 700 + n
            r.M(2, 3) = 300 + n
            FilePut(9, r, n)
        Next
        FileClose(9)
        Dim f1 = Forms.Form1
        Answer("Cancel")
        f1.TransformToolStripMenuItem.PerformClick()
        ' Cancel at the first dialog leaves the target file uncreated.
        Assert.IsFalse(File.Exists("new.dat"))
        ' OK at the first dialog, then the old file in the open dialog, then the target name in
        ' the save dialog.
        Answer("OK")
        Answer("Open", Path.GetFullPath("old.dat"))
        Answer("OK", Path.GetFullPath("new.dat"))
        f1.TransformToolStripMenuItem.PerformClick()
        Dim r1 As New SOKUTEI_R1
        FileOpen(9, "new.dat", OpenMode.Random, , , Len(r1))
        ' The copy holds three records of the new length, one for each old record.
        Assert.AreEqual(3, LOF(9) / Len(r1))
        For n = 1 To 3
            FileGet(9, r1, n)
            Assert.AreEqual({2012150900 + n, 700 + n, 300 + n}, {r1.iDate, r1.M(0, 1), r1.M(2, 3)})
        Next
        FileClose(9)
        ' The copy is opened and listed, newest first.
        Assert.AreEqual("000003 20/12/15;09:03", f1.txtSlip.Lines(1).Substring(0, 21))
        Answer("OK")
        Answer("Open", Path.GetFullPath("old.dat"))
        Answer("OK", Path.GetFullPath("new.dat"))
        ' The extra OK closes the message saying the target exists.
        Answer("OK")
        f1.TransformToolStripMenuItem.PerformClick()
        StringAssert.EndsWith("new.dat exists", Seen.Last())
    End Sub

    <Test>
    Public Sub DeleteMovesLaterRecordsDownKeepsABackupAndRefusesTooLargeOrBlank()
        Fresh()
        WriteSlip("a.dat", Five)
        OpenSlip("a.dat")
        Dim before = File.ReadAllBytes("a.dat")
        Dim f1 = Forms.Form1
        Answer("OK", "2")
        f1.MenuDelete.PerformClick()
        ' Record 2 is removed, and records 3 to 5 each move down one place.
        Assert.AreEqual({Five(0), Five(2), Five(3), Five(4)}, ReadDates("a.dat"))
        ' dummy.bak holds the file bytes exactly as they were before the delete.
        Assert.AreEqual(before, File.ReadAllBytes("dummy.bak"))
        Assert.AreEqual("Latest: " & vbNewLine & "4", f1.lblLatest.Text)
        ' Four record lines remain after the delete.
        Assert.AreEqual(5, f1.txtSlip.Lines.Count(Function(l) l.StartsWith("0000")) + 1)
        ' 9 is past the four records and gets a message. The blank and 0 answers get only their
        ' input box, and the file keeps four records after all three.
        Answer("OK", "9")
        Answer("OK")
        f1.MenuDelete.PerformClick()
        Answer("OK", "")
        f1.MenuDelete.PerformClick()
        Answer("OK", "0")
        f1.MenuDelete.PerformClick()
        Assert.Contains("Too large Rec No 9", Seen)
        Assert.AreEqual(4, ReadDates("a.dat").Length)
        ' A slip file in another folder, its path written the Windows way, is the one changed.
        Directory.CreateDirectory("d")
        WriteSlip(Path.Combine("d", "a.dat"), Five)
        ' Backslashes are used here, and only the copy in d loses a record.
        Data.PathSlip = Path.GetFullPath(".") & "\d\a.dat"
        Answer("OK", "1")
        f1.MenuDelete.PerformClick()
        Assert.AreEqual(4, ReadDates(Path.Combine("d", "a.dat")).Length)
        Assert.AreEqual(4, ReadDates("a.dat").Length)
    End Sub
End Class
