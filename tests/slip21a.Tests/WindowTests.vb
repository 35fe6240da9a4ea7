''' <summary>
''' Exit, About and Help.
''' </summary>
<TestFixture>
Public Class WindowTests
    <Test>
    Public Sub ExitClosesTheOpenPortAndTheProgram()
        Fresh()
        Dim f1 = Forms.Form1
        Using pty As New PtyPair
            ' StartReceive opens the program's port on the pseudo-terminal, so Exit has an open
            ' port to close.
            StartReceive(pty)
            f1.MenuFileClose.PerformClick()
            Assert.IsFalse(f1.msSerialZ.IsOpen)
            ' Exit disposes the main window rather than only hiding it.
            Assert.IsTrue(f1.IsDisposed)
        End Using
    End Sub

    <Test>
    Public Sub AboutShowsTheAssembly()
        Fresh()
        Forms.Form1.mnuAbout.PerformClick()
        Dim f6 = Forms.Form6
        Assert.IsTrue(f6.Visible)
        ' The file name shown is the assembly name.
        Assert.AreEqual("File name: slip21a", f6.lblFile.Text)
        StringAssert.Contains("XBee", f6.lblDescription.Text)
        StringAssert.StartsWith("Ver. 21.1", f6.lblVer.Text)
        StringAssert.StartsWith("Copyright", f6.lblCopyright.Text)
    End Sub

    <Test>
    Public Sub HelpOpensAndCloses()
        Fresh()
        Forms.Form1.MenuHelp.PerformClick()
        Assert.IsTrue(Forms.Form9.Visible)
        StringAssert.Contains("Delete removes one record", Forms.Form9.txtHelp.Text)
        Forms.Form9.cmdClose.PerformClick()
        ' Close disposes Form9, so no instance of it is left among the open forms.
        Assert.IsFalse(Application.OpenForms.OfType(Of slip21a.Form9)().Any())
    End Sub
End Class
