' Stand-in for the DataReceived event of System.IO.Ports.SerialPort, which Mono never raises:
' loads the program named on the command line, runs its entry point, and meanwhile, from a
' background thread as .NET's own runtime does, raises DataReceived on every open SerialPort
' held by an open form whenever bytes wait. It names no member of the program.

Module Program
    Function Main(ByVal args As String()) As Integer
        ' The program runs in a domain of its own folder and config file, as when started directly.
        Dim program = IO.Path.GetFullPath(args(0))
        Dim setup As New AppDomainSetup With {.ApplicationBase = IO.Path.GetDirectoryName(program), .ConfigurationFile = program & ".config"}
        Dim domain = AppDomain.CreateDomain("program", Nothing, setup)
        CType(domain.CreateInstanceFromAndUnwrap(GetType(Pump).Assembly.Location, GetType(Pump).FullName), Pump).Start()
        Return domain.ExecuteAssembly(program, args.Skip(1).ToArray())
    End Function
End Module

Public Class Pump
    Inherits MarshalByRefObject
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    Public Sub Start()
        Dim thread As New Threading.Thread(AddressOf Raise) With {.IsBackground = True}
        thread.Start()
    End Sub

    Private Sub Raise()
        Dim onDataReceived = GetType(SerialPort).GetMethod("OnDataReceived", Flags, Nothing, {GetType(SerialDataReceivedEventArgs)}, Nothing)
        Dim chars = Activator.CreateInstance(GetType(SerialDataReceivedEventArgs), Flags, Nothing, {SerialData.Chars}, Nothing)
        Do
            Threading.Thread.Sleep(50)
            Try
                For Each f In Application.OpenForms.Cast(Of Form)().ToArray()
                    For Each field In f.GetType().GetFields(Flags).Where(Function(x) x.FieldType Is GetType(SerialPort))
                        Dim port = CType(field.GetValue(f), SerialPort)
                        If port IsNot Nothing AndAlso port.IsOpen AndAlso port.BytesToRead > 0 Then
                            onDataReceived.Invoke(port, {chars})
                        End If
                    Next
                Next
            Catch ex As Exception
                ' A port closed or a form disposed between the look and the call: look again.
            End Try
        Loop
    End Sub
End Class
