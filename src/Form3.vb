''' <summary>
''' Copies the chart gphMath to the clipboard as a bitmap, and reads SOKUTEI records from the
''' random-access file at Data.PathSlip. GraphFile (run by cmdDraw) and Draw both open the file and
''' count its records from the file length. They then pass a starting and an ending record number to
''' Graph, which reads records backwards while advancing the progress bar. The caller owns the file
''' number and closes the file after Graph returns.
''' </summary>
Public Class Form3
    Private Sub cmdClip_Click(sender As System.Object, e As System.EventArgs) Handles cmdClip.Click
        Using ms As New IO.MemoryStream

            'Chartイメージをmsに書き込む
            gphMath.SaveImage(ms, System.Drawing.Imaging.ImageFormat.Bmp)
            'ストリームからBitmapオブジェクトを作成
            Dim bmp As New Bitmap(ms)
            'クリップボードにコピー
            Clipboard.SetDataObject(bmp)

        End Using
    End Sub

    Private Sub Draw()
        Dim iFile As Integer
        Dim wLength As Integer
        Dim wRec As Integer
        Dim Log As SOKUTEI

        ' M is sized to 20 by 4 before Len is taken, so the array is included in the record length
        ' used to open the file.
        ReDim Log.M(19, 3)
        iFile = FreeFile()
        wLength = Len(Log)
        FileOpen(iFile, Data.PathSlip, OpenMode.Random, Access:=OpenAccess.Default, Share:=OpenShare.Default, RecordLength:=wLength)
        ' The record count is file bytes divided by record length: 1200 bytes with 60-byte records
        ' gives 20, and CInt rounds any partial last record.
        wRec = CInt(LOF(iFile) / wLength)
        Graph(wRec, 1, iFile)
        FileClose(iFile)
    End Sub
    Private Sub Graph(ByVal iRecordIni As Integer, ByVal iRecordEnd As Integer, ByVal iFile As Integer)
        Dim sr1 As New System.Windows.Forms.DataVisualization.Charting.Series
        Dim sr2 As New System.Windows.Forms.DataVisualization.Charting.Series
        Dim sr3 As New System.Windows.Forms.DataVisualization.Charting.Series
        Dim sr4 As New System.Windows.Forms.DataVisualization.Charting.Series
        Dim sr5 As New System.Windows.Forms.DataVisualization.Charting.Series

        Dim Log As SOKUTEI
        Dim wRecord As Integer

        sr1.ChartType = DataVisualization.Charting.SeriesChartType.Line
        sr2.ChartType = DataVisualization.Charting.SeriesChartType.Line
        sr3.ChartType = DataVisualization.Charting.SeriesChartType.Line
        sr4.ChartType = DataVisualization.Charting.SeriesChartType.Line
        sr5.ChartType = DataVisualization.Charting.SeriesChartType.Line
        ReDim Log.M(19, 3)

        ' Each true OffsetTemp flag puts the matching series on the secondary Y axis.
        If Data.OffsetTemp(0) = True Then sr1.YAxisType = DataVisualization.Charting.AxisType.Secondary
        If Data.OffsetTemp(1) = True Then sr2.YAxisType = DataVisualization.Charting.AxisType.Secondary
        If Data.OffsetTemp(2) = True Then sr3.YAxisType = DataVisualization.Charting.AxisType.Secondary
        If Data.OffsetTemp(3) = True Then sr4.YAxisType = DataVisualization.Charting.AxisType.Secondary

        ' Step -1 walks from iRecordIni down to iRecordEnd, so iRecordIni must be the larger
        ' number or the loop body never runs.
        For wRecord = iRecordIni To iRecordEnd Step -1
            FileGet(iFile, Log, wRecord)
            ' Progress runs from 0 up to about 10: with iRecordIni 100, record 50 gives
            ' (100-50)*10/100 = 5, and record 1 gives 9.9, which CInt rounds to 10.
            ToolStripProgressBar1.Value = CInt(((iRecordIni - wRecord) * 10) / iRecordIni)

        Next
        gphMath.Series.Clear()
        ToolStripProgressBar1.Value = 0
    End Sub

    Private Sub cmdDraw_Click(sender As System.Object, e As System.EventArgs) Handles cmdDraw.Click
        GraphFile()

    End Sub
    Private Sub tmrGraph_Tick(sender As System.Object, e As System.EventArgs) Handles tmrGraph.Tick
        ' The first tick sets a ten-second interval and then disables the timer, so each enable
        ' produces a single tick.
        tmrGraph.Interval = 10000
        tmrGraph.Enabled = False
    End Sub

    Private Sub GraphFile()
        Dim iFile As Integer
        Dim wLength As Integer
        Dim Log As SOKUTEI
        Dim wRecord As Integer
        Dim wRec As Integer

        ReDim Log.M(19, 3)
        iFile = FreeFile()
        wLength = Len(Log)
        FileOpen(iFile, Data.PathSlip, OpenMode.Random, Access:=OpenAccess.Default, Share:=OpenShare.Shared, RecordLength:=wLength)
        ' wRecordMax is not a local variable, so this count remains visible after the method
        ' returns.
        wRecordMax = CInt(LOF(iFile) / wLength)
        ' All records are drawn, from the last down to the first.
        wRecord = wRecordMax
        wRec = 1
        ' Fewer than three records ends quietly, while the other branches report a bad range in a
        ' message box. Each exit closes the file first.
        If wRecordMax < 3 Then
            FileClose(iFile)
            Exit Sub
        ElseIf wRecord > wRecordMax Or wRecord < 2 Then
            MsgBox("Illegal Initial number" & vbCrLf & wRecord, MsgBoxStyle.Exclamation)
            FileClose(iFile)
            Exit Sub
        ElseIf wRec < 1 Then
            MsgBox("Illegal End number" & vbCrLf & wRec, MsgBoxStyle.Exclamation)
            FileClose(iFile)
            Exit Sub
        ElseIf wRecord - wRec < 2 Then
            MsgBox("Needs (Initial - End) is larger than 2" & vbCrLf & wRecord - wRec, MsgBoxStyle.Exclamation)
            FileClose(iFile)
            Exit Sub
        Else
        End If
        Graph(wRecord, wRec, iFile)
        FileClose(iFile)
    End Sub

End Class
