Public Class Form8

    ''' <summary>
    ''' Each row's Ar and Lq offsets [mV] go into rs232.ADC_Offset and record 1 of TDSrs232.bin.
    ''' </summary>
    Private Sub cmdOK_Click(sender As System.Object, e As System.EventArgs) Handles cmdOK.Click
        Dim i As Integer
        For i = 0 To DataGridView1.Rows.Count - 1
            rs232.ADC_Offset(i, 0) = DataGridView1.Rows(i).Cells(1).Value
            rs232.ADC_Offset(i, 1) = DataGridView1.Rows(i).Cells(2).Value
        Next i
        FileOpen(11, "TDSrs232.bin", OpenMode.Random, , , Len(rs232))
        FilePut(11, rs232, 1)
        FileClose(11)
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
