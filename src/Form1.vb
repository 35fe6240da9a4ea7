''' <summary>
''' Main window of a logger. Frames arrive on msSerialZ and are turned into hex text. AddText
''' buffers that text and MeasZ parses it, averaging each end device's four analog channels into
''' XBeeMR and checking the device's alarm limits. On a minute schedule tmrList_Tick calls SlipBR1,
''' which appends XBeeMR as a fixed-length SOKUTEI_R1 record to the random-access file named in
''' Data.PathSlip. ListR1 then lists the newest records in txtSlip, and MakeMeas2 writes the day up
''' to the newest record to Meas.txt. Settings are single-record files loaded at startup: Slip.bin
''' for Data and TDSrs232.bin for rs232. Every routine that opens the data file sizes the record's M
''' array from rs232.iDevice, so that count must match the file's layout.
''' </summary>
Public Class Form1
    Inherits Form
    ''' <summary>
    ''' The five measurement check boxes in control-name order; RecIni1 counts the checked ones and
    ''' DisableCheck indexes entries 1 to 4.
    ''' </summary>
    Dim ckM As New List(Of CheckBox)
    ''' <summary>
    ''' Time of the last chart trigger; it starts at DateTime.MinValue, so the first tmrComp tick
    ''' always triggers.
    ''' </summary>
    Dim vTimeMeas As DateTime

    ''' <summary>
    ''' Twenty device rows by four channels, the shape of SOKUTEI.M, which SlipB copies from.
    ''' </summary>
    Dim XBeeM(19, 3) As Single
    ''' <summary>
    ''' Latest scaled readings, one row per end device (at most four) and one column per channel.
    ''' MeasZ overwrites a row only when a frame's sender matches, so a silent device keeps its
    ''' previous values.
    ''' </summary>
    Dim XBeeMR(3, 3) As Integer
    ''' <summary>
    ''' Record buffer reused between ticks: MeasZ sizes its M array, tmrList_Tick stamps iDate and
    ''' SlipBR1 fills M before writing.
    ''' </summary>
    Dim BeeR As SOKUTEI_R1
    ''' <summary>
    ''' Raw count to volts, e.g. a raw 600 becomes about 0.704 V.
    ''' </summary>
    Const KEISU As Single = 0.0011730205733329058

    ''' <summary>
    ''' Runs once before the form shows. The arrays inside Data and rs232 are dimensioned before
    ''' either settings file is read or written, so the structures carry arrays of these sizes into
    ''' Len, FileGet and FilePut.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim iC As Integer
        Dim sPath As String

        ' In rs232, fAr and fLq hold an upper (column 0) and a lower (column 1) limit for rows 0
        ' to 7. iSDL has twenty rows, each a device address (column 0) and channel flags (column
        ' 1).
        ReDim Data.OffsetTemp(3)
        ReDim Data.Offset(3)
        ReDim rs232.fAr(7, 1)
        ReDim rs232.fLq(7, 1)
        ReDim rs232.Gain(4)
        ReDim rs232.ADC_Offset(4, 1)
        ReDim rs232.iSDL(19, 1)

        Me.StartPosition = FormStartPosition.Manual
        Me.DesktopLocation = New System.Drawing.Point(0, 0)

        Text = "slip21a"
        ToolStripProgressBar1.Minimum = 0
        ToolStripProgressBar1.Maximum = 10
        lblTime.Text = "Time"
        lblStartTime.Text = "StartTime"
        lblElapsed.Text = "0.0 [h]"
        ToolStripStatusLabel1.Text = "Used: "
        ToolStripStatusLabel3.Text = "CHRs: "
        lblLatest.Text = "Latest: "
        cmdMCU.Enabled = False
        ckM.AddRange({ckM0, ckM1, ckM2, ckM3, ckM4})
        flagAlarm = False

        ' The record length is the whole size of Data, so the settings are record 1 of Slip.bin.
        Dim recLen As Integer = Len(Data)
        Dim hFILE As Integer = FreeFile()
        ' Dir returns an empty string when Slip.bin is not in the current directory. Defaults are
        ' then written, so the next start takes the read branch.
        If Len(Dir("Slip.bin")) = 0 Then
            Data.PathSlip = CurDir()
            Data.PathMeas = CurDir()
            Data.PathLog = CurDir()
            Data.Length = 1000
            Data.Lines = 240
            Data.Interval = 15000
            Data.Math = False
            Data.MathShow = False
            Data.R = 1.0
            ' Data.Length counts units of 1024 characters, so the default of 1000 caps listings at
            ' 1,024,000 characters; the read branch allows 1000 more.
            txtSlip.MaxLength = Data.Length * 1024
            Data.OffsetTemp(0) = 0
            Data.OffsetTemp(1) = 1
            Data.OffsetTemp(2) = 1
            Data.OffsetTemp(3) = 0
            Data.Offset(0) = 0
            Data.Offset(1) = 500
            Data.Offset(2) = 500
            Data.Offset(3) = 0

            Data.sFrom = "from@gmail.com"
            Data.sTo = "to@gmail.com"
            Data.sPSW = "password"
            Data.sSub = "[Alarm]"
            Data.sSMTP = "smtp.gmail.com"
            Data.iPort = 587

            FileOpen(hFILE, "Slip.bin", OpenMode.Random, , , recLen)
            FilePut(hFILE, Data, 1)

            FileClose(hFILE)

        Else
            recLen = Len(Data)

            FileOpen(hFILE, "Slip.bin", OpenMode.Random, , , recLen)
            FileGet(hFILE, Data, 1)
            FileClose(hFILE)
            ' Surrounding spaces are removed because the paths are later joined with names such as
            ' \Meas.txt.
            Data.PathSlip = Trim(Data.PathSlip)
            Data.PathMeas = Trim(Data.PathMeas)
            Data.PathLog = Trim(Data.PathLog)
            txtSlip.MaxLength = 1024 * Data.Length + 1000
        End If

        ' File number 11 is fixed. A FileGet failure is only reported, and loading continues with
        ' whatever rs232 then holds.
        If Len(Dir("TDSrs232.bin")) <> 0 Then

            Try
                FileOpen(11, "TDSrs232.bin", OpenMode.Random, , , Len(rs232))
                FileGet(11, rs232, 1)
            Catch ex As Exception
                MsgBox("TDSrs232.bin is old version or broken", MsgBoxStyle.Exclamation)
            End Try
            FileClose(11)

            rs232.sCom = Trim(rs232.sCom)
            rs232.sPath = Trim(rs232.sPath)
            rs232.sSpeed = Trim(rs232.sSpeed)
            rs232.sDelimiter = Trim(rs232.sDelimiter)
            rs232.sFlow = Trim(rs232.sFlow)
            rs232.sComZ = Trim(rs232.sComZ)
        Else : rs232.sCom = "COM1"
            rs232.sSpeed = "9600"
            rs232.iMeasurement = 1
            rs232.sPath = CurDir()
            rs232.iIdleTime = 50
            rs232.Flat = True
            rs232.iSampling = 1
            rs232.iSamplingSYNC = 1
            rs232.sFlow = "None"
            rs232.sDelimiter = "CRLF"
            rs232.sComZ = "unused"
            rs232.iPacket = 1

            For iC = 0 To 3
                rs232.ADC_Offset(iC, 0) = 500   'ADC
                rs232.ADC_Offset(iC, 1) = 500   'ADC
                rs232.Gain(iC) = 2.099
            Next iC
            ' MeasZ scales the channel-3 mean by iBAT / 1000, so 3060 means a factor of 3.06.
            rs232.iBAT = 3060
            rs232.iDevice = 3

            ' With limits of 99 and -99, Alarm1 fires only for converted values above 99 or below
            ' -99.
            For iC = 0 To 3
                rs232.fLq(iC, 0) = 99
                rs232.fLq(iC, 1) = -99
                rs232.fAr(iC, 0) = 99
                rs232.fAr(iC, 1) = -99
            Next iC
            FileOpen(11, "TDSrs232.bin", OpenMode.Random, , , Len(rs232))
            FilePut(11, rs232, 1)
            FileClose(11)

        End If

        ' Only the file length is used: wRecordMax is bytes over the SOKUTEI_R1 length, e.g. a
        ' 4800-byte file of 48-byte records gives 100. A missing file only warns.
        sPath = Trim(Data.PathSlip)
        If System.IO.File.Exists(sPath) = False Then
            MsgBox("Not found: " & sPath _
                                     & vbNewLine & "Open another file or click File-New", MsgBoxStyle.Exclamation)
        Else
            wRecordMax = FileLen(sPath) / Len(BeeR)
        End If
    End Sub

    ''' <summary>
    ''' The interval is reset to 500 ms on every tick, so only the first tick waits for the designer
    ''' interval. Elapsed hours are whole minutes since vStart over 60, e.g. 90 minutes shows 1.50
    ''' [h].
    ''' </summary>
    Private Sub tmrClock_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrClock.Tick
        tmrClock.Interval = 500
        lblTime.Text = Format(Now(), "HH:mm:ss")
        lblElapsed.Text = Format(DateDiff("n", vStart, Now) / 60.0#, "0.00") _
                  & " [h]"
    End Sub

    ''' <summary>
    ''' Each tick takes Data.Interval as the next interval and enables Form3.tmrGraph once more than
    ''' 54 s have passed since the last trigger. With the default 15000 ms, the graph is triggered
    ''' on every fourth tick (60 s &gt; 54 s).
    ''' </summary>
    Private Sub tmrComp_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrComp.Tick
        Dim vGraph As TimeSpan = vTimeMeas.Subtract(vTimeMeas)
        Dim vIntervalLimit As New TimeSpan(0, 0, 54)
        tmrComp.Interval = Data.Interval
        Dim vTimeNow As System.DateTime = NowTime
        vGraph = vTimeNow - vTimeMeas
        If vGraph > vIntervalLimit Then
            vTimeMeas = vTimeNow
            Form3.tmrGraph.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Every 20 s this stamps BeeR.iDate as a yyMMddHHmm number and calls SlipBR1 when the minute
    ''' is a multiple of iSamplingSYNC and more than a minute has passed since OldBee. A matching
    ''' minute is seen up to three times, and the gap lets only the first tick write. For example,
    ''' with iSamplingSYNC 15, records land at minutes 0, 15, 30 and 45.
    ''' </summary>
    Private Sub tmrList_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrList.Tick
        tmrList.Interval = 20000 '20
        Dim iMin As Integer
        Dim iGap As New TimeSpan(0, 1, 0)

        Dim vTime As DateTime = Now
        BeeR.iDate = CLng(Format(vTime, "yyMMddHHmm"))

        iMin = vTime.Minute
        ' iSamplingSYNC must be at least 1; Mod by zero raises an exception.
        iMin = iMin Mod rs232.iSamplingSYNC
        If iMin = 0 And vTime.Subtract(OldBee) > iGap AndAlso vTime.Second <= 59 Then
            SlipBR1(BeeR, rs232.iDevice)
            OldBee = vTime
        End If
    End Sub

    ''' <summary>
    ''' Walks back from the last record of the data file over the newest record's day. It shows the
    ''' highest and lowest values of device 1's channels 0 to 2 in lblM0 to lblM2, appends that text
    ''' to Meas.txt and returns it.
    ''' </summary>
    Private Function Kyokuchi()
        Dim i As Integer
        Dim iLen As Integer
        Dim iFileR1 As Integer
        Dim iRec As Integer
        Dim iDelta As Integer
        Dim MaxAr, MinAr As Integer
        Dim MinLq, MaxLq As Integer
        Dim MaxSn, MinSn As Integer
        Dim iDate As Integer
        Dim VoltMax, VoltMin As Single
        Dim TempMax, TempMin As Single
        Dim MeasR1 As SOKUTEI_R1
        Dim sText As New System.Text.StringBuilder

        ReDim MeasR1.M(rs232.iDevice - 1, 3)
        iLen = Len(MeasR1)
        iFileR1 = FreeFile()
        FileOpen(iFileR1, Data.PathSlip, OpenMode.Random, OpenAccess.Read, OpenShare.Shared, iLen)
        ' Records are 1-based, so the last one is the file length over the record length.
        iRec = LOF(iFileR1) / iLen 'end of

        FileGet(iFileR1, MeasR1, iRec)
        iDate = MeasR1.iDate   'Date
        MaxSn = MeasR1.M(0, 0)
        MinSn = MeasR1.M(0, 0)
        MaxAr = MeasR1.M(0, 1)
        MinAr = MeasR1.M(0, 1)
        MaxLq = MeasR1.M(0, 2)
        MinLq = MeasR1.M(0, 2)
        For i = iRec To 1 Step -1
            FileGet(iFileR1, MeasR1, i)

            ' Records of the same day differ by at most 2359, and any earlier day by more than
            ' 2400. E.g. with the newest at 18:30, a record at 09:15 the same day gives 915 and is
            ' kept. One at 23:00 the day before gives 10000 + 1830 - 2300 = 9530 and ends the
            ' scan.
            iDelta = iDate - MeasR1.iDate
            If iDelta > 24 * 100 Then Exit For
            If MeasR1.M(0, 0) > MaxSn Then MaxSn = MeasR1.M(0, 0)
            If MeasR1.M(0, 0) < MinSn Then MinSn = MeasR1.M(0, 0)
            If MeasR1.M(0, 1) > MaxAr Then MaxAr = MeasR1.M(0, 1)
            If MeasR1.M(0, 1) < MinAr Then MinAr = MeasR1.M(0, 1)
            If MeasR1.M(0, 2) > MaxLq Then MaxLq = MeasR1.M(0, 2)
            If MeasR1.M(0, 2) < MinLq Then MinLq = MeasR1.M(0, 2)
        Next i

        ' Channel 0 is shown in volts, e.g. a raw 600 shows 0.70.
        VoltMax = KEISU * MaxSn
        VoltMin = KEISU * MinSn
        lblM0.Text = "01Sn " & "[V]" & vbNewLine _
    & VoltMax.ToString(" 0.00;-0.00") & VoltMin.ToString("  0.00; -0.00")
        ' Channels 1 and 2 become (volts - 0.5) x 100, e.g. a raw 640 gives 0.751 V and 25.1.
        ' Separate positive and negative format sections keep the columns aligned.
        TempMax = (KEISU * MaxAr - 0.5) * 100
        TempMin = (KEISU * MinAr - 0.5) * 100
        lblM1.Text = ("01Ar " & "[C]") & vbNewLine _
 & (TempMax.ToString(" 0.0;-0.0") & TempMin.ToString("  0.0; -0.0"))
        TempMax = (KEISU * MaxLq - 0.5) * 100
        TempMin = (KEISU * MinLq - 0.5) * 100
        lblM2.Text = ("01Lq " & "[C]") & vbNewLine _
        & (TempMax.ToString(" 0.0;-0.0") & TempMin.ToString("  0.0; -0.0"))
        FileClose(iFileR1) 'Slip

        sText = sText.Append(lblM0.Text & vbNewLine)
        sText = sText.Append(lblM1.Text & vbNewLine)
        sText = sText.Append(lblM2.Text)
        ' Append mode, so each call adds a block after a blank line rather than replacing the
        ' file.
        Dim wFile As New IO.StreamWriter(Data.PathMeas & "\Meas.txt", True)

        wFile.WriteLine(vbNewLine & sText.ToString)
        wFile.Close()

        Return sText

    End Function

    ''' <summary>
    ''' Appends one listing line for a record to sText: the six-digit record number, the date from
    ''' sDateTime, then columns in Label's order (Ar, Lq, Sn, and battery for every device). iSDL(i,
    ''' 1) is read as decimal digits. Ar appears when it is 10 or more, Sn when it is 100 or more,
    ''' and Lq when its units digit is 1. So 111 gives all three, 11 gives Ar and Lq, and 100 gives
    ''' Sn and Ar.
    ''' </summary>
    Private Sub Collect(ByRef sText As System.Text.StringBuilder, ByVal MeasR1 As SOKUTEI_R1, iRecord As Integer)
        Dim i As Integer
        Dim TempAr, TempLq As Single
        Dim TT As Single

        sText.Append("" & Format(iRecord, "000000"))
        Dim sDate As String = CStr(sDateTime(MeasR1.iDate))
        sText.Append(" " & sDate)

        For i = 0 To rs232.iDevice - 1
            If rs232.iSDL(i, 1) / 10 >= 1 Then
                TT = KEISU * MeasR1.M(i, 1)
                ' A device's column-0 ADC offset goes with its Ar channel and its column-1 offset
                ' with Lq, the same pairing Alarm1 uses.
                TempAr = VoltToTemp(TT, rs232.ADC_Offset(i, 0))
                ' Values of -10 or below use the "-000" section, which drops the decimal so five
                ' characters still suffice. E.g. -12.4 gives "-012" while -3.2 gives "-3.2", and
                ' PadLeft(5) right-aligns both.
                If TempAr > -10 Then
                    sText.Append(TempAr.ToString("00.0;-0.0").PadLeft(5))
                Else sText.Append(TempAr.ToString("00.0;-000").PadLeft(5))
                End If
            End If
        Next i

        For i = 0 To rs232.iDevice - 1
            If (rs232.iSDL(i, 1) Mod 10) = 1 Then
                TT = KEISU * MeasR1.M(i, 2)
                TempLq = VoltToTemp(TT, rs232.ADC_Offset(i, 1))
                If TempLq > -10 Then
                    sText.Append(TempLq.ToString("00.0;-0.0").PadLeft(5))
                Else sText.Append(TempLq.ToString("00.0;-000").PadLeft(5))
                End If
            End If
        Next i
        For i = 0 To rs232.iDevice - 1
            If rs232.iSDL(i, 1) / 100 >= 1 Then
                ' The Sn column is KEISU x 100 without decimals, e.g. a raw 600 gives 70.38,
                ' written "070".
                TT = 0.11730205733329058 * MeasR1.M(i, 0)
                sText.Append(" " & TT.ToString("000"))
            End If
        Next i

        For i = 0 To rs232.iDevice - 1
            TT = KEISU * MeasR1.M(i, 3)
            sText.Append(TT.ToString(" 0.00"))
        Next i
    End Sub

    ''' <summary>
    ''' Fills txtSlip newest first, from RecMax back towards record 1, with Collect lines under a
    ''' Label header until the text passes txtSlip.MaxLength. It then updates the status labels and
    ''' has MakeMeas2 write Meas.txt from the still-open file. Finally it closes iFile itself, so
    ''' callers must not read from it afterwards.
    ''' </summary>
    Private Sub ListR1(ByVal RecMax As Integer, ByVal iFile As Integer, ByVal iDevice As Short)
        Dim SN As Single
        Dim iRecord As Integer
        Dim iOldest As Integer
        Dim iProgressY As Integer

        Dim sOut As New System.Text.StringBuilder
        Dim MeasR1 As SOKUTEI_R1
        Dim sText As New System.Text.StringBuilder()

        ReDim MeasR1.M(iDevice - 1, 3)
        FileGet(iFile, MeasR1, RecMax)

        sOut = Label()
        sText.Append(sOut)
        iOldest = 0

        For iRecord = RecMax To 1 Step -1
            ' The check comes before a line is added, so the text may end up one line longer than
            ' the cap.
            If sText.Length > txtSlip.MaxLength Then Exit For

            FileGet(iFile, MeasR1, iRecord)
            Collect(sText, MeasR1, iRecord)
            iOldest = iRecord
            sText.Append(vbNewLine)
            ' Progress runs 0 to 10, e.g. with RecMax 200, record 100 gives 5, and record 1 gives
            ' 9.95, rounded to 10 by the Integer assignment.
            iProgressY = (RecMax - iRecord) * 10 / RecMax
            ToolStripProgressBar1.Value = iProgressY
        Next
        txtSlip.Text = sText.ToString
        lblLast.Text = "Oldest: " & vbNewLine & CStr(iOldest)
        ' MeasR1 still holds the last record read, the oldest one shown.
        slblIdate.Text = "Bottom date: " & sDateTime(MeasR1.iDate)
        Dim Len0 As Long = sText.Length()
        ToolStripStatusLabel3.Text = "CHRs: " & CStr(Len0)
        ' E.g. 512,000 characters against a cap of 1,024,000 shows 50%.
        SN = Len0 / (txtSlip.MaxLength)
        ToolStripStatusLabel1.Text = "Used: " & Format(SN, "0%")
        ' MakeMeas2 reads iFile, so it must run before the FileClose below.
        MakeMeas2(RecMax, iFile)

        sText.Clear()
        FileClose(iFile)
        ToolStripProgressBar1.Value = 0
    End Sub

    ''' <summary>
    ''' Turns a yyMMddHHmm number into the "yy/mm/dd;HH:mm" form of the header: the last four digits
    ''' become the time, e.g. a value ending in 0930 ends in ";09:30".
    ''' </summary>
    Private Function sDateTime(ByVal iDate As Long)
        Dim iTime As Integer

        iTime = iDate Mod 10000
        Dim HHmm As String
        HHmm = iTime.ToString("00:00")
        ' Assigning the Double back to a Long rounds it. The HHmm fraction is at most .2359,
        ' so the rounding never carries into the date.
        iDate = iDate / 10000
        sDateTime = iDate.ToString("00/00/00")
        sDateTime = sDateTime & ";" & HHmm
    End Function
    ''' <summary>
    ''' Listing for SOKUTEI_R files, whose M values are raw counts. Each record is written as
    ''' space-separated text, with the date as yyMMdd HHmm, and as CSV with the unbroken number.
    ''' Temperatures use the fixed offset 500 rather than rs232.ADC_Offset. After closing the file,
    ''' the text goes to Meas.txt and the CSV to Meas.csv, each cut to the last day.
    ''' </summary>
    Private Sub ListR(ByVal RecMax As Integer, ByVal iFile As Integer, ByVal iDevice As Short)
        Dim SN As Single
        Dim i As Integer, iRecord As Integer, iLen As Integer
        Dim iProgressY As Integer
        Dim iDate1 As Integer
        Dim TempAr, TempLq As Single
        Dim Volt As Single
        Dim Time1 As String
        Dim Len0 As Long

        Dim sText1, sVal, sCSV As New System.Text.StringBuilder
        Dim sHtm, sCSV200 As New System.Text.StringBuilder
        Dim Meas As SOKUTEI_R
        ReDim Meas.M(iDevice - 1, 3)
        sText1 = Label()
        sVal.Append(sText1)
        sCSV.Append(sText1)

        iLen = 0
        For iRecord = RecMax To 1 Step -1
            If sVal.Length > txtSlip.MaxLength Then Exit For

            FileGet(iFile, Meas, iRecord)

            If iRecord = RecMax Then iDate1 = Meas.iDate
            iLen = iRecord 'end of
            sVal.Append("" & Format(iRecord, "000000"))
            sCSV.Append("" & Format(iRecord, "000000"))
            Time1 = Meas.iDate.ToString().Insert(6, " ")
            sVal.Append(" " & Time1)
            Time1 = Meas.iDate.ToString()
            sCSV.Append("," & Time1)
            For i = 0 To iDevice - 1
                If rs232.iSDL(i, 1) / 100 >= 1 Then
                    Volt = KEISU * Meas.M(i, 0)
                    sVal.Append(" " & Volt.ToString("0.00"))
                    sCSV.Append("," & Volt.ToString("0.00"))
                End If
            Next i
            For i = 0 To iDevice - 1
                If rs232.iSDL(i, 1) / 10 >= 1 Then
                    Volt = KEISU * Meas.M(i, 1)
                    TempAr = VoltToTemp(Volt, 500)
                    sVal.Append(TempAr.ToString("0.0;-0.0").PadLeft(5))
                    sCSV.Append("," & TempAr.ToString(" 00.0;-00.0"))
                End If
            Next i
            For i = 0 To rs232.iDevice - 1
                If (rs232.iSDL(i, 1) Mod 10) = 1 Then
                    Volt = KEISU * Meas.M(i, 2)
                    TempLq = VoltToTemp(Volt, 500)
                    sVal.Append(TempLq.ToString(" 0.0;-0.0").PadLeft(5))
                    sCSV.Append("," & TempLq.ToString(" 00.0;-00.0"))
                End If
            Next i
            For i = 0 To iDevice - 1
                Volt = KEISU * Meas.M(i, 3)
                sVal.Append(Volt.ToString(" 0.00"))
                sCSV.Append("," & Volt.ToString("0.00"))
            Next i
            sVal.Append(vbNewLine)
            sCSV.Append(vbNewLine)

            ' This assignment makes sHtm and sCSV200 refer to sVal and sCSV themselves, not
            ' copies, so once a record lies within the newest day they grow with every later line.
            ' MakeMeas and MakeMeasCSV then cut at the first line older than a day. If no record
            ' qualifies, they stay the empty builders from their declaration.
            If (iDate1 - Meas.iDate) < 2400 Then
                sHtm = sVal
                sCSV200 = sCSV
            End If

            iProgressY = ((RecMax - iRecord) * 10) / RecMax
            ToolStripProgressBar1.Value = iProgressY
        Next iRecord
        txtSlip.Text = sVal.ToString
        lblLast.Text = "Oldest: " & vbNewLine & CStr(iLen)
        slblIdate.Text = "Old date: " & Str(Meas.iDate)
        Len0 = sVal.Length()
        ToolStripStatusLabel3.Text = "CHRs: " & CStr(Len0)
        SN = Len0 / (txtSlip.MaxLength)
        ToolStripStatusLabel1.Text = "Used: " & Format(SN, "0%")
        ' Closed before the Meas files are written, since nothing below reads the file.
        FileClose(iFile)

        MakeMeas(sHtm, Data.PathMeas & "\Meas.txt")
        MakeMeasCSV(sCSV200, Data.PathMeas & "\Meas.csv")

        sVal.Clear()
        sCSV.Clear()
        ToolStripProgressBar1.Value = 0
    End Sub

    ''' <summary>
    ''' Same listing as ListR for SOKUTEI files. Their M arrays have 20 device rows and already hold
    ''' volts, so no KEISU is applied; only the fixed offset 500 goes to VoltToTemp.
    ''' </summary>
    Private Sub List(ByVal RecMax As Integer, ByVal iFile As Integer, ByVal iDevice As Short)
        Dim SN As Single
        Dim i, j As Integer, iRecord As Integer, iLen As Integer
        Dim iProgressY As Integer
        Dim iDate0, iDate1 As Integer
        Dim TempAr, TempLq As Single
        Dim Time1 As String = ""
        Dim Len0 As Long

        Dim sText1, sVal, sCSV As New System.Text.StringBuilder
        Dim sHtm, sCSV200 As New System.Text.StringBuilder
        Dim Meas As SOKUTEI
        ReDim Meas.M(19, 3)
        sText1 = Label()
        sVal.Append(sText1)
        sCSV.Append(sText1)

        iLen = 0
        For iRecord = RecMax To 1 Step -1
            If sVal.Length > txtSlip.MaxLength Then Exit For

            FileGet(iFile, Meas, iRecord)

            If iRecord = RecMax Then iDate1 = Meas.iDate
            iLen = iRecord 'end of
            sVal.Append("" & Format(iRecord, "000000"))
            sCSV.Append("" & Format(iRecord, "000000"))
            Time1 = Meas.iDate.ToString()
            Time1 = Time1.Insert(6, " ")
            sVal.Append(" " & Time1)
            Time1 = Meas.iDate.ToString()
            sCSV.Append("," & Time1)
            For i = 0 To iDevice - 1
                If rs232.iSDL(i, 1) / 100 >= 1 Then
                    sVal.Append(" " & Meas.M(i, 0).ToString("0.00"))
                    sCSV.Append("," & Meas.M(i, 0).ToString("0.00"))
                End If
            Next i
            For i = 0 To iDevice - 1
                If rs232.iSDL(i, 1) / 10 >= 1 Then
                    TempAr = VoltToTemp(Meas.M(i, 1), 500)
                    sVal.Append(TempAr.ToString("0.0;-0.0").PadLeft(5))
                    sCSV.Append("," & TempAr.ToString(" 00.0;-00.0"))
                End If
            Next i
            For i = 0 To rs232.iDevice - 1
                If (rs232.iSDL(i, 1) Mod 10) = 1 Then
                    TempLq = VoltToTemp(Meas.M(i, 2), 500)
                    sVal.Append(TempLq.ToString(" 0.0;-0.0").PadLeft(5))
                    sCSV.Append("," & TempLq.ToString(" 00.0;-00.0"))
                End If
            Next i
            For i = 0 To iDevice - 1
                sVal.Append(Meas.M(i, 3).ToString(" 0.00"))
                sCSV.Append("," & Meas.M(i, 3).ToString("0.00"))
            Next i
            If j < iDate0 Then
                j = j + 1
            End If
            sVal.Append(vbNewLine)
            sCSV.Append(vbNewLine)
            If (iDate1 - Meas.iDate) < 2400 Then
                sHtm = sVal
                sCSV200 = sCSV
            End If

            iProgressY = ((RecMax - iRecord) * 10) / RecMax
            ToolStripProgressBar1.Value = iProgressY
        Next iRecord
        txtSlip.Text = sVal.ToString
        lblLast.Text = "Oldest: " & vbNewLine & CStr(iLen)
        ' Time1 still holds the unbroken date of the oldest record shown.
        slblIdate.Text = "Old date: " & Time1
        Len0 = sVal.Length()
        ToolStripStatusLabel3.Text = "CHRs: " & CStr(Len0)
        SN = Len0 / (txtSlip.MaxLength)
        ToolStripStatusLabel1.Text = "Used: " & Format(SN, "0%")
        FileClose(iFile)

        MakeMeas(sHtm, Data.PathMeas & "\Meas.txt")
        MakeMeasCSV(sCSV200, Data.PathMeas & "\Meas.csv")

        sVal.Clear()
        sCSV.Clear()
        ToolStripProgressBar1.Value = 0
    End Sub

    ''' <summary>
    ''' Writes the text as it is, replacing the file; an error only shows a message.
    ''' </summary>
    Private Sub MakeMeasCSV1(ByRef s As System.Text.StringBuilder, ByRef sPath As String)
        Dim ss As String = s.ToString()
        Try
            Dim wFile As New IO.StreamWriter(sPath, False)
            wFile.Write(ss)
            wFile.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes CSV text after cutting off lines older than a day before now. The text must start
    ''' with the header line and end with a line break. The ten-digit date starts nine characters
    ''' after a line break: two for the break, six for the record number and one for the comma. E.g.
    ''' at 14:00, a line from yesterday at 15:00 is kept, and one from yesterday at 13:00 cuts the
    ''' text from its start.
    ''' </summary>
    Private Sub MakeMeasCSV(ByRef s As System.Text.StringBuilder, ByRef sPath As String)
        Dim ss As String = s.ToString()
        Dim iVal As Integer
        Dim iFlag As Integer
        Dim iDate0 As Integer
        Dim iDate1 As Integer
        Dim iTime1 As Integer

        Dim iTime0 As Integer = CInt(Format(Now, "HHmm"))
        iDate0 = CInt(Format(Now, "yyMMdd"))
        iFlag = ss.IndexOf(vbNewLine)
        ' Each pass tests the line after the break just found, so the first data line is always
        ' kept.
        While iFlag >= 0
            iVal = iFlag + vbNewLine.Length
            ' The text ends with a line break, so the loop ends here after the last one.
            If iVal >= ss.Length() Then Exit While

            iFlag = ss.IndexOf(vbNewLine, iVal)
            If iFlag > ss.Length - 9 Then Exit While
            Dim Time1 As String = ss.Substring(iFlag + 9, 10)
            iTime1 = Integer.Parse(Time1) Mod 10000
            iDate1 = CInt(Integer.Parse(Time1) / 10000)

            ' And binds tighter than Or: cut when two or more days old, or when yesterday and not
            ' later than the current HHmm. Days are compared as yyMMdd numbers, so on the first of
            ' a month every line of the previous month counts as two days old.
            If (iDate1 <= iDate0 - 2 Or iDate1 = iDate0 - 1 And iTime1 <= iTime0) Then
                ss = Microsoft.VisualBasic.Left(ss, iFlag)
                Exit While
            End If
        End While
        Try
            Dim wFile As New IO.StreamWriter(sPath, False)
            wFile.Write(ss)
            wFile.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes Meas.txt from the open SOKUTEI_R1 file, newest first, as Collect lines under a Label
    ''' header, covering the 24 hours up to the newest record. The first record outside that span
    ''' ends the scan. iFile is left open for ListR1 to close.
    ''' </summary>
    Private Sub MakeMeas2(ByVal RecMax As Integer, ByVal iFile As Integer)
        Dim i As Integer
        Dim iDate1, iDate0, iTime0, iTime1 As Integer
        Dim MeasR1, R1 As New SOKUTEI_R1
        Dim sHead As New System.Text.StringBuilder
        Dim s As New System.Text.StringBuilder
        ReDim MeasR1.M(rs232.iDevice - 1, 3)
        sHead = Label()  'Record mmddhhmm XM1 XM2 XM3 M4
        s.Append(sHead)
        FileGet(iFile, MeasR1, RecMax)
        ' iDate1 becomes yyMMdd, iTime0 the newest HHmm, iDate0 the MMdd part, and d the day of
        ' the month.
        iDate1 = CInt(MeasR1.iDate / 10000)
        iTime0 = MeasR1.iDate Mod 10000
        iDate0 = iDate1 Mod 10000
        Dim d As Integer = iDate0 Mod 100
        For i = RecMax To 1 Step -1
            If s.Length > txtSlip.MaxLength Then Exit For

            FileGet(iFile, MeasR1, i)
            iDate1 = CInt(MeasR1.iDate / 10000)
            iTime1 = MeasR1.iDate Mod 10000
            iDate0 = iDate1 Mod 10000

            Dim i2 As Integer = iDate0 Mod 100
            ' On the first of a month the day before is not d - 1, so a month-end MMdd is
            ' recognised instead, with 0228 and 0229 both allowed. E.g. with the newest on day 1
            ' at 08:00, a record of 0430 at 09:00 is kept and one at 07:00 ends the scan.
            If d = 1 Then
                If i2 = 1 Then
                    Collect(s, MeasR1, i)
                    s.Append(System.Environment.NewLine)
                Else
                    If (iDate0 = 1231 Or iDate0 = 1130 Or iDate0 = 1031 Or _
                       iDate0 = 930 Or iDate0 = 831 Or iDate0 = 731 Or _
                       iDate0 = 630 Or iDate0 = 531 Or iDate0 = 430 Or _
                       iDate0 = 331 Or iDate0 = 229 Or iDate0 = 228 Or _
                       iDate0 = 131) And iTime1 > iTime0 Then
                        Collect(s, MeasR1, i)
                        s.Append(System.Environment.NewLine)
                    Else
                        Exit For
                    End If

                End If
            Else
                ' E.g. with the newest on the 15th at 18:30, records of the 15th are kept and one
                ' of the 14th at 19:00 is kept. One of the 14th at 18:00 ends the scan, so the
                ' span never reaches a full day.
                If i2 = d Then
                    Collect(s, MeasR1, i)
                    s.Append(System.Environment.NewLine)
                ElseIf i2 = (d - 1) And iTime1 > iTime0 Then
                    Collect(s, MeasR1, i)
                    s.Append(System.Environment.NewLine)
                Else
                    Exit For
                End If

            End If
        Next

        Try
            ' Append False replaces Meas.txt each time, and Using disposes the writer even if
            ' Write fails.
            Using wFile As IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(Data.PathMeas & "\Meas.txt", False)
                wFile.Write(s)
                wFile.Close()
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        s.Clear()
    End Sub

    ''' <summary>
    ''' Keeps the file read-only between writes: the attribute is cleared before the writer opens it
    ''' and set again after the text is written.
    ''' </summary>
    Private Sub MakeMeas1(ByRef s As System.Text.StringBuilder, ByRef sPath As String)
        Dim ss As String
        ss = s.ToString()

        Dim fInfo As New System.IO.FileInfo(sPath)
        fInfo.IsReadOnly = False

        Try
            Dim wFile As New IO.StreamWriter(sPath, False)
            wFile.Write(ss)
            fInfo.IsReadOnly = True
            wFile.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same one-day cut as MakeMeasCSV for the space-separated text from ListR and List. The eleven
    ''' characters from offset 9 after a break are yyMMdd, a space and HHmm, and the space is
    ''' removed before parsing. The first data line is always kept, and the text must end with a
    ''' line break.
    ''' </summary>
    Private Sub MakeMeas(ByRef s As System.Text.StringBuilder, ByRef sPath As String)
        Dim ss As String = s.ToString()
        Dim iVal As Integer
        Dim iFlag As Integer
        Dim iDate0 As Integer
        Dim iDate1 As Integer
        Dim iTime1 As Integer

        Dim iTime0 As Integer = CInt(Format(Now, "HHmm"))
        iDate0 = CInt(Format(Now, "yyMMdd"))

        iFlag = ss.IndexOf(vbNewLine)
        While iFlag >= 0
            iVal = iFlag + vbNewLine.Length
            If iVal >= ss.Length() Then Exit While

            iFlag = ss.IndexOf(vbNewLine, iVal)
            If iFlag > ss.Length - 9 Then Exit While

            Dim Time1 As String = ss.Substring(iFlag + 9, 11)
            Time1 = Time1.Replace(" ", "")
            iTime1 = Integer.Parse(Time1) Mod 10000
            iDate1 = CInt(Integer.Parse(Time1) / 10000)
            If iDate1 <= (iDate0 - 2) Or iDate1 = iDate0 - 1 And iTime1 <= iTime0 Then
                ss = Microsoft.VisualBasic.Left(ss, iFlag)
                Exit While
            End If
        End While
        Try
            Dim wFile As New IO.StreamWriter(sPath, False)
            wFile.Write(ss)
            wFile.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the header whose columns match Collect, ListR and List, using the same iSDL(i, 1)
    ''' tests. E.g. one device with flags 111 gives "Record yy/mm/dd;HH:mm 01Ar 01Lq 1Sn 01Bt" and a
    ''' line break; Sn numbers take one digit where the others take two.
    ''' </summary>
    Private Function Label()
        Dim i As Integer
        Dim s As New System.Text.StringBuilder
        s.Append("Record yy/mm/dd;HH:mm")
        For i = 0 To rs232.iDevice - 1
            If rs232.iSDL(i, 1) / 10 >= 1 Then
                s.Append((i + 1).ToString(" 00") & "Ar")
            End If
        Next
        For i = 0 To rs232.iDevice - 1
            If (rs232.iSDL(i, 1) Mod 10) = 1 Then
                s.Append((i + 1).ToString(" 00") & "Lq")
            End If
        Next
        For i = 0 To rs232.iDevice - 1
            If rs232.iSDL(i, 1) / 100 >= 1 Then
                s.Append((i + 1).ToString(" 0") & "Sn")
            End If
        Next
        For i = 0 To rs232.iDevice - 1
            s.Append((i + 1).ToString(" 00") & "Bt")
        Next
        s.Append(vbNewLine)
        Return s
    End Function

    ''' <summary>
    ''' Writes Slip.htm in Data.PathLog as a table of the newest records of a SOKUTEI file. Each row
    ''' holds the record number, the date without the year, and up to iMeasurement values from
    ''' Offset. The code appends the closing caption tag after Data.Header, so the header must open
    ''' the page, table and caption itself. iFile is closed here.
    ''' </summary>
    Private Sub MakeHtm(ByVal RecMax As Integer, ByVal iFile As Integer, ByVal iMeasurement As Short)
        Dim dMeas As Double
        Dim i As Integer, j As Integer, iRecord As Integer, iFileHtm As Integer
        Dim Meas As SOKUTEI
        Dim sDate As String
        Dim sHtm As New System.Text.StringBuilder
        ReDim Meas.M(19, 3)

        sHtm.Clear()
        sHtm.Append(Trim(Data.Header))
        sHtm.Append("</caption>")
        sHtm.Append("<tr align=center bgcolor=#eeeeee><td>Record</td><td>mmddhhmm</td><td width=55>XM1</td><td width=55>XM2</td><td width=55>XM3</td><td width=55>M4</tr>" & vbNewLine)

        For iRecord = RecMax To 1 Step -1
            i = i + 1
            ' i counts rows, so with the default Data.Lines of 240 at most 240 records are read.
            If i > Data.Lines Or sHtm.Length > Integer.MaxValue Then Exit For
            FileGet(iFile, Meas, iRecord)
            sDate = EliminateYear(Meas.iDate)
            sHtm.Append("<tr align=center><td>" & Format(iRecord, "0000") & "</td><td>" & sDate & "</td>")
            For j = 0 To 3 'M1, M2, M3, M4
                If j <= iMeasurement - 1 Then
                    dMeas = Offset(Meas, j)
                    ' A set OffsetTemp(j) writes the value with one decimal, otherwise with three.
                    If Data.OffsetTemp(j) Then
                        sHtm.Append(dMeas.ToString("<td>000.0;<td>-000.0</td>"))
                    Else sHtm.Append(dMeas.ToString("<td>00.000;<td>-00.000</td>"))
                    End If
                End If
            Next j
            sHtm.Append("</tr>" & vbNewLine)

        Next iRecord
        FileClose(iFile)

        'HTML
        sHtm.Append("</table></body></html>")
        Dim Len1 As Long = sHtm.Length()
        iFileHtm = FreeFile()
        FileOpen(iFileHtm, Data.PathLog & "\Slip.htm", OpenMode.Output)
        Print(iFileHtm, sHtm.ToString) 'HTML
        FileClose(iFileHtm) 'HTML
    End Sub
    ''' <summary>
    ''' Str puts a space before a positive number, so starting at character 4 drops it and the two
    ''' year digits: " yyMMddHHmm" becomes "MMddHHmm", matching the table header.
    ''' </summary>
    Private Function EliminateYear(ByVal iDate As Integer)
        Dim sDate As String
        sDate = Str(iDate)
        sDate = Mid(sDate, 4)
        Return sDate
    End Function

    ''' <summary>
    ''' Unchecks and enables ckM(1) to ckM(4), leaving ckM(0) as it is.
    ''' </summary>
    Private Sub DisableCheck(ByVal iMeasurement As Short)
        Dim iCheck As Integer
        For iCheck = 1 To 4
            ckM(iCheck).CheckState = CheckState.Unchecked
            ckM(iCheck).Enabled = True
        Next iCheck
    End Sub

    ''' <summary>
    ''' Lists from the typed record number back towards record 1. Val gives 0 for text that is not a
    ''' number, which the first check rejects. ListR1 closes the file it is given.
    ''' </summary>
    Private Sub cmdShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShow.Click
        Dim iFile As Integer
        Dim iLen As Integer
        Dim RecordMax As Integer
        Dim MeasR1 As SOKUTEI_R1
        ReDim MeasR1.M(rs232.iDevice - 1, 3)
        RecordMax = Val(Trim(txtShow.Text))
        If RecordMax <= 0 Then
            MsgBox("Illegal number : " & CStr(RecordMax), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If RecordMax > wRecordMax Then
            MsgBox("Too big number : " & CStr(RecordMax), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        iFile = FreeFile()
        iLen = Len(MeasR1)
        FileOpen(iFile, Data.PathSlip, OpenMode.Random, , , iLen)
        FileGet(iFile, MeasR1, wRecordMax)
        ListR1(RecordMax, iFile, rs232.iDevice)
        FileClose(iFile)
    End Sub

    Private Sub mnuSetupMath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' The button colour is the run state, with LightCoral meaning running. Starting records
    ''' vStart, locks menus through RecIni1 and starts the chart timer. Stopping turns off both
    ''' timers and Form3's graph timer, then unlocks the menus. tmrList is not switched here.
    ''' </summary>
    Private Sub cmdMCU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMCU.Click
        If cmdMCU.BackColor <> Color.LightCoral Then
            cmdMCU.BackColor = Color.LightCoral
            tmrClock.Enabled = True
            vStart = Now
            lblStartTime.Text = Format(vStart, "HH:mm MMM/dd")
            RecIni1()
            tmrComp.Enabled = True
        Else
            cmdMCU.BackColor = Color.LightCyan
            tmrComp.Enabled = False
            tmrClock.Enabled = False
            Form3.tmrGraph.Enabled = False
            RecIni2()
        End If
    End Sub

    ''' <summary>
    ''' For a non-empty file, wRecordMax becomes its record count and ListR1 lists and closes it.
    ''' Either way the path is saved by WriteFilename, so an empty file becomes current and the next
    ''' append starts it at record 1.
    ''' </summary>
    Private Sub MenuFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFileOpen.Click
        'wRecordMax=end of
        Dim iFile As Integer 'File
        Dim iLen As Integer
        Dim MeasR1 As SOKUTEI_R1
        ReDim MeasR1.M(rs232.iDevice - 1, 3)
        Dlog.FileName = ""
        Dlog.Filter = "Slip Data (*.dat)|*.dat"
        Dlog.InitialDirectory = CurDir()
        Dlog.Title = "Open"
        Dlog.ShowDialog()
        If Dlog.FileName = "" Then Exit Sub
        iFile = FreeFile()
        If FileLen(Dlog.FileName) > 0 Then
            iLen = Len(MeasR1)
            FileOpen(iFile, Dlog.FileName, OpenMode.Random, _
                       OpenAccess.Default, OpenShare.Default, iLen)
            wRecordMax = LOF(iFile) / iLen 'Record
            FileGet(iFile, MeasR1, wRecordMax)
            txtShow.Text = CStr(wRecordMax)
            lblLatest.Text = "Latest: " & vbNewLine & CStr(wRecordMax)
            ListR1(wRecordMax, iFile, rs232.iDevice)
            WriteFilename(Dlog.FileName)
        Else WriteFilename(Dlog.FileName)
        End If

    End Sub

    ''' <summary>
    ''' Saves the new path in Slip.bin for the next start. PathSlip is assigned before FileName
    ''' runs, because FileName shortens its ByRef argument in place.
    ''' </summary>
    Private Sub WriteFilename(ByRef sPathname As String)
        Dim hFILE As Integer = FreeFile()
        Dim recLen As Integer = Len(Data)
        FileOpen(hFILE, "Slip.bin", OpenMode.Random, , , recLen)
        Data.PathSlip = sPathname
        FilePut(hFILE, Data, 1)
        FileClose(hFILE)
        FileName(sPathname)
    End Sub

    ''' <summary>
    ''' Strips everything up to each backslash in turn, e.g. "dir\sub\a.dat" becomes "sub\a.dat" and
    ''' then "a.dat", for the title. The caller's variable is shortened too unless it is passed in
    ''' extra parentheses.
    ''' </summary>
    Private Sub FileName(ByRef sFileS As String)
        Dim iStart As Integer
        While True
            iStart = InStr(1, sFileS, "\")
            If iStart = 0 Then Exit While
            sFileS = Mid(sFileS, iStart + 1)
        End While
        Text = "Slip21-1017 " & sFileS
    End Sub

    ''' <summary>
    ''' Creates an empty file under a new name without making it current; the user opens it through
    ''' File-Open. File.Create returns an open stream, closed at once so later FileOpen calls can
    ''' use the file.
    ''' </summary>
    Private Sub MenuFileNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFileNew.Click
        Dim sFileNew As String, sFileR As String
        Dim Caption As String
        Dim style As Microsoft.VisualBasic.MsgBoxStyle
        style = MsgBoxStyle.Exclamation
        Caption = "New"
        sFileNew = InputBox("Input a filename to creat a new file", Caption, "SlipNew.dat", 200, 100)
        If sFileNew = "" Then Exit Sub
        sFileR = Dir(sFileNew)
        If sFileR = "" Then
            System.IO.File.Create(sFileNew).Close()
            txtSlip.Text = ""
            MsgBox("Open " & sFileNew, MsgBoxStyle.OkOnly)
            Text = "Slip21-1017"
        Else
            MsgBox(sFileNew & " exists already", style)
        End If
    End Sub
    Sub New()
        InitializeComponent()
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        Form6.Text = "About"
        Form6.lblFile.Text = "File name: " & My.Application.Info.AssemblyName
        Form6.lblDescription.Text = "Comment: " & vbNewLine _
                            & My.Application.Info.Description
        Form6.lblVer.Text = "Ver. " & My.Application.Info.Version.ToString
        Form6.lblCopyright.Text = My.Application.Info.Copyright.ToString
        Form6.Show() 'About
    End Sub

    ''' <summary>
    ''' Removes one record: a copy is kept as dummy.bak, and records after iRec each move down one
    ''' place in dummy.ddd. E.g. with 5 records and iRec 2, new records 2 to 4 come from old 3 to 5.
    ''' The original is then deleted and dummy.ddd renamed to its path. Input of 0, a negative
    ''' number or text does nothing.
    ''' </summary>
    Private Sub MenuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDelete.Click
        Dim strNum As String
        Dim iRec As Integer
        Dim iRecMax As Integer
        Dim iLen As Integer
        Dim MeasR1 As New SOKUTEI_R1
        Dim sR1 As IO.FileInfo
        Dim iRecord As Integer
        ReDim MeasR1.M(rs232.iDevice - 1, 3)
        sR1 = New IO.FileInfo(Data.PathSlip)
        ' The extra parentheses pass a copy, so Data.PathSlip keeps its full path.
        FileName((Data.PathSlip))
        iLen = Len(MeasR1)
        ' The count comes from the file size, so it is right only when iDevice matches the layout
        ' the file was written with.
        iRecMax = CInt(sR1.Length / iLen)

        strNum = InputBox("Input a Rec No to delete" & vbNewLine _
                                    & CurDir(), Data.PathSlip, CStr(iRecMax), 50, 450)
        iRec = Val(strNum)
        If iRec > iRecMax Then
            MsgBox("Too large Rec No " & CStr(iRec), MsgBoxStyle.OkOnly)
        ElseIf iRec > 0 Then
            System.IO.File.Copy(Data.PathSlip, "dummy.bak", True)  'dummy.bak
            FileOpen(1, Data.PathSlip, OpenMode.Random, , , iLen)
            FileOpen(2, "dummy.ddd", OpenMode.Random, , , iLen) 'dummy.ddd
            For iRecord = 1 To iRecMax - 1
                If iRecord < iRec Then
                    FileGet(1, MeasR1, iRecord)
                    FilePut(2, MeasR1, iRecord)   'dummy.ddd
                Else
                    FileGet(1, MeasR1, iRecord + 1)
                    FilePut(2, MeasR1, iRecord)   'dummy.ddd
                End If
            Next
            FileClose(1)
            FileClose(2)   'dummy.ddd
            Kill(Data.PathSlip)
            Rename("dummy.ddd", Data.PathSlip)
            ' The file is reopened as number 1 because ListR1 reads and then closes it.
            wRecordMax = wRecordMax - 1
            lblLatest.Text = "Latest: " & vbNewLine & CStr(wRecordMax)
            FileOpen(1, Data.PathSlip, OpenMode.Random, , , iLen)
            ListR1(wRecordMax, 1, rs232.iDevice)
        End If

    End Sub

    ''' <summary>
    ''' Places the chart below the main window and narrows it to the screen width minus 50 on
    ''' screens under 1280 pixels.
    ''' </summary>
    Private Sub MenuChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuChart.Click
        Dim iWidth As Integer
        Form3.StartPosition = FormStartPosition.Manual
        Form3.DesktopLocation = New System.Drawing.Point(0, 470)

        Form3.Text = "Chart"
        Form3.AutoScrollPosition = New Point(0, 0)
        iWidth = Screen.PrimaryScreen.Bounds.Width
        If iWidth < 1280 Then Form3.Size = New Drawing.Size(iWidth - 50, 240)

        Form3.Show()
    End Sub

    Private Sub MenuGet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Locks file, setup, delete and drawing controls while running. An empty selection only warns;
    ''' cmdMCU_Click still starts tmrComp afterwards.
    ''' </summary>
    Private Sub RecIni1()
        fraShow.Enabled = False
        Form3.cmdDraw.Enabled = False
        mnuFile.Enabled = False
        MenuSetup.Enabled = False
        MenuDelete.Enabled = False

        Dim iChecked, iCheck As Integer
        For iCheck = 0 To 4
            If ckM(iCheck).Checked Then
                iChecked = iChecked + 1
            End If
        Next iCheck
        If iChecked = 0 Then MsgBox("Check one Measurement at least", MsgBoxStyle.Exclamation) : Exit Sub

    End Sub

    Private Sub RecIni2()
        fraShow.Enabled = True 'Record Show
        Form3.cmdDraw.Enabled = True

        mnuFile.Enabled = True
        MenuSetup.Enabled = True
        MenuDelete.Enabled = True

    End Sub


    ''' <summary>
    ''' Shows Form2 with rs232.sComZ on its button and disables MenuXBee so it cannot be opened
    ''' twice.
    ''' </summary>
    Private Sub XBeeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Form2.cmdCOM.Text = "XBee" & Environment.NewLine & rs232.sComZ
        Form2.StartPosition = FormStartPosition.Manual
        Form2.DesktopLocation = New System.Drawing.Point(0, 500)
        Form2.Text = "XBee"
        Form2.Show()
        MenuXBee.Enabled = False
    End Sub

    ''' <summary>
    ''' Lets the serial event, which runs off the UI thread, hand text to AddText through Invoke.
    ''' </summary>
    Delegate Sub dlgAddText(ByVal str As String)
    ''' <summary>
    ''' Reads all waiting bytes and turns each into two uppercase hex digits and a space, e.g. byte
    ''' 10 becomes "0A ", so one byte is three characters. Invoke waits for AddText to run on the UI
    ''' thread, which keeps the bytes in order. With nothing waiting, the array is empty and nothing
    ''' is passed.
    ''' </summary>
    Private Sub msSerialZ_DataReceived(sender As Object, e As System.IO.Ports.SerialDataReceivedEventArgs) Handles msSerialZ.DataReceived

        Dim iLength As Integer
        iLength = msSerialZ.BytesToRead
        Dim byteData(iLength - 1) As Byte
        msSerialZ.Read(byteData, 0, iLength)

        Dim StringHex As String
        For i As Integer = 0 To byteData.Length - 1
            StringHex = Convert.ToString(byteData(i), 16).ToUpper()
            StringHex = StringHex.PadLeft(2, "0"c) & " "
            Me.Invoke(New dlgAddText(AddressOf AddText), StringHex)
        Next
    End Sub

    ''' <summary>
    ''' Hex text gathered across events; it is cleared only when a full set of iPacket frames is
    ''' seen.
    ''' </summary>
    Private textBuff As New System.Text.StringBuilder

    ''' <summary>
    ''' Frames are found by length alone: a 28-byte frame is 84 characters, so the character at
    ''' index 83, 167 and so on is a frame's trailing space and becomes a line break. Since this
    ''' runs once per byte, the count reaches iPacket exactly when the last frame completes, e.g. at
    ''' 168 characters for iPacket 2. A frame of another length shifts every later boundary.
    ''' </summary>
    Private Sub AddText(ByVal strGetText As String)
        Dim iRecord As Integer = 0
        Dim i As Integer
        textBuff.Append(strGetText)
        Dim s As New System.Text.StringBuilder
        For i = 0 To textBuff.Length - 1
            s.Append(textBuff.Chars(i))

            If i >= 83 And i Mod 84 = 83 Then
                s.Remove(s.Length - 1, 1)
                s.Append(System.Environment.NewLine)
                iRecord = iRecord + 1 '1レコードの終了
            End If
        Next i
        If iRecord = rs232.iPacket Then
            Form2.txtZig.Text = s.ToString()
            Form2.txtZig.SelectionStart = Form2.txtZig.Text.Length
            Form2.txtZig.Focus()
            Form2.txtZig.ScrollToCaret()
            textBuff.Clear()
            MeasZ(rs232.iPacket, rs232.iDevice, rs232.iSamplingSYNC)
        End If
    End Sub

    ''' <summary>
    ''' Parses the frames in Form2.txtZig. For each frame it reads the sender's address after the
    ''' address marker and four 16-bit samples after the sample marker, summing them per channel.
    ''' ADf turns each sum into volts and channel 3 is scaled by iBAT / 1000. The XBeeMR row whose
    ''' iSDL address equals the sender then gets the values times 852.49994, followed by an alarm
    ''' check. A summary line is logged whether or not a device matched.
    ''' </summary>
    Private Sub MeasZ(ByVal iPacket As Integer, ByVal iDevice As Integer, ByVal iSampling As Integer)
        Dim iSU0 As Integer
        Dim iSU1 As Integer
        Dim iSU2 As Integer
        Dim iSU3 As Integer
        ReDim BeeR.M(rs232.iDevice - 1, 3)
        Dim iI As Integer
        Dim bee_sum0, bee_sum1, bee_sum2, bee_sum3 As Single
        Dim iLen, iC, iSL, iPos, iNum, iPacketC, iSnMin, iSnMax, iSN0, iSN1, iSN2, iSN3 As Integer
        Dim PDateTime As System.DateTime

        Dim sBuffer As String, sSourceAddress As String, Received As String

        sBuffer = Form2.txtZig.Text
        iLen = Len(sBuffer)
        sSourceAddress = ""
        iC = 1
        For iI = 1 To iLen
            ' InStr is 1-based and ignores case here. The marker is nine characters, and the next
            ' twelve are four bytes as "XX XX XX XX ", which give eight hex digits once the spaces
            ' are removed.
            iPos = InStr(iC, sBuffer, "13 A2 00 ", CompareMethod.Text)
            If iPos > 0 Then
                sSourceAddress = Mid(sBuffer, iPos + 9, 12)
                sSourceAddress = Replace(sSourceAddress, " ", "")
                iSL = Convert.ToInt32(sSourceAddress, 16)
            End If
            iNum = InStr(iC, sBuffer, "41 01 00 00", CompareMethod.Text)

            ' With no sample marker left the loop ends, even before iPacket frames.
            If iNum <= 0 Then Exit For

            ' Samples sit 15, 21, 27 and 33 characters after the start of the sample marker.
            iSU0 = AD(sBuffer, iNum, 15)
            If iPacketC = 0 Then iSnMin = iSU0
            If iSU0 < iSnMin Then iSnMin = iSU0 '最小値
            If iSU0 > iSnMax Then iSnMax = iSU0 '最大値
            iSN0 = iSN0 + iSU0
            iSU1 = AD(sBuffer, iNum, 21)
            iSN1 = iSN1 + iSU1
            iSU2 = AD(sBuffer, iNum, 27)
            iSN2 = iSN2 + iSU2
            iSU3 = AD(sBuffer, iNum, 33)
            iSN3 = iSN3 + iSU3

            iC = iNum + 1
            iPacketC = iPacketC + 1
            If iPacketC = iPacket Then Exit For
        Next iI
        ' E.g. channel sums of 600 and 602 over two frames give 601 x KEISU, about 0.705 V.
        bee_sum0 = ADf(iSN0, iPacket)
        bee_sum1 = ADf(iSN1, iPacket)
        bee_sum2 = ADf(iSN2, iPacket)
        bee_sum3 = ADf(iSN3, iPacket)
        ' With iBAT 3060, a channel-3 mean of 0.705 V becomes about 2.157.
        bee_sum3 = bee_sum3 * rs232.iBAT / 1000

        For iI = 0 To iDevice - 1
            ' iSL and iSDL(i, 0) both come from Convert.ToInt32 of eight hex digits, so they match
            ' even when the top bit makes them negative. The values are rounded into XBeeMR, e.g.
            ' 0.705 V gives 601, and the first matching device is used.
            If iSL = rs232.iSDL(iI, 0) Then
                XBeeMR(iI, 0) = bee_sum0 * 852.49994F
                XBeeMR(iI, 1) = bee_sum1 * 852.49994F
                XBeeMR(iI, 2) = bee_sum2 * 852.49994F
                XBeeMR(iI, 3) = bee_sum3 * 852.49994F
                Form2.lblReceived.Text = "Received Binary E" & (iI + 1).ToString("D")
                Alarm1(XBeeMR, iI)
                Exit For
            End If
        Next iI
        PDateTime = Now
        Received = Format(PDateTime, "HH:mm ss")
        Form2.txtZigR.AppendText(Received)
        Form2.txtZigR.AppendText(" SL:" & sSourceAddress)
        Form2.txtZigR.AppendText(" AD0:" & Format(bee_sum0, "0.000") & "V,")
        Form2.txtZigR.AppendText(" AD1:" & Format(bee_sum1, "0.000") & "V,")
        Form2.txtZigR.AppendText(" AD2:" & Format(bee_sum2, "0.000") & "V,")
        Form2.txtZigR.AppendText(" AD3:" & Format(bee_sum3, "0.000") & "V" & System.Environment.NewLine)
    End Sub

    ''' <summary>
    ''' Converts device iC's stored channels 1 and 2 to volts and through VoltToTemp with that
    ''' device's two offsets. It then checks, in order, the Ar upper, Ar lower, Lq upper and Lq
    ''' lower limits. At most one alarm is raised per call, and none while flagAlarm is set, since
    ''' MailLimit sets it and nothing here clears it. E.g. Ar 31.2 against an upper limit of 30
    ''' sends "Alarm UL Device:1 Ar 31.2 &gt; 30".
    ''' </summary>
    Private Sub Alarm1(ByVal XBeeMR As Integer(,), ByVal iC As Integer)
        Dim fADC1 As Single = KEISU * XBeeMR(iC, 1)
        Dim fADC2 As Single = KEISU * XBeeMR(iC, 2)
        fADC1 = VoltToTemp(fADC1, rs232.ADC_Offset(iC, 0))
        fADC2 = VoltToTemp(fADC2, rs232.ADC_Offset(iC, 1))
        If flagAlarm = False Then
            Dim sSub As String
            If fADC1 > rs232.fAr(iC, 0) Then
                sSub = String.Format("Alarm UL Device:{0} Ar {1} > {2}",
                                     (iC + 1), fADC1, rs232.fAr(iC, 0))
                MailLimit(sSub)
            ElseIf fADC1 < rs232.fAr(iC, 1) Then
                sSub = String.Format("Alarm LL Device:{0} Ar {1} < {2}",
                                     (iC + 1), fADC1, rs232.fAr(iC, 1))
                MailLimit(sSub)
            ElseIf fADC2 > rs232.fLq(iC, 0) Then
                sSub = String.Format("Alarm UL Device:{0} Lq {1} > {2}",
                                     (iC + 1), fADC2, rs232.fLq(iC, 0))
                MailLimit(sSub)
            ElseIf fADC2 < rs232.fLq(iC, 1) Then
                sSub = String.Format("Alarm LL Device:{0} Lq {1} < {2}",
                                     (iC + 1), fADC2, rs232.fLq(iC, 1))
                MailLimit(sSub)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Device 1's Ar limits only, with the current time in the message.
    ''' </summary>
    Private Sub Alarm(ByVal fADC1 As Single, ByVal fADC2 As Single)

        If flagAlarm = False Then
            Dim sSub As String
            If fADC1 > rs232.fAr(0, 0) Then
                sSub = String.Format("Alarm Upper Limit {0} {1} > {2}",
                                     Now, fADC1, rs232.fAr(0, 0))
                MailLimit(sSub)
            ElseIf fADC1 < rs232.fAr(0, 1) Then
                sSub = String.Format("Alarm Lower Limit {0} {1} < {2}",
                                     Now, fADC1, rs232.fAr(0, 1))
                MailLimit(sSub)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Every alarm passes through here. flagAlarm is set before Mail runs, so later checks are
    ''' skipped even if sending fails.
    ''' </summary>
    Private Sub MailLimit(ByVal sSub As String)
        Form2.txtZigR.AppendText(sSub & System.Environment.NewLine)
        tlbAlarm.ForeColor = Color.Red
        flagAlarm = True
        Mail(sSub)
    End Sub

    ''' <summary>
    ''' The six characters at iPos + Offset are two hex bytes with spaces, e.g. "02 58 " becomes
    ''' "0258" and then 600. Text that is not hex raises an exception.
    ''' </summary>
    Private Function AD(ByRef sStream As String, ByVal iPos As Integer, ByVal Offset As Integer)
        Dim iSN As Integer
        Dim ValD As String
        ValD = Mid(sStream, iPos + Offset, 6)
        ValD = Replace(ValD, " ", "")
        iSN = Convert.ToInt32(ValD, 16)
        Return iSN
    End Function

    ''' <summary>
    ''' The / operator keeps the fraction, e.g. 1201 over 2 gives 600.5 x KEISU, about 0.704 V.
    ''' </summary>
    Public Function ADf(ByVal iSum As Integer, ByVal iPacket As Integer)
        Dim Volt As Single
        Volt = iSum / iPacket * KEISU
        Return Volt
    End Function

    Private Sub MenuXBeeSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Appends the current readings as the next record. MeasR1 is BeeR passed ByRef, whose M array
    ''' MeasZ sized to iDevice rows; it is filled from XBeeMR, so iDevice can be at most 4. The new
    ''' record number is the record count plus one, or 1 for an empty file. ListR1 then lists and
    ''' closes the file.
    ''' </summary>
    Private Sub SlipBR1(ByRef MeasR1 As SOKUTEI_R1, ByVal iDevice As Integer)
        Dim iC, iC1, [iF], iLen, iLOF, iRec As Integer
        For iC = 0 To iDevice - 1
            For iC1 = 0 To 3
                MeasR1.M(iC, iC1) = XBeeMR(iC, iC1)
            Next iC1
        Next
        [iF] = FreeFile() 'File
        Dim strFile As String = Data.PathSlip
        iLen = Len(MeasR1)
        ' An open failure is reported and nothing is written.
        Try
            FileOpen([iF], strFile, OpenMode.Random, , OpenShare.Shared, iLen)
        Catch ex As Exception
            MsgBox(ex.Message & " SlipBR1")
            Exit Sub
        End Try

        If FileLen(strFile) = 0 Then
            iRec = 1
            FilePut([iF], MeasR1, iRec)
        Else
            iLOF = CInt(LOF([iF]) / iLen)
            iRec = iLOF + 1
            FilePut([iF], MeasR1, iRec)
        End If

        ListR1(iRec, [iF], iDevice)
        lblLatest.Text = "Latest: " & vbNewLine & CStr(iRec)
        txtShow.Text = CStr(iRec)
        wRecordMax = iRec

    End Sub

    ''' <summary>
    ''' SOKUTEI_R form of SlipBR1, listing through ListR, which closes the file. For an empty file
    ''' the first record is written as passed, without copying XBeeMR.
    ''' </summary>
    Private Sub SlipBR(ByRef MeasR As SOKUTEI_R, ByVal iDevice As Integer)
        Dim [iF], iC, iC1, iLOF As Integer
        Dim iRec As Integer
        Dim MeasR1 As SOKUTEI_R
        ReDim MeasR1.M(3, 3)

        [iF] = FreeFile()
        Dim strFile As String = Data.PathSlip

        Dim iLen As Integer = Len(MeasR)
        If FileLen(strFile) = 0 Then
            FileOpen([iF], strFile, OpenMode.Random, , OpenShare.Shared, iLen)
            iRec = 1
            FilePut([iF], MeasR, iRec)
        Else
            For iC = 0 To iDevice - 1
                For iC1 = 0 To 3
                    MeasR.M(iC, iC1) = XBeeMR(iC, iC1)
                Next iC1
            Next iC
            Try
                FileOpen([iF], strFile, OpenMode.Random, , OpenShare.Shared, iLen)
            Catch ex As Exception
                MsgBox(ex.Message & " SlipBR")
            End Try

            iLOF = CInt(LOF([iF]) / iLen)
            FileGet([iF], MeasR1, iLOF)
            iRec = iLOF + 1
            FilePut([iF], MeasR, iRec)
        End If

        ListR(iRec, [iF], CShort(iDevice))

        lblLatest.Text = "Latest: " & vbNewLine & CStr(iRec)
        txtShow.Text = CStr(iRec)
        wRecordMax = iRec
    End Sub
    ''' <summary>
    ''' SOKUTEI form, taking values from XBeeM and listing through List.
    ''' </summary>
    Private Sub SlipB(ByRef Meas As SOKUTEI, ByVal iDevice As Integer)
        Dim [iF], iC, iC1, iLOF As Integer
        Dim iRec As Integer
        Dim Meas1 As SOKUTEI
        ReDim Meas1.M(19, 3)

        [iF] = FreeFile()
        Dim strFile As String = Data.PathSlip

        Dim iLen As Integer = Len(Meas)
        If FileLen(strFile) = 0 Then
            FileOpen([iF], strFile, OpenMode.Random, , OpenShare.Shared, iLen)
            iRec = 1
            FilePut([iF], Meas, iRec)
        Else 'File
            For iC = 0 To iDevice - 1
                For iC1 = 0 To 3
                    Meas.M(iC, iC1) = XBeeM(iC, iC1)
                Next iC1
            Next iC
            Try
                FileOpen([iF], strFile, OpenMode.Random, , OpenShare.Shared, iLen)
            Catch ex As Exception
                MsgBox(ex.Message & " SlipB")
            End Try

            iLOF = CInt(LOF([iF]) / iLen)
            FileGet([iF], Meas1, iLOF)
            iRec = iLOF + 1
            FilePut([iF], Meas, iRec)
        End If

        List(iRec, [iF], CShort(iDevice))


        lblLatest.Text = "Latest: " & vbNewLine & CStr(iRec)
        txtShow.Text = CStr(iRec)
        wRecordMax = iRec
        FileClose([iF])
    End Sub

    ''' <summary>
    ''' Fills Form5 with Data's mail settings and one row of limits per device, in the order of fAr
    ''' and fLq. Reset is enabled only while an alarm is latched.
    ''' </summary>
    Private Sub MenuAlarm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAlarm.Click
        Form5.txtTo.Text = Trim(Data.sTo)
        Form5.txtSMTP.Text = Trim(Data.sSMTP)
        Form5.mtxPSW.Text = Trim(Data.sPSW)
        Form5.mtxPort.Text = Trim(CStr(Data.iPort))
        Form5.ckSSL.Checked = Data.SSL
        Form5.txtLimit.Text = Data.Header
        Dim sFileLimit As String = "Slip21-Limiter.txt"
        Dim data1 As New DataTable
        data1.Columns.Add(New DataColumn("No", GetType(Integer)))
        data1.Columns.Add(New DataColumn("ArUL", GetType(Single)))
        ' ArUL is a Single column while the other limit columns are Integer, so only the Ar upper
        ' limit keeps a fraction in the grid.
        data1.Columns.Add(New DataColumn("ArLL", GetType(Integer)))
        data1.Columns.Add(New DataColumn("LqUL", GetType(Integer)))
        data1.Columns.Add(New DataColumn("LqLL", GetType(Integer)))
        For iC As Integer = 0 To rs232.iDevice - 1
            data1.Rows.Add(iC + 1, rs232.fAr(iC, 0), rs232.fAr(iC, 1), rs232.fLq(iC, 0), rs232.fLq(iC, 1))
        Next iC
        Form5.DataGridView1.DataSource = data1
        Form5.DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        Form5.DataGridView1.AllowUserToAddRows = False
        Dim col As DataGridViewColumn
        ' Sorting is off so row i stays device i + 1.
        For Each col In Form5.DataGridView1.Columns
            col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        Form5.Text = "Alarm"
        If flagAlarm Then
            Form5.cmdReset.Enabled = True
        Else
            Form5.cmdReset.Enabled = False
        End If

        Form5.Show()
    End Sub

    Private Sub MenuFileClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFileClose.Click
        If Form4.msSerial.IsOpen Then Form4.msSerial.Close() 'MCU
        If msSerialZ.IsOpen Then msSerialZ.Close() 'Xbee
        Close()
    End Sub

    ''' <summary>
    ''' Converts a SOKUTEI_R file into a new SOKUTEI_R1 file whose M array has rs232.iDevice rows,
    ''' the layout SlipBR1 and ListR1 use. The source is listed, then copied record by record,
    ''' keeping iDate and the first iDevice rows. The source's M has four rows, so iDevice must be
    ''' at most 4. The new file must not exist yet.
    ''' </summary>
    Private Sub TransformToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TransformToolStripMenuItem.Click
        Dim sNew As String
        Dim iLen As Integer
        Dim iCF As Integer

        Dim MeasR As SOKUTEI_R
        Dim MeasR1 As SOKUTEI_R1
        ReDim MeasR.M(3, 3)
        Dim [iF], iC, iC1, iRec As Integer

        Select Case MsgBox("M(2,3)? or Date? rs232.iDevice=" & Str(rs232.iDevice) & vbCrLf _
                          & "For another number click 'Cancel', and select XBeeSetup menu" _
                          , MsgBoxStyle.OkCancel + MsgBoxStyle.Information)
            Case MsgBoxResult.Cancel
                Exit Sub
            Case Else
                Dlog.FileName = ""
                Dlog.Filter = "Slip Data (*.dat)|*.dat"
                Dlog.InitialDirectory = CurDir()
                Dlog.Title = "Open"
                Dlog.ShowDialog()
                If Dlog.FileName = "" Then Exit Sub
                [iF] = FreeFile()
                If FileLen(Dlog.FileName) > 0 Then
                    iLen = Len(MeasR)
                    FileOpen([iF], Dlog.FileName, OpenMode.Random, OpenAccess.Read, OpenShare.Default, iLen)
                    wRecordMax = LOF([iF]) / iLen
                    FileGet([iF], MeasR, wRecordMax)
                    txtShow.Text = CStr(wRecordMax)
                    lblLatest.Text = "Latest: " & vbNewLine & CStr(wRecordMax)
                    ' ListR closes the file, which is why the source is opened again below.
                    ListR(wRecordMax, [iF], rs232.iDevice)
                Else : txtSlip.Text = ""
                End If
                ' The extra parentheses pass a copy, so Dlog.FileName keeps its full path.
                FileName((Dlog.FileName))

                sNew = InputBox("Input new filename to create", "", Dlog.FileName)
                If System.IO.File.Exists(sNew) Then
                    MsgBox("The file " & sNew & " exists", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                Try
                    ' Writing a few bytes checks that the new path can be created; record 1 below
                    ' is written at the same offset.
                    Dim sWriter As New System.IO.StreamWriter(sNew, False, System.Text.Encoding.Default)
                    sWriter.Write("test")
                    sWriter.Flush()
                    sWriter.Close()
                Catch ex As Exception
                    MsgBox(ex.Message & "Transform", MsgBoxStyle.Exclamation)
                    Exit Sub
                End Try

                [iF] = FreeFile()
                FileOpen([iF], Dlog.FileName, OpenMode.Random, OpenAccess.Read, OpenShare.Shared, iLen)
                FileGet([iF], MeasR, wRecordMax)
                iCF = FreeFile()
                ' M is dimensioned before Len, so the record length matches what ListR1 and
                ' SlipBR1 use for the same iDevice.
                ReDim MeasR1.M(rs232.iDevice - 1, 3)
                iLen = Len(MeasR1)
                FileOpen(iCF, sNew, OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, iLen)
                For iRec = 1 To wRecordMax
                    FileGet([iF], MeasR, iRec)
                    MeasR1.iDate = MeasR.iDate
                    For iC = 0 To rs232.iDevice - 1
                        For iC1 = 0 To 3
                            MeasR1.M(iC, iC1) = MeasR.M(iC, iC1)
                        Next
                    Next
                    FilePut(iCF, MeasR1, iRec)
                Next iRec
                FileClose([iF])
                ' ListR1 lists the new file and closes iCF.
                ListR1(wRecordMax, iCF, rs232.iDevice)
                txtShow.Text = CStr(wRecordMax)
                lblLatest.Text = "Latest: " & vbNewLine & CStr(wRecordMax)
                slblIdate.Text = "Old date: " & Str(MeasR.iDate)
                Text = Text & " " & sNew
        End Select

    End Sub

    Private Sub MenuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHelp.Click
        Form9.Text = "Help"
        Form9.Show()
    End Sub

    ''' <summary>
    ''' Shows each device's ADC offsets in Form8, with column 0 of ADC_Offset as Ar and column 1 as
    ''' Lq, the pairing Collect and Alarm1 pass to VoltToTemp. No is read-only and rows cannot be
    ''' added, so the grid stays one row per device.
    ''' </summary>
    Private Sub MenuCorrect_Click(sender As Object, e As System.EventArgs) Handles MenuCorrect.Click
        Dim i As Integer = 0
        Dim data1 As New DataTable

        data1.Columns.Add(New DataColumn("No", GetType(Integer)))
        data1.Columns.Add(New DataColumn("Ar", GetType(Integer)))
        data1.Columns.Add(New DataColumn("Lq", GetType(Integer)))


        For i = 0 To rs232.iDevice - 1
            data1.Rows.Add()
            ' Rows.Count - 1 equals i because one row is added per pass.
            i = data1.Rows.Count() - 1
            data1.Rows.Item(i).Item(0) = i + 1
            data1.Rows.Item(i).Item(1) = rs232.ADC_Offset(i, 0)
            data1.Rows.Item(i).Item(2) = rs232.ADC_Offset(i, 1)
        Next i

        Form8.DataGridView1.DataSource = data1

        Form8.DataGridView1.Columns(0).ReadOnly = True
        Dim col As DataGridViewColumn

        For Each col In Form8.DataGridView1.Columns
            col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        Form8.DataGridView1.AllowUserToAddRows = False

        Form8.DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        Form8.Text = "Correct"
        Form8.Show()
    End Sub

    Private Sub MenuXBee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuXBee.Click
        Form2.cmdCOM.Text = "XBee" & Environment.NewLine & rs232.sComZ
        Form2.StartPosition = FormStartPosition.Manual
        Form2.DesktopLocation = New System.Drawing.Point(0, 500)
        Form2.Text = "XBee"
        Form2.Show()
        MenuXBee.Enabled = False
    End Sub

    ''' <summary>
    ''' Loads Form4 from rs232 for the MCU link, shows it at (730, 0) and disables MenuXBee.
    ''' </summary>
    Private Sub MenuMCU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuMCU.Click
        Dim iSpeed As Integer
        Dim sCOM As String
        Dim strPorts As String()
        Dim iC As Integer
        For iC = 0 To 3
            ' Items(iC) replaces an existing entry, so both lists must already hold four items.
            Form4.lstGain.Items(iC) = rs232.Gain(iC) 'K
            Form4.lstADC.Items(iC) = rs232.ADC_Offset(iC, 0)
        Next iC
        Form4.lstADC.SelectedIndex = 0
        Form4.lstGain.SelectedIndex = 0 'K
        Form4.txtK.Text = rs232.Gain(0)
        Form4.txtADC.Text = rs232.ADC_Offset(0, 0)
        Form4.txtIdle.Text = CStr(rs232.iIdleTime)
        ' Only the first character of sSpeed counts: "4" gives 4800, "9" gives 9600 and "1" gives
        ' 19200; anything else leaves the baud rate unchanged.
        iSpeed = Val(Microsoft.VisualBasic.Left(rs232.sSpeed, 1))
        Select Case iSpeed
            Case 4
                Form4.opt4800.Checked = True
                Form4.msSerial.BaudRate = 4800
            Case 9
                Form4.opt9600.Checked = True
                Form4.msSerial.BaudRate = 9600
            Case 1
                Form4.opt19200.Checked = True
                Form4.msSerial.BaudRate = 19200
        End Select
        Select Case rs232.sDelimiter
            Case "CRLF"
                Form4.optCRLF.Checked = True
            Case "CR"
                Form4.optCR.Checked = True
            Case "LF"
                Form4.optLF.Checked = True
        End Select

        ' Get a list of serial port names.
        strPorts = System.IO.Ports.SerialPort.GetPortNames()
        Form4.lstCOM.Items.Clear()
        For Each sCOM In strPorts
            Form4.lstCOM.Items.Add(sCOM)
        Next
        Form4.lstCOM.SelectedItem = rs232.sCom
        Form4.cmdOpen.Text = Form4.lstCOM.SelectedItem

        Form4.lstFlow.Items.Clear()
        Form4.lstFlow.Items.Add("Hardware")
        Form4.lstFlow.Items.Add("None")

        Form4.lstFlow.SelectedItem = rs232.sFlow
        ' Hardware flow means RTS handshaking and enables the voltage and query lists. Without it,
        ' the gain and lstH8 controls are enabled instead.
        If rs232.sFlow = "Hardware" Then
            Form4.lstFlow.SelectedItem = "Hardware"
            Form4.msSerial.Handshake = IO.Ports.Handshake.RequestToSend
            Form4.grpGain.Enabled = False
            Form4.lstH8.Enabled = False
            Form4.fraVolt.Enabled = True
            Form4.lstCQ.Enabled = True

        Else
            Form4.lstFlow.SelectedItem = "None"
            Form4.msSerial.Handshake = IO.Ports.Handshake.None
            Form4.grpGain.Enabled = True
            Form4.lstH8.Enabled = True
            Form4.fraVolt.Enabled = False
            Form4.lstCQ.Enabled = False
        End If

        Form4.ckFlat.Checked = rs232.Flat
        If rs232.Flat Then Form4.txtSampling.Enabled = False
        Form4.txtSampling.Text = CStr(rs232.iSampling)
        Form4.lstSampling.Items.Clear()
        Form4.lstSampling.Items.Add(1)
        Form4.lstSampling.Items.Add(2)
        Form4.lstSampling.Items.Add(3)
        Form4.lstSampling.Items.Add(4)
        Form4.lstSampling.Items.Add(5)
        Form4.lstSampling.Items.Add(6)
        Form4.lstSampling.Items.Add(10)
        Form4.lstSampling.Items.Add(15)
        Form4.lstSampling.Items.Add(20)
        Form4.lstSampling.Items.Add(30)
        Form4.lstSampling.Items.Add(60)
        Form4.lstSampling.SelectedItem = rs232.iSamplingSYNC
        Form4.lstMeas.Items.Clear()
        Form4.lstMeas.Items.Add(1)
        Form4.lstMeas.Items.Add(2)
        Form4.lstMeas.Items.Add(3)
        Form4.lstMeas.Items.Add(4)
        Form4.lstMeas.SelectedItem = rs232.iMeasurement

        'lstCQ
        Form4.lstCQ.Items.Clear()
        Form4.lstCQ.Items.Add("BUSY?")
        Form4.lstCQ.Items.Add("CLEARM")
        Form4.lstCQ.Items.Add("CH1?")
        Form4.lstCQ.Items.Add("CH2?")
        Form4.lstCQ.Items.Add("2.5ns")
        Form4.lstCQ.Items.Add("5ns")
        Form4.lstCQ.Items.Add("10ns")
        Form4.lstCQ.Items.Add("25ns")
        Form4.lstCQ.Items.Add("50ns")
        Form4.lstCQ.Items.Add("100ns")
        Form4.lstCQ.Items.Add("250ns")
        Form4.lstCQ.Items.Add("500ns")
        Form4.lstCQ.Items.Add("1us")
        Form4.lstCQ.Items.Add("2.5us")
        Form4.lstCQ.Items.Add("5us")
        Form4.lstCQ.Items.Add("10us")
        Form4.lstCQ.Items.Add("25us")
        Form4.lstCQ.Items.Add("50us")
        Form4.lstCQ.Items.Add("100us")
        Form4.lstCQ.Items.Add("250us")
        Form4.lstCQ.Items.Add("500us")
        Form4.lstCQ.Items.Add("1ms")
        Form4.lstCQ.Items.Add("2.5ms")
        Form4.lstCQ.Items.Add("5ms")
        Form4.lstCQ.Items.Add("10ms")
        Form4.lstCQ.Items.Add("25ms")
        Form4.lstCQ.Items.Add("50ms")
        Form4.lstCQ.Items.Add("100ms")
        Form4.lstCQ.Items.Add("250ms")
        Form4.lstCQ.Items.Add("500ms")
        Form4.lstCQ.Items.Add("1s")
        Form4.lstCQ.Items.Add("2.5s")
        Form4.lstCQ.Items.Add("5s")
        'lstVolt
        Form4.lstVolt.Items.Clear()
        Form4.lstVolt.Items.Add("2mV")
        Form4.lstVolt.Items.Add("5mV")
        Form4.lstVolt.Items.Add("10mV")
        Form4.lstVolt.Items.Add("20mV")
        Form4.lstVolt.Items.Add("50mV")
        Form4.lstVolt.Items.Add("100mV")
        Form4.lstVolt.Items.Add("200mV")
        Form4.lstVolt.Items.Add("500mV")
        Form4.lstVolt.Items.Add("1V")
        Form4.lstVolt.Items.Add("2V")
        Form4.lstVolt.Items.Add("5V")
        Form4.lstVolt.Items.Add("10V")
        ' lstH8
        Form4.lstH8.Items.Clear()
        Form4.lstH8.Items.Add("BUSY?")
        Form4.lstH8.Items.Add("M1?")
        Form4.lstH8.Items.Add("M2?")
        Form4.lstH8.Items.Add("M3?")
        Form4.lstH8.Items.Add("M4?")

        Form4.tmr1.Enabled = False
        Form4.tmr1.Interval = 60000
        Form4.tmrClock.Enabled = False
        Form4.Text = "MCU "
        Form4.cmdRun.Enabled = False
        Form4.cmdOut.Enabled = False
        Form4.lblStartTime.Text = "Start time"
        Form4.lblTime.Text = "Received/Time"
        Form4.lblElapsed.Text = ""
        Form4.StartPosition = FormStartPosition.Manual
        Form4.DesktopLocation = New System.Drawing.Point(730, 0)
        Form4.Show()
        MenuXBee.Enabled = False

    End Sub

    ''' <summary>
    ''' Copies Data's settings into frmMath1011 and shows it owned by this form.
    ''' </summary>
    Private Sub MenuBasic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBasic.Click
        Dim iC As Integer
        For iC = 0 To 3
            If Data.OffsetTemp(iC) Then
                frmMath1011.cklstTemp.SetItemChecked(iC, True)
            Else
                frmMath1011.cklstTemp.SetItemChecked(iC, False)
            End If
        Next
        frmMath1011.txtPathDat.Text = Trim(Data.PathLog)
        frmMath1011.txtHtm.Text = Trim(Data.Header)
        frmMath1011.txtLines.Text = CStr(Data.Lines)
        frmMath1011.txtLength.Text = CStr(Data.Length)
        frmMath1011.txtInterval.Text = CStr(Data.Interval)
        frmMath1011.lblOffset.Text = CStr(Data.Offset(0)) 'M1Offset
        frmMath1011.Show(Me)
    End Sub

    ''' <summary>
    ''' Fills Form7, then reads the device table from Slip21-Device.txt in the current directory
    ''' into rs232.iSDL and iDevice. A line starting with e or E is an end device: characters 2 to 9
    ''' hold its address in hex and 11 to 13 its flags in decimal. E.g. "E 12345678 011" stores
    ''' 305419896 and 11, meaning Ar and Lq. A line starting with c or C names the coordinator.
    ''' </summary>
    Private Sub MenuSetupXBee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSetupXBee.Click
        Dim btty As Char
        Dim strPorts As String()
        Dim iLenCo As Integer
        Dim iEnd As Integer
        Dim iCoord As Integer
        Dim sENL As String
        Dim i As Integer

        strPorts = System.IO.Ports.SerialPort.GetPortNames()
        Form7.lstCOMz.Items.Clear() 'XBeeCOM
        For Each sCOMz As String In strPorts
            Form7.lstCOMz.Items.Add(sCOMz) 'XBeeCOM
        Next

        Form7.lstCOMz.SelectedItem = rs232.sComZ 'XBeeCOM
        Form7.lstSampling.Items.Add(1)
        Form7.lstSampling.Items.Add(2)
        Form7.lstSampling.Items.Add(3)
        Form7.lstSampling.Items.Add(4)
        Form7.lstSampling.Items.Add(5)
        Form7.lstSampling.Items.Add(6)
        Form7.lstSampling.Items.Add(10)
        Form7.lstSampling.Items.Add(15)
        Form7.lstSampling.Items.Add(20)
        Form7.lstSampling.Items.Add(30)
        Form7.lstSampling.Items.Add(60)
        Form7.lstSampling.SelectedItem = rs232.iSamplingSYNC
        Form7.txtATT.Text = CStr(rs232.iBAT) 'iBAT
        Form7.lstPacket.Items.Add(1)
        Form7.lstPacket.Items.Add(2)
        Form7.lstPacket.Items.Add(3)
        Form7.lstPacket.Items.Add(4)
        Form7.lstPacket.SelectedItem = rs232.iPacket

        Form7.Text = "XBee Setup"
        Form7.Show()
        MenuSetupXBee.Enabled = False

        ' A missing file raises from the StreamReader constructor, after Form7 is shown and the
        ' menu disabled.
        Using sr As New IO.StreamReader("Slip21-Device.txt")
        Dim s As New System.Text.StringBuilder
        ' Clearing iSDL first means devices removed from the file do not linger. At most four end
        ' devices fit, one per row of XBeeMR and of a record.
        ReDim rs232.iSDL(19, 1)
        i = 0
        iCoord = 0
        Do While sr.Peek() > -1
            Dim obtStr As String = sr.ReadLine
            ' Each line is echoed into txtDevice as it is read.
            Form7.txtDevice.Text = Form7.txtDevice.Text & obtStr & vbNewLine
            ' An empty line gives Chr(0), which no Case takes.
            btty = Microsoft.VisualBasic.Left(obtStr, 1)
            iLenCo = obtStr.Length()
            Select Case btty
                Case "e"c, "E"c
                    If iLenCo < 14 Then : MsgBox("End device line is short") : Exit Do : End If
                    If i > UBound(XBeeMR) Then : MsgBox("Too many end devices") : Exit Do : End If
                    i = i + 1 ' EndDevice +1
                    ' Flags that are not digits make Integer.Parse raise; iSDL has already been
                    ' cleared, and iDevice keeps its old value.
                    iEnd = Integer.Parse(obtStr.Substring(11, 3)) 'End Device
                    sENL = obtStr.Substring(2, 8)

                    ' Column 0 is matched against the sender in MeasZ, and column 1 is the flag
                    ' number read by Label and Collect.
                    rs232.iSDL(i - 1, 0) = Convert.ToInt32(sENL, 16)
                    rs232.iSDL(i - 1, 1) = iEnd
                    Form7.lstEndSNL.Items.Add(i.ToString() + " " + sENL + " " + iEnd.ToString())
                Case "c"c, "C"c
                    If iLenCo < 10 Then : MsgBox("Coordinator line is short") : Exit Do : End If
                    iCoord = iCoord + 1
                    Form7.lblCoord.Text = "Coordinator: " & obtStr.Substring(2, 8)
            End Select
        Loop
        End Using
        ' The number of devices becomes the number of end-device lines read, even if the loop was
        ' left early because a line was too short or a device too many.
        rs232.iDevice = CShort(i)
        Form7.lblDevice.Text = "Devices: " & Str(rs232.iDevice)
    End Sub
End Class
