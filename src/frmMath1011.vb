''' <summary>
''' Edits the settings held in the shared Data structure and stores them in Slip.bin. Choosing a
''' channel in cklstTemp shows that channel's stored offset, and cmdOffset only stages a new value
''' in lblOffset and the group caption. Data changes only in cmdSave, which copies the text fields,
''' the checked states and the staged offset of the selected channel, then writes the whole
''' structure as record 1.
''' </summary>
Public Class frmMath1011
    Private Sub MathRadio(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Data.PathMeas = Trim(txtPathDat.Text)
        Data.PathLog = Trim(txtPathDat.Text)
        Data.Header = Trim(txtHtm.Text)
        Data.Lines = Val(txtLines.Text)
        Data.Length = Val(txtLength.Text)
        Data.Interval = Val(txtInterval.Text)
        ' Val returns 0 for blank or non-numeric text, so empty entries are caught here; the
        ' fields above are already assigned, so Data keeps them even when saving stops.
        If Data.Length = 0 Or Data.Lines = 0 Or Data.Interval = 0 Or Data.R = 0 Then
            MsgBox("Illegal Zero", MsgBoxStyle.Critical)
            Exit Sub
        End If

        For j = 0 To 3
            If cklstTemp.GetItemChecked(j) Then
                Data.OffsetTemp(j) = True
            Else
                Data.OffsetTemp(j) = False
            End If
        Next

        ' The limit scales by 1024, so a Length of 4 allows 4096 characters.
        Form1.txtSlip.MaxLength = Data.Length * 1024
        Dim iChannel As Integer
        iChannel = cklstTemp.SelectedIndex
        ' SelectedIndex is -1 with nothing selected, which skips the offset update.
        If iChannel <= 4 And iChannel >= 0 Then
            ' lblOffset holds either the stored offset shown on selection or a value staged by
            ' cmdOffset.
            Data.Offset(iChannel) = Trim(lblOffset.Text)
        End If
        Dim PutFileNumber As Integer
        PutFileNumber = FreeFile()
        ' The record length is the size of Data, and writing record 1 replaces the single record
        ' on every save.
        FileOpen(PutFileNumber, "Slip.bin", OpenMode.Random, , , Len(Data))
        FilePut(PutFileNumber, Data, 1)
        FileClose(PutFileNumber)
        Me.Close()
    End Sub

    Private Sub cmdRefHtm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefHtm.Click
        Dim FolderBrowser As New FolderBrowserDialog
        ' Set the help text description for the FolderBrowserDialog.
        FolderBrowser.Description = "Assign or create a folder."
        ' Set the root folder where the browsing starts from.
        FolderBrowser.RootFolder = Environment.SpecialFolder.Desktop
        FolderBrowser.SelectedPath = "C:\Windows"
        FolderBrowser.ShowNewFolderButton = True

        If (FolderBrowser.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then

            Console.WriteLine(FolderBrowser.SelectedPath)
            txtPathDat.Text = FolderBrowser.SelectedPath
        End If
    End Sub
    Private Sub cmdOffset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOffset.Click
        Dim iOffset As Integer
        iOffset = Convert.ToInt32(NumericUpDown1.Value)
        ' The value is only staged here; it reaches Data when cmdSave runs with this channel still
        ' selected.
        lblOffset.Text = iOffset
        Select Case cklstTemp.SelectedIndex
            Case 0
                grpTemp.Text = "Offset: M1" & Str(iOffset)
            Case 1
                grpTemp.Text = "Offset: M2" & Str(iOffset)
            Case 2
                grpTemp.Text = "Offset: M3" & Str(iOffset)
            Case 3
                grpTemp.Text = "Offset: M4" & Str(iOffset)
        End Select
    End Sub

    Private Sub cklstTemp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cklstTemp.SelectedIndexChanged
        ' Selecting another channel overwrites lblOffset with the stored value, discarding any
        ' unsaved staged offset.
        Select Case cklstTemp.SelectedIndex
            Case 0
                grpTemp.Text = "Offset: M1" & Str(Data.Offset(0))
                lblOffset.Text = Data.Offset(0)
            Case 1
                grpTemp.Text = "Offset: M2" & Str(Data.Offset(1))
                lblOffset.Text = Data.Offset(1)
            Case 2
                grpTemp.Text = "Offset: M3" & Str(Data.Offset(2))
                lblOffset.Text = Data.Offset(2)
            Case 3
                grpTemp.Text = "Offset: M4" & Str(Data.Offset(3))
                lblOffset.Text = Data.Offset(3)
        End Select
    End Sub

    Private Sub ckBoth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Closes without writing, so Data and Slip.bin stay unchanged.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

End Class
