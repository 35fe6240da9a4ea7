''' <summary>
''' Starts and stops reception on Form1's serial port msSerialZ. While the port is open, controls on
''' Form1, Form3 and Form7 are locked so they cannot be used. cmdCOM_Click turns reception on when
''' the port is closed and off when it is open. RecIni1 locks the controls, and XBeeClose undoes
''' both that and the menu changes made when opening. This pairing is why a failed Open also ends in
''' XBeeClose.
''' </summary>
Public Class Form2

    Private Sub cmdHide_Click(sender As System.Object, e As System.EventArgs) Handles cmdHide.Click
        ' Hiding leaves the port and timers as they are, so reception continues while the form is
        ' out of sight.
        Hide()
        Form1.MenuXBee.Enabled = True
    End Sub

    Private Sub cmdCOM_Click(sender As System.Object, e As System.EventArgs) Handles cmdCOM.Click
        If Form1.msSerialZ.IsOpen = True Then
            XBeeClose()
        Else
            ' The port name is read from rs232.sComZ on every open, so a change made while closed
            ' takes effect on the next click.
            Form1.msSerialZ.PortName = rs232.sComZ

            Form7.lstCOMz.Enabled = False
            lblZig.Text = "Clicked at " & Format(Now, "HH:mm:ss") & ". Wait for a sampling time at least"
            Form1.tmrClock.Enabled = True
            vStart = Now()
            Form1.lblStartTime.Text = Format(vStart, "HH:mm MMM/dd")
            Form1.cmdMCU.Enabled = False
            OldBee = Now()
            Form1.MenuXBee.Enabled = False
            Form1.MenuSetupXBee.Enabled = False
            ' Controls are locked before Open is tried, so the Catch path can rely on XBeeClose to
            ' unlock them again.
            RecIni1()
            Try
                Form1.msSerialZ.Open()
                cmdCOM.BackColor = Color.LightCoral
            Catch ex As Exception
                MsgBox(ex.Message & " cmdCOM")
                XBeeClose()
                Exit Sub
            End Try
            ' The list timer starts only after Open succeeds, because the Catch path exits before
            ' reaching it.
            Form1.tmrList.Enabled = True
        End If
    End Sub

    Private Sub RecIni1()
        Form1.fraShow.Enabled = False
        Form3.cmdDraw.Enabled = False
        Form1.mnuFile.Enabled = False
        Form1.MenuSetup.Enabled = False
        Form1.MenuDelete.Enabled = False
    End Sub
    Private Sub RecIni2()
        Form1.fraShow.Enabled = True
        Form3.cmdDraw.Enabled = True
        Form1.mnuFile.Enabled = True
        Form1.MenuSetup.Enabled = True
        Form1.MenuDelete.Enabled = True
    End Sub

    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        If Form1.msSerialZ.IsOpen = True Then
            XBeeClose()
        End If
        Close()
        Form1.MenuXBee.Enabled = True
    End Sub

    Private Sub XBeeClose()
        Form7.lstCOMz.Enabled = True
        Form1.msSerialZ.Close()
        cmdCOM.BackColor = Color.LightCyan
        lblZig.Text = "Receive"
        Form1.tmrClock.Enabled = False
        Form1.tmrList.Enabled = False
        Form1.MenuXBee.Enabled = True
        Form1.MenuSetupXBee.Enabled = True
        RecIni2()
    End Sub
End Class
