Module Module1
    ''' <summary>
    ''' MCU record: iMeasurement values in row 0 of M, dated yyMMddHHmm.
    ''' </summary>
    Public Structure SOKUTEI
        Public iMeasurement As Short
        Public iDate As Long
        <VBFixedArray(19, 3)> Public M(,) As Single
    End Structure

    ''' <summary>
    ''' Old XBee record, read only by Transform: raw 10-bit counts, a row per device.
    ''' </summary>
    Public Structure SOKUTEI_R
        Public iDate As Integer
        <VBFixedArray(3, 3)> Public M(,) As Integer
    End Structure

    ''' <summary>
    ''' XBee record written now: raw counts as XBeeMR holds them, a row per device.
    ''' </summary>
    Public Structure SOKUTEI_R1
        Public iDate As Long
        <VBFixedArray(3, 3)> Public M(,) As Integer
    End Structure

    ''' <summary>
    ''' Record 1 of Slip.bin.
    ''' </summary>
    Public Structure SLIPSET
        <VBFixedString(256)> Public PathSlip As String
        <VBFixedString(256)> Public PathMeas As String
        <VBFixedString(256)> Public PathLog As String
        <VBFixedString(128)> Public Header As String
        Public Lines As Integer
        Public Length As Integer
        Public Interval As Integer
        Public Math As Boolean
        Public MathShow As Boolean
        Public R As Single
        <VBFixedArray(3)> Public OffsetTemp() As Boolean
        <VBFixedArray(3)> Public Offset() As Integer
        <VBFixedString(64)> Public sFrom As String
        <VBFixedString(64)> Public sTo As String
        <VBFixedString(64)> Public sPSW As String
        <VBFixedString(64)> Public sSub As String
        <VBFixedString(64)> Public sSMTP As String
        Public iPort As Integer
        Public SSL As Boolean
    End Structure

    ''' <summary>
    ''' Record 1 of TDSrs232.bin.
    ''' </summary>
    Public Structure RS232SET
        <VBFixedString(16)> Public sCom As String
        <VBFixedString(256)> Public sPath As String
        <VBFixedString(8)> Public sSpeed As String
        <VBFixedString(8)> Public sDelimiter As String
        <VBFixedString(16)> Public sFlow As String
        <VBFixedString(16)> Public sComZ As String
        Public iDevice As Short
        Public iMeasurement As Integer
        Public iIdleTime As Integer
        Public Flat As Boolean
        Public iSampling As Integer
        Public iSamplingSYNC As Integer
        Public iPacket As Integer
        Public iBAT As Integer
        <VBFixedArray(4)> Public Gain() As Single
        <VBFixedArray(4, 1)> Public ADC_Offset(,) As Integer
        <VBFixedArray(7, 1)> Public fAr(,) As Single
        <VBFixedArray(7, 1)> Public fLq(,) As Single
        <VBFixedArray(19, 1)> Public iSDL(,) As Integer
    End Structure

    Public Data As SLIPSET
    Public rs232 As RS232SET
    Public wRecordMax As Integer
    Public flagAlarm As Boolean
    Public flagStop As Integer
    Public vStart As DateTime
    Public OldBee As DateTime
    Public NowTime As DateTime

    ''' <summary>
    ''' offset is in mV. For example, 0.75 V with 500 gives 25.0.
    ''' </summary>
    Public Function VoltToTemp(ByVal volt As Single, ByVal offset As Single) As Single
        Return (volt - offset / 1000) * 100
    End Function

    ''' <summary>
    ''' MCU channel j of row 0: a temperature where Data.OffsetTemp(j) is set, else the volts.
    ''' </summary>
    Public Function Offset(ByVal Meas As SOKUTEI, ByVal j As Integer) As Double
        If Data.OffsetTemp(j) Then
            Return VoltToTemp(Meas.M(0, j), Data.Offset(j))
        End If
        Return Meas.M(0, j)
    End Function

    Public Sub Mail(ByVal sSub As String)
        Try
            Using client As New System.Net.Mail.SmtpClient(Trim(Data.sSMTP), Data.iPort)
                client.EnableSsl = Data.SSL
                client.Credentials = New System.Net.NetworkCredential(Trim(Data.sFrom), Trim(Data.sPSW))
                client.Send(Trim(Data.sFrom), Trim(Data.sTo), Trim(Data.sSub) & " " & sSub, sSub)
            End Using
        Catch ex As Exception
            MsgBox(ex.Message & " Mail", MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Module
