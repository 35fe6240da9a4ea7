' Settings form and operator console for a serial-port measurement run. cmdOpen opens or closes
' msSerial. cmdOut sends typed or list-built command text with the saved line ending, and
' msSerial_DataReceived marshals each reply chunk onto txtInputData. A run either fires Send and
' Measu every iSampling ticks of tmr1, or, in Flat mode, loops in TickMeas and requests on whole
' minutes. The rs232 record holds the shared settings and is saved by cmdSaveParm, and flagStop
' set by the Stop button is what ends the blocking loops in Measu and TickMeas. Send must run
' before Measu, because Measu parses the two header lines that Send writes into txtInputData.
Option Explicit On

Public Class Form4
    ''' <summary>
    ''' Set when a run starts and read by both timers to show hours elapsed since then.
    ''' </summary>
    Dim start_time
    ''' <summary>
    ''' Counts tmr1 ticks since the last request, reset to zero after each request and on Stop.
    ''' </summary>
    Dim iEvent As Integer
    ''' <summary>
    ''' Each field is checked on its own. A rejected field keeps its old rs232 value while the rest
    ''' are still saved. lstGain, lstADC and lstMeas each need a selected item; with no port picked
    ''' in lstCOM, an empty port name is stored.
    ''' </summary>
    Private Sub cmdSaveParm_Click(sender As Object, e As EventArgs) Handles cmdSaveParm.Click

        Dim val_IdleTime As Integer
        Dim sPath, sKey As String
        Dim iVal, no As Integer
        Dim fVal As Single

        ' Val reads only the leading numeric part, so text such as "abc" gives 0 and is rejected;
        ' fractions are rounded into the Integer.
        val_IdleTime = Val(Trim(txtIdle.Text))
        If val_IdleTime <= 0 Then
            MsgBox("Illegal number: " & val_IdleTime, MsgBoxStyle.Exclamation)
        Else
            rs232.iIdleTime = val_IdleTime
        End If
        ' The current directory is confirmed by asking Dir for its "." entry with the Directory
        ' attribute before it is stored.
        sPath = FileSystem.CurDir()
        sKey = sPath & "\."

        If Len(FileSystem.Dir(sKey, FileAttribute.Directory)) = 0 Then
            MsgBox("Not found" & vbCrLf & sPath, MsgBoxStyle.Exclamation)
        Else
            rs232.sPath = sPath
        End If

        ' Accepted range is 1 to 32767, so 0 and 40000 are both refused with a message.
        iVal = Val(Trim(txtSampling.Text))
        If iVal < 1 Then
            MsgBox("Input larger than 1" & vbCrLf & "Immediate sampling period:" & iVal, MsgBoxStyle.Exclamation)
        ElseIf iVal > 32767 Then
            MsgBox("Too much number :" & vbCrLf & "Immediate sampling period:" & iVal, MsgBoxStyle.Exclamation)
        Else
            rs232.iSampling = iVal
        End If

        ' With no delimiter option checked, sDelimiter keeps its earlier value.
        If optCRLF.Checked = True Then
            rs232.sDelimiter = "CRLF"
        ElseIf optCR.Checked Then
            rs232.sDelimiter = "CR"
        ElseIf optLF.Checked Then
            rs232.sDelimiter = "LF"
        End If

        ' Any selection other than "Hardware", including no selection, is stored as "None".
        If lstFlow.SelectedItem = "Hardware" Then
            rs232.sFlow = "Hardware"
        Else
            rs232.sFlow = "None"
        End If

        fVal = Val(Trim(txtK.Text))

        If fVal <= 0 Then
            MsgBox("Input positive for Gain:" & vbCrLf & fVal, MsgBoxStyle.Exclamation)
        Else
            ' The edited value replaces the selected list entry, then all four entries are copied
            ' to Gain(0..3), so lstGain must hold at least four items.
            lstGain.Items(lstGain.SelectedIndex) = fVal
            For no = 0 To 3
                rs232.Gain(no) = lstGain.Items(no)
            Next no
        End If

        ' The offset is not range-checked; zero and negative values are stored as typed, in column
        ' 0 of the row for the selected index.
        iVal = Val(Trim(txtADC.Text))
        lstADC.Items(lstADC.SelectedIndex) = iVal
        rs232.ADC_Offset(lstADC.SelectedIndex, 0) = iVal

        ''Save baudrate, Flat&sync and COM

        rs232.sSpeed = CStr(msSerial.BaudRate)


        rs232.Flat = ckFlat.Checked
        rs232.sCom = CStr(lstCOM.SelectedItem)
        rs232.iMeasurement = lstMeas.SelectedItem

        ' The whole rs232 record is written as record 1 of a random-access file in the current
        ' directory, with the record length taken from the record itself, replacing what was saved
        ' before.
        FileSystem.FileOpen(11, "TDSrs232.bin", OpenMode.Random, , , Len(rs232))
        FileSystem.FilePut(11, rs232, 1)
        FileSystem.FileClose(11)
    End Sub
    Private Sub cmdOpen_Click(sender As Object, e As EventArgs) Handles cmdOpen.Click
        ' Acts as a toggle: closing the port unlocks the port settings and disables Run and Out,
        ' which both need an open port.
        If msSerial.IsOpen = True Then
            cmdRun.Enabled = False
            cmdOut.Enabled = False
            fraSpeed.Enabled = True
            lstCOM.Enabled = True
            lstFlow.Enabled = True
            msSerial.Close()
            cmdOpen.BackColor = Color.LightCyan
        Else

            msSerial.PortName = lstCOM.SelectedItem.ToString
            ' Settings are locked before Open is tried, and the Catch unlocks them again if Open
            ' fails; the button turns LightCoral only when the port actually opened.
            cmdRun.Enabled = True
            cmdOut.Enabled = True
            fraSpeed.Enabled = False
            lstCOM.Enabled = False
            lstFlow.Enabled = False

            ' With ASCII encoding, characters outside 0 to 127 are written as "?".
            msSerial.Encoding = System.Text.Encoding.ASCII

            Try
                msSerial.Open()
                cmdOpen.BackColor = Color.LightCoral
            Catch ex As Exception
                MsgBox(ex.Message)
                cmdRun.Enabled = False
                cmdOut.Enabled = False
                fraSpeed.Enabled = True
                lstCOM.Enabled = True
                lstFlow.Enabled = True
            End Try
        End If
    End Sub
    Private Sub cmdOut_Click(sender As Object, e As EventArgs) Handles cmdOut.Click
        Dim txt As String
        If msSerial.IsOpen = False Then
            Exit Sub
        Else
            ' Handshake is reapplied on every send from the current flow selection, with Hardware
            ' meaning RTS/CTS.
            If lstFlow.SelectedItem = "Hardware" Then
                msSerial.Handshake = Handshake.RequestToSend
            Else
                msSerial.Handshake = Handshake.None
            End If

            ' The line ending comes from the saved sDelimiter, not from the option buttons; e.g.
            ' "M1?" with "CR" is sent as "M1?" plus a carriage return. An unknown delimiter leaves
            ' txt empty, so nothing is sent.
            txt = ""
            Select Case rs232.sDelimiter
                Case "CRLF"
                    txt = txtOutData.Text + vbCrLf
                Case "CR"
                    txt = txtOutData.Text + vbCr
                Case "LF"
                    txt = txtOutData.Text + vbLf
            End Select
            If String.IsNullOrEmpty(txt) Then
                Exit Sub
            End If

            Try

                msSerial.Write(txt)

                ' The text box is cleared only after Write succeeded, so a failed send keeps the
                ' command for another try.
                txtOutData.Clear()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Delegate used to run RcvDataToTextBox on the UI thread.
    ''' </summary>
    Private Delegate Sub Delegate_RcvDataToTextBox(ByVal data As String)
    Private Sub RcvDataToTextBox(ByVal data As String)
        If Not IsNothing(data) Then
            txtInputData.AppendText(data)
        End If
    End Sub


    ''' <summary>
    ''' DataReceived fires on a worker thread, so the text box is never touched here; Invoke waits
    ''' until the UI thread has appended the chunk.
    ''' </summary>
    Private Sub msSerial_DataReceived(sender As Object, e As System.IO.Ports.SerialDataReceivedEventArgs) Handles msSerial.DataReceived

        Dim serialData As String

        If msSerial.IsOpen = False Then
            Exit Sub
        End If
        Try
            serialData = msSerial.ReadExisting()
            Me.Invoke(New Delegate_RcvDataToTextBox(AddressOf RcvDataToTextBox), New Object() {(serialData)})
        Catch ex As Exception
            serialData = ex.Message
        End Try

    End Sub
    ''' <summary>
    ''' Builds a channel-prefixed command in E notation and only fills txtOutData; cmdOut sends it.
    ''' E.g. CH2 with "20mV" gives "CH2:VOL 20E-3", while "CH1?" or "CH2?" replace the whole text.
    ''' With neither channel option checked the value has no prefix.
    ''' </summary>
    Private Sub lstVolt_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstVolt.Click
        Dim cmd As String
        cmd = ""

        If optCH1.Checked = True Then
            cmd = "CH1:VOL "
        ElseIf optCH2.Checked Then
            cmd = "CH2:VOL "
        End If

        If lstVolt.Text = "CH1?" Then
            cmd = "CH1?"
        ElseIf lstVolt.Text = "CH2?" Then
            cmd = "CH2?"
        ElseIf lstVolt.Text = "2mV" Then
            cmd = cmd & "2E-3"
        ElseIf lstVolt.Text = "5mV" Then
            cmd = cmd & "5E-3"
        ElseIf lstVolt.Text = "10mV" Then
            cmd = cmd & "10E-3"
        ElseIf lstVolt.Text = "20mV" Then
            cmd = cmd & "20E-3"
        ElseIf lstVolt.Text = "50mV" Then
            cmd = cmd & "50E-3"
        ElseIf lstVolt.Text = "100mV" Then
            cmd = cmd & "100E-3"
        ElseIf lstVolt.Text = "200mV" Then
            cmd = cmd & "200E-3"
        ElseIf lstVolt.Text = "500mV" Then
            cmd = cmd & "500E-3"
        ElseIf lstVolt.Text = "1V" Then
            cmd = cmd & "1E0"
        ElseIf lstVolt.Text = "2V" Then
            cmd = cmd & "2E0"
        ElseIf lstVolt.Text = "5V" Then
            cmd = cmd & "5E0"
        ElseIf lstVolt.Text = "10V" Then
            cmd = cmd & "1E1"
        End If
        txtOutData.Text = cmd
    End Sub

    ''' <summary>
    ''' Maps each item to fixed command text, time scales given in seconds in E notation; e.g.
    ''' "2.5us" becomes "HOR:MAI:SCAL 25E-7". Unlisted text leaves txtOutData unchanged.
    ''' </summary>
    Private Sub lstCQ_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstCQ.Click
        If lstCQ.Text = "BUSY?" Then
            txtOutData.Text = "BUSY?"
        ElseIf lstCQ.Text = "CLEARM" Then
            txtOutData.Text = "CLEARM"
        ElseIf lstCQ.Text = "CH1?" Then
            txtOutData.Text = "CH1?"
        ElseIf lstCQ.Text = "CH2?" Then
            txtOutData.Text = "CH2?"

        ElseIf lstCQ.Text = "2.5ns" Then
            txtOutData.Text = "HOR:MAI:SCAL 2.5E-9"
        ElseIf lstCQ.Text = "5ns" Then
            txtOutData.Text = "HOR:MAI:SCAL 5E-9"
        ElseIf lstCQ.Text = "10ns" Then
            txtOutData.Text = "HOR:MAI:SCAL 10E-9"
        ElseIf lstCQ.Text = "25ns" Then
            txtOutData.Text = "HOR:MAI:SCAL 25E-9"
        ElseIf lstCQ.Text = "50ns" Then
            txtOutData.Text = "HOR:MAI:SCAL 50E-9"
        ElseIf lstCQ.Text = "100ns" Then
            txtOutData.Text = "HOR:MAI:SCAL 100E-9"
        ElseIf lstCQ.Text = "250ns" Then
            txtOutData.Text = "HOR:MAI:SCAL 250E-9"
        ElseIf lstCQ.Text = "500ns" Then
            txtOutData.Text = "HOR:MAI:SCAL 500E-9"

        ElseIf lstCQ.Text = "1us" Then
            txtOutData.Text = "HOR:MAI:SCAL 1E-6"
        ElseIf lstCQ.Text = "2.5us" Then
            txtOutData.Text = "HOR:MAI:SCAL 25E-7"
        ElseIf lstCQ.Text = "5us" Then
            txtOutData.Text = "HOR:MAI:SCAL 5E-6"
        ElseIf lstCQ.Text = "10us" Then
            txtOutData.Text = "HOR:MAI:SCAL 10E-6"
        ElseIf lstCQ.Text = "25us" Then
            txtOutData.Text = "HOR:MAI:SCAL 25E-6"
        ElseIf lstCQ.Text = "50us" Then
            txtOutData.Text = "HOR:MAI:SCAL 50E-6"
        ElseIf lstCQ.Text = "100us" Then
            txtOutData.Text = "HOR:MAI:SCAL 100E-6"
        ElseIf lstCQ.Text = "250us" Then
            txtOutData.Text = "HOR:MAI:SCAL 250E-6"
        ElseIf lstCQ.Text = "500us" Then
            txtOutData.Text = "HOR:MAI:SCAL 500E-6"

        ElseIf lstCQ.Text = "1ms" Then
            txtOutData.Text = "HOR:MAI:SCAL 1E-3"
        ElseIf lstCQ.Text = "2.5ms" Then
            txtOutData.Text = "HOR:MAI:SCAL 25E-4"
        ElseIf lstCQ.Text = "5ms" Then
            txtOutData.Text = "HOR:MAI:SCAL 5E-3"
        ElseIf lstCQ.Text = "10ms" Then
            txtOutData.Text = "HOR:MAI:SCAL 10E-3"
        ElseIf lstCQ.Text = "25ms" Then
            txtOutData.Text = "HOR:MAI:SCAL 25E-3"
        ElseIf lstCQ.Text = "50ms" Then
            txtOutData.Text = "HOR:MAI:SCAL 50E-3"
        ElseIf lstCQ.Text = "100ms" Then
            txtOutData.Text = "HOR:MAI:SCAL 100E-3"
        ElseIf lstCQ.Text = "250ms" Then
            txtOutData.Text = "HOR:MAI:SCAL 250E-3"
        ElseIf lstCQ.Text = "500ms" Then
            txtOutData.Text = "HOR:MAI:SCAL 500E-3"

        ElseIf lstCQ.Text = "1s" Then
            txtOutData.Text = "HOR:MAI:SCAL 1E0"
        ElseIf lstCQ.Text = "2.5s" Then
            txtOutData.Text = "HOR:MAI:SCAL 25E-1"
        ElseIf lstCQ.Text = "5s" Then
            txtOutData.Text = "HOR:MAI:SCAL 5E0"
        End If
    End Sub

    Private Sub cmdClear_Click(sender As Object, e As EventArgs) Handles cmdClear.Click
        txtInputData.Text = ""
    End Sub

    Private Sub cmdRun_Click(sender As Object, e As EventArgs) Handles cmdRun.Click

        Dim M As Single()

        ' The button caption selects the action, so the same button starts and stops a run.
        If cmdRun.Text = "Run" Then
            tmrClock.Enabled = True
            txtIdle.Enabled = False
            ckFlat.Enabled = False
            txtSampling.Enabled = False
            lstMeas.Enabled = False
            cmdClear.Enabled = False
            Form1.cmdMCU.Enabled = True
            flagStop = 0

            cmdRun.Text = "Stop"
            start_time = Now
            lblStartTime.Text = Format(start_time, "HH:mm  MMM/dd")
            ' In Flat mode TickMeas loops until flagStop is 1, so this handler does not return
            ' until Stop; the Stop click is processed through DoEvents inside that loop.
            If ckFlat.Checked = True Then
                TickMeas(start_time)
            Else
                ' Timer mode makes one request at once, and tmr1_Tick makes the later ones.
                tmr1.Enabled = True
                Send()
                M = Measu()
            End If
        Else
            ' Setting flagStop is what makes a waiting Measu or TickMeas leave its loop.
            flagStop = 1
            cmdRun.Text = "Run"
            tmr1.Enabled = False
            iEvent = 0
            tmrClock.Enabled = False
            txtIdle.Enabled = True
            ckFlat.Enabled = True
            txtSampling.Enabled = True
            lstMeas.Enabled = True
            cmdClear.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Blocks until the reply is complete or Stop is pressed. Every iIdleTime ms it reads
    ''' txtInputData, and DoEvents lets DataReceived keep appending to it. Returns four Singles
    ''' boxed as Object, so callers cast to Single().
    ''' </summary>
    Public Function Measu() As Object

        ' M holds up to four results, indices 0 to 3, and stays all zero if the wait is stopped.
        Dim M(3) As Single, iStart, iLen, iSum, iPos, no As Integer
        Dim sVal As String
        Dim Volts As Single
        ' These collapse doubled or reversed line breaks into one CRLF and drop runs of three
        ' spaces, so that line counts and Lines() indices match one value per line. The CRLF pair
        ' is replaced first, so a doubled break becomes a single one before the shorter patterns
        ' are tried.
        Dim sCRLF2 As String = Chr(10) & Chr(13) & Chr(10) & Chr(13)
        Dim sCRLF As String = Chr(13) & Chr(10) & Chr(13) & Chr(10)
        Dim sCR As String = Chr(13) & Chr(10) & Chr(13)
        Dim sSpace As String = Space(3)
        Dim txt As String
        Dim Meas As New SOKUTEI

        Do
            Threading.Thread.Sleep(rs232.iIdleTime)
            txt = txtInputData.Text.Replace(sCRLF, vbCrLf)
            txt = txt.Replace(sCRLF2, vbCrLf)
            txt = txt.Replace(sCR, vbCrLf)
            txt = txt.Replace(sSpace, "")
            ' The cleaned text is written back so later passes and the Lines() reads below see it.
            txtInputData.Text = txt
            iLen = Len(txt)
            iSum = 0
            iStart = 1
            If iLen <> 0 Then
                ' Counts "E" characters, case-insensitively, as the number of values received;
                ' setting no forward skips past each match. The header lines Send writes hold only
                ' digits and a colon.
                For no = iStart To iLen
                    iPos = InStr(iStart, txt, "E", CompareMethod.Text)
                    If iPos = 0 Then Exit For
                    iStart = iPos + 1
                    iSum = iSum + 1
                    no = iPos + 1
                Next no

                ' Line breaks are counted only once the value count matches. Hardware expects two
                ' header lines plus one per value, e.g. 3 values give 5; None expects one line
                ' more.
                If iSum = rs232.iMeasurement Then
                    iSum = 0
                    iStart = 1
                    For no = iStart To iLen
                        iPos = InStr(iStart, txt, Environment.NewLine, CompareMethod.Text)
                        If iPos <> 0 Then
                            iStart = iPos + 1
                            iSum = iSum + 1
                            no = iPos + 1
                        End If
                    Next no
                    If lstFlow.SelectedItem = "Hardware" Then
                        If iSum = rs232.iMeasurement + 2 Then Exit Do
                    Else
                        If iSum = rs232.iMeasurement + 3 Then Exit Do
                    End If
                End If
            End If
            Application.DoEvents()
            If flagStop = 1 Then Return M
        Loop
        ' Lines(0) is the count Send wrote; a mismatch is reported, but parsing still goes on.
        Meas.iMeasurement = txtInputData.Lines(0)
        If Meas.iMeasurement <> rs232.iMeasurement Then
            MsgBox("Transmission error", MsgBoxStyle.Critical)
        End If

        ' Val stops at the colon, so only the digits before it, the yyMMddHHmm part, are kept.
        If InStr(txtInputData.Lines(1), ":", CompareMethod.Binary) <> 0 Then
            Meas.iDate = Val(txtInputData.Lines(1))
        End If
        txtGain.Text = ""
        ' Value lines start at index 2 for Hardware and at index 3 for None, after the extra line
        ' the wait loop allowed for.
        For no = 1 To Meas.iMeasurement
            If lstFlow.SelectedItem = "Hardware" Then
                sVal = txtInputData.Lines(no + 1)
            Else
                sVal = txtInputData.Lines(no + 2)
            End If
            M(no - 1) = CSng(Val(sVal))

            ''GAIN ADCoffset も加味する


            If lstFlow.SelectedItem = "None" And InStr(sVal, "E") > 0 Then
                Volts = Val(sVal) / 1023 * 5
                'ADCoffset(mV to V)
                M(no - 1) = Volts / rs232.Gain(no - 1) + rs232.ADC_Offset(no - 1, 0) / 1000

                sVal = Format(M(no - 1), "0.#00")
                txtGain.AppendText(sVal)
                txtGain.AppendText(vbCrLf)
            End If

        Next no

        Return M
    End Function
    ''' <summary>
    ''' Writes zero into the slots after the first iMeasurement in row 0 of a local SOKUTEI whose M
    ''' is sized 0 to 0 by 0 to 4.
    ''' </summary>
    Private Sub MeasZero()
        Dim no As Integer
        Dim Meas As New SOKUTEI
        ReDim Meas.M(0, 4)

        If Meas.iMeasurement < 4 Then
            For no = Meas.iMeasurement + 1 To 4
                Meas.M(0, no - 1) = 0.0
            Next no
        End If

    End Sub
    Private Sub Send()
        Dim no As Integer
        Dim txt As String
        ' Replaces the input box with the two header lines Measu reads: the expected count, then
        ' the time as yyMMddHHmm:ss.
        txtInputData.Text = rs232.iMeasurement & vbCrLf &
            Format(Now, "yyMMddHHmm") &
            Format(Now, ":ss") & vbCrLf

        ' None sends one request for all values, e.g. count 3 gives "M3?" and CRLF; Str adds a
        ' leading space that LTrim removes. Hardware sends one query per value, ending in CR and
        ' pausing iIdleTime between them.
        If lstFlow.SelectedItem = "None" Then
            txt = "M" & LTrim(Str(rs232.iMeasurement)) & "?" & vbCrLf
            msSerial.Write(txt)
        Else
            For no = 1 To rs232.iMeasurement
                txt = "MEASU:MEAS" & LTrim(Str(no)) & ":VAL?" & Chr(13)
                msSerial.Write(txt)
                Threading.Thread.Sleep(rs232.iIdleTime)
            Next no
        End If

    End Sub
    ''' <summary>
    ''' control_time is the next minute to act on, wrapping from 59 to 0. A request is made only
    ''' when that minute is a multiple of iSamplingSYNC. E.g. with a start at minute 58 and a value
    ''' of 5, minute 59 is skipped and minute 0 sends.
    ''' </summary>
    Public Sub TickMeas(ByVal start_time)

        Dim M(3) As Single, minute_now, control_time, iPhase As Integer

        Dim time_now
        control_time = 0
        minute_now = Minute(start_time)

        If minute_now < 59 Then
            control_time = minute_now + 1
        Else
            control_time = 0
        End If

        Do

            Threading.Thread.Sleep(rs232.iIdleTime)
            Application.DoEvents()
            time_now = Now
            minute_now = Minute(time_now)


            If flagStop = 1 Then Exit Do
            If minute_now = control_time Then
                iPhase = minute_now Mod rs232.iSamplingSYNC
                If iPhase = 0 Then
                    Send()
                    M = Measu()
                    MeasZero()
                    ' NowTime keeps the time the last synchronized request finished.
                    NowTime = Now
                End If

                If minute_now = 59 Then
                    control_time = 0
                Else
                    control_time = control_time + 1
                End If

            End If

        Loop
    End Sub

    Private Sub tmrClock_Tick(sender As Object, e As EventArgs) Handles tmrClock.Tick
        ' The interval is forced to 500 ms from the first tick on.
        tmrClock.Interval = 500
        lblTime.Text = Now.ToString("HH:mm:ss")
        ' DateDiff counts whole minutes, so 90 minutes shows "1.50 [h]".
        lblElapsed.Text = Format(DateDiff("n", start_time, Now) / 60, "0.00") & " [h]"
    End Sub
    Private Sub tmr1_Tick(sender As Object, e As EventArgs) Handles tmr1.Tick
        iEvent = iEvent + 1
        ' A request goes out on every iSampling-th tick, e.g. the 10th tick when iSampling is 10;
        ' the counter restarts only after Measu returns.
        If iEvent = rs232.iSampling Then
            Send()
            lblElapsed.Text = Format(DateDiff("n", start_time, Now) / 60, "0.000")
            Dim M As Single() = Measu()
            MeasZero()
            iEvent = 0
        End If
    End Sub

    Private Sub ckFlat_CheckedChanged(sender As Object, e As EventArgs) Handles ckFlat.CheckedChanged
        ' Flat mode takes its period from lstSampling, the minute step, and not from txtSampling.
        If ckFlat.Checked = True Then
            txtSampling.Enabled = False
            lstSampling.Enabled = True
        Else
            txtSampling.Enabled = True
            lstSampling.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Copies the chosen query verbatim into txtOutData for cmdOut to send.
    ''' </summary>
    Private Sub lstH8_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstH8.Click
        If lstH8.Text = "BUSY?" Then
            txtOutData.Text = "BUSY?"
        ElseIf lstH8.Text = "M1?" Then
            txtOutData.Text = "M1?"
        ElseIf lstH8.Text = "M2?" Then
            txtOutData.Text = "M2?"
        ElseIf lstH8.Text = "M3?" Then
            txtOutData.Text = "M3?"
        ElseIf lstH8.Text = "M4?" Then
            txtOutData.Text = "M4?"
        End If
    End Sub

    Private Sub lstSampling_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstSampling.Click
        ' Takes effect at once for TickMeas, without cmdSaveParm.
        rs232.iSamplingSYNC = CInt(lstSampling.SelectedItem)
    End Sub
    Private Sub lstGain_Click(sender As Object, e As EventArgs) Handles lstGain.Click
        ' Puts the gain into txtK for editing; cmdSaveParm writes the edited value back to this
        ' entry.
        txtK.Text = lstGain.SelectedItem
    End Sub
    Private Sub Form4_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If msSerial.IsOpen = True Then msSerial.Close()
    End Sub
    Private Sub lstFlow_SelectedIndex(sender As Object, e As EventArgs) Handles lstFlow.Click
        ' Enables only the command lists that match the flow mode, the same split Send uses:
        ' Hardware queries versus "M" requests and gains.
        If lstFlow.SelectedItem = "Hardware" Then
            lstCQ.Enabled = True
            fraVolt.Enabled = True
            lstH8.Enabled = False
            grpGain.Enabled = False
        Else
            lstCQ.Enabled = False
            fraVolt.Enabled = False
            lstH8.Enabled = True
            grpGain.Enabled = True
        End If

    End Sub

    Private Sub lstCOM_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstCOM.SelectedIndexChanged
        ' Stores the port at once and shows it on cmdOpen; cmdOpen reads lstCOM again when it
        ' opens the port.
        rs232.sCom = CStr(lstCOM.SelectedItem)
        cmdOpen.Text = CStr(lstCOM.SelectedItem)
    End Sub

    Private Sub lstMeas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstMeas.SelectedIndexChanged
        ' CInt of no selection gives 0, so clearing the list keeps the previous count.
        Dim iMeasurement As Integer = CInt(lstMeas.SelectedItem)
        If iMeasurement > 0 Then
            rs232.iMeasurement = iMeasurement
        End If
    End Sub

    Private Sub cmdHide_Click(sender As Object, e As EventArgs) Handles cmdHide.Click
        ' Hiding does not raise FormClosed, so the port stays open and a run keeps going.
        Me.Hide()
    End Sub

    Private Sub lstADC_Click(sender As Object, e As EventArgs) Handles lstADC.Click
        ' Str adds a leading space to positive values; cmdSaveParm trims it before Val.
        txtADC.Text = Str(lstADC.SelectedItem)
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        ' Closing raises FormClosed, which closes the port, and then a menu item on Form1 is
        ' enabled again.
        Me.Close()
        Form1.MenuXBee.Enabled = True
    End Sub
End Class
