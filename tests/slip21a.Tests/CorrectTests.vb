''' <summary>
''' The ADC offsets of Correct, kept and used by the listing.
''' </summary>
<TestFixture>
Public Class CorrectTests
    <Test>
    Public Sub OkStoresTheOffsetsAndTheListingUsesThem()
        Fresh()
        SetupDevices()
        ' The date 2612151200 is yyMMddHHmm, listed as 26/12/15;12:00.
        WriteSlip("a.dat", 2612151200)
        OpenSlip("a.dat")
        Dim f1 = Forms.Form1
        ' 601 counts with the default 500 mV offset: 20.5 degrees.
        StringAssert.StartsWith("000001 26/12/15;12:00 20.5 20.5", f1.txtSlip.Lines(1))
        f1.MenuCorrect.PerformClick()
        Dim f8 = Forms.Form8
        Assert.AreEqual(3, f8.DataGridView1.Rows.Count)
        Assert.AreEqual({500, 500}, {f8.DataGridView1.Rows(2).Cells(1).Value, f8.DataGridView1.Rows(2).Cells(2).Value})
        ' With the row 0 Ar offset at 600 and the row 1 Lq offset at 400, the 705 mV of 601 counts
        ' reads 10.5 and 30.5 in the listing.
        f8.DataGridView1.Rows(0).Cells(1).Value = 600
        f8.DataGridView1.Rows(1).Cells(2).Value = 400
        f8.cmdOK.PerformClick()
        ' Only rs232 is cleared, so the offsets asserted next must come from TDSrs232.bin.
        rs232 = New RS232SET
        Restart()
        Assert.AreEqual({600, 500, 400}, {rs232.ADC_Offset(0, 0), rs232.ADC_Offset(0, 1), rs232.ADC_Offset(1, 1)})
        f1 = Forms.Form1
        f1.txtShow.Text = "1"
        f1.cmdShow.PerformClick()
        StringAssert.StartsWith("000001 26/12/15;12:00 10.5 20.5 20.5 20.5 30.5", f1.txtSlip.Lines(1))
    End Sub
End Class
