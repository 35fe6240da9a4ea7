''' <summary>
''' What the tests put at the other end of the program's serial ports and mail: a socat pty pair,
''' XBee 0x92 frames, and Python's own SMTP server on 127.0.0.1.
''' </summary>
Friend Class PtyPair
    Implements IDisposable
    Friend ReadOnly Port As String = "/tmp/slip21a-port-" & Guid.NewGuid().ToString("N").Substring(0, 8)
    Friend ReadOnly Peer As String = Port & "-peer"
    Private ReadOnly socat As Process = Process.Start("socat", "pty,raw,echo=0,link=" & Port & " pty,raw,echo=0,link=" & Peer)

    Friend Sub New()
        For i = 1 To 50
            If File.Exists(Port) AndAlso File.Exists(Peer) Then Exit For
            Threading.Thread.Sleep(100)
        Next
    End Sub

    Friend Sub Send(ByVal bytes As Byte())
        Using s As New FileStream(Peer, FileMode.Open, FileAccess.Write)
            s.Write(bytes, 0, bytes.Length)
        End Using
    End Sub

    ''' <summary>
    ''' Starts reading count bytes from the peer; the returned process ends with them in its output.
    ''' </summary>
    Friend Function Receive(ByVal count As Integer) As Process
        Dim reader = Process.Start(New ProcessStartInfo("timeout", "5 head -c " & count & " " & Peer) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Threading.Thread.Sleep(500)
        Return reader
    End Function

    Friend Sub Dispose() Implements IDisposable.Dispose
        socat.Kill()
        socat.WaitForExit()
    End Sub
End Class

Friend Module Frames
    ''' <summary>
    ''' A 28-byte XBee API frame 0x92 (I/O sample) from serial low sl with the counts of AD0-AD3.
    ''' </summary>
    Friend Function Frame(ByVal sl As Integer, ParamArray ad() As Integer) As Byte()
        Dim body As New List(Of Byte) From {&H92, 0, &H13, &HA2, 0}
        body.AddRange(BitConverter.GetBytes(sl).Reverse())
        body.AddRange({&H10, 0, &H41, 1, 0, 0, &HF})
        For Each c In ad
            body.AddRange({CByte(c >> 8), CByte(c And &HFF)})
        Next
        Dim sum = body.Sum(Function(b) CInt(b))
        Return New Byte() {&H7E, 0, CByte(body.Count)}.Concat(body).Concat({CByte(&HFF - (sum And &HFF))}).ToArray()
    End Function

    ''' <summary>
    ''' Measure > XBee, then Receive on the port of the pty pair.
    ''' </summary>
    Friend Sub StartReceive(ByVal pty As PtyPair)
        rs232.sComZ = pty.Port
        Forms.Form1.MenuXBee.PerformClick()
        Forms.Form2.cmdCOM.PerformClick()
        Assert.IsTrue(Forms.Form1.msSerialZ.IsOpen)
    End Sub

    ''' <summary>
    ''' Hands the frames to the main window byte by byte, as its serial handler does.
    ''' </summary>
    Friend Sub Feed(ParamArray frames As Byte()())
        For Each b In frames.SelectMany(Function(f) f)
            CallPrivate(Forms.Form1, "AddText", b.ToString("X2") & " ")
        Next
    End Sub
End Module

Friend Class SmtpServer
    Implements IDisposable
    Friend ReadOnly PortNumber As Integer
    Private ReadOnly server As Process
    Private ReadOnly output As New Text.StringBuilder

    Friend Sub New()
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        PortNumber = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        server = Process.Start(New ProcessStartInfo("python3", "-u -W ignore -m smtpd -n -c DebuggingServer 127.0.0.1:" & PortNumber) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        AddHandler server.OutputDataReceived, Sub(s, e)
                                                  SyncLock output
                                                      output.AppendLine(e.Data)
                                                  End SyncLock
                                              End Sub
        server.BeginOutputReadLine()
        Threading.Thread.Sleep(1500)
    End Sub

    Friend ReadOnly Property Text As String
        Get
            SyncLock output
                Return output.ToString()
            End SyncLock
        End Get
    End Property

    ''' <summary>
    ''' The mails received so far, after waiting up to a few seconds for count of them.
    ''' </summary>
    Friend Function Mails(ByVal count As Integer) As Integer
        For i = 1 To 30
            If Split(Text, "MESSAGE FOLLOWS").Length - 1 >= count Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return Split(Text, "MESSAGE FOLLOWS").Length - 1
    End Function

    Friend Sub Dispose() Implements IDisposable.Dispose
        server.Kill()
        server.WaitForExit()
    End Sub
End Class
