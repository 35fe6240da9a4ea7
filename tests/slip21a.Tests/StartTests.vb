''' <summary>
''' Checks the settings written on the first start against the values read back on the next one.
''' Fresh starts the program in an empty folder, which writes Slip.bin and TDSrs232.bin. The test
''' then replaces Data and rs232 with new objects and restarts, so every asserted value must come
''' back from those two files.
''' </summary>
<TestFixture>
Public Class StartTests
    <Test>
    Public Sub FirstStartWritesDefaultsAndSecondStartReadsThemBack()
        Dim sDir = Fresh()
        Assert.That(File.Exists("Slip.bin") AndAlso File.Exists("TDSrs232.bin"))
        Data = New SLIPSET
        rs232 = New RS232SET
        Restart()
        Assert.AreEqual(sDir, Data.PathSlip)
        Assert.AreEqual(sDir, Data.PathMeas)
        Assert.AreEqual({240, 1000, 15000, 500}, {Data.Lines, Data.Length, Data.Interval, Data.Offset(1)})
        Assert.AreEqual("smtp.gmail.com", Trim(Data.sSMTP))
        Assert.AreEqual({"unused", "None", "CRLF"}, {rs232.sComZ, rs232.sFlow, rs232.sDelimiter})
        Assert.AreEqual({3, 3060, 500, 99}, {rs232.iDevice, rs232.iBAT, rs232.ADC_Offset(3, 1), rs232.fAr(0, 0)})
        Assert.That(Forms.Form1.MenuMeasure.Enabled AndAlso Forms.Form1.MenuHelp.Enabled AndAlso Forms.Form1.TransformToolStripMenuItem.Enabled)
    End Sub
End Class
