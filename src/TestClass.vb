''' <summary>
''' Holds a number and two messages with defaults; the three-argument constructor replaces all
''' three, including the private one.
''' </summary>
Public Class TestClass
    Public Number As Integer = 10
    Public Message As String = "こんにちは。"
    Private PrivateMessage As String = "はじめまして。"

    Public Sub New()

    End Sub


    Public Sub New(ByVal num As Integer,
                   ByVal msg As String,
                   ByVal pmsg As String)
        Number = num
        Message = msg
        PrivateMessage = pmsg
    End Sub

End Class
