''' <summary>
''' Shows a window whose only code closes it from its Close button.
''' </summary>
Public Class Form9
    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
