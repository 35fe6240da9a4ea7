''' <summary>
''' Simple dialog closed by its Close button; one link-click handler opens a web page in the default
''' browser through the shell.
''' </summary>
Public Class Form6

    Private Sub lblLink_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub lblLinkBlog_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

        System.Diagnostics.Process.Start("http://blog.example/")


    End Sub

    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        Me.Close()

    End Sub
End Class
