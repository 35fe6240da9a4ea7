''' <summary>
''' Save copies the mail fields into the shared Data record and writes it as record 1 of Slip.bin.
''' It then copies each grid row's limits into rs232 and writes record 1 of TDSrs232.bin. Both
''' records are written whole, so every other field held in Data and rs232 at that moment goes back
''' to disk too. Reset clears flagAlarm and gives the alarm label its normal color again.
''' </summary>
Public Class Form5

    ''' <summary>
    ''' The mail settings go into Slip.bin and the limits of each row into TDSrs232.bin, record 1
    ''' of each, as frmMath1011 and Form7 store them.
    ''' </summary>
    Private Sub cmdSave_Click(sender As System.Object, e As System.EventArgs) Handles cmdSave.Click
        Dim i As Integer
        Dim PutFileNumber As Integer
        Data.sTo = Trim(txtTo.Text)
        Data.sSMTP = Trim(txtSMTP.Text)
        Data.sPSW = mtxPSW.Text
        Data.iPort = Val(mtxPort.Text)
        Data.SSL = ckSSL.Checked
        PutFileNumber = FreeFile()
        FileOpen(PutFileNumber, "Slip.bin", OpenMode.Random, , , Len(Data))
        FilePut(PutFileNumber, Data, 1)
        FileClose(PutFileNumber)

        ' Cells 1 to 4 are the Ar upper, Ar lower, Lq upper and Lq lower limits, and fAr and fLq
        ' have only rows 0 to 7.
        For i = 0 To DataGridView1.Rows.Count - 1
            rs232.fAr(i, 0) = DataGridView1.Rows(i).Cells(1).Value
            rs232.fAr(i, 1) = DataGridView1.Rows(i).Cells(2).Value
            rs232.fLq(i, 0) = DataGridView1.Rows(i).Cells(3).Value
            rs232.fLq(i, 1) = DataGridView1.Rows(i).Cells(4).Value
        Next i
        FileOpen(11, "TDSrs232.bin", OpenMode.Random, , , Len(rs232))
        FilePut(11, rs232, 1)
        FileClose(11)
        Me.Close()
    End Sub

    Private Sub cmdReset_Click(sender As System.Object, e As System.EventArgs) Handles cmdReset.Click
        flagAlarm = False
        Form1.tlbAlarm.ForeColor = SystemColors.ControlText
        cmdReset.Enabled = False
    End Sub
End Class
