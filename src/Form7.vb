''' <summary>
''' Settings dialog: OK copies the sampling, COM port and packet list selections into the shared
''' rs232 record and saves it to a random-access file; OK and Cancel both close the dialog and
''' re-enable Form1's XBee setup menu.
''' </summary>
Public Class Form7

    ''' <summary>
    ''' Writes the interval, port and averaging selections to the settings file.
    ''' </summary>
    Private Sub cmdOK_Click(sender As System.Object, e As System.EventArgs) Handles cmdOK.Click
        Try

        Catch ex As FormatException
            MsgBox("NG")

        End Try

        Try

        Catch ex As FormatException
            MsgBox("NG")

        End Try

        '変更結果　ファイル登録

        FileOpen(11, "TDSrs232.bin", OpenMode.Random, , , Len(rs232))
        rs232.iSamplingSYNC = lstSampling.SelectedItem
        rs232.sComZ = lstCOMz.SelectedItem

        rs232.iPacket = lstPacket.SelectedItem
        ' Record 1 is overwritten on each save, so the file keeps a single settings record.
        FilePut(11, rs232, 1)
        FileClose(11)

        Me.Close()
        Form1.MenuSetupXBee.Enabled = True  '複数起動の場合は有効
    End Sub

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
        Form1.MenuSetupXBee.Enabled = True  '複数起動の場合は有効

    End Sub

End Class
