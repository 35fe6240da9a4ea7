''' <summary>
''' The Alarm window's settings, and one mail when a received value passes a limit.
''' </summary>
<TestFixture>
Public Class AlarmTests
    ''' <summary>
    ''' Sets the mail server and one limit of device 1 in the Alarm window and saves them.
    ''' </summary>
    Private Shared Sub SaveAlarm(ByVal smtp As SmtpServer, ByVal column As Integer, ByVal limit As Single)
        ' The Alarm menu shows Forms.Form5, and its Save writes both files and closes the window.
        Forms.Form1.MenuAlarm.PerformClick()
        Dim f5 = Forms.Form5
        f5.txtTo.Text = "someone@example.org"
        f5.txtSMTP.Text = "127.0.0.1"
        f5.mtxPort.Text = CStr(smtp.PortNumber)
        ' Row 0 is device 1, and column picks which of its four limits is set.
        f5.DataGridView1.Rows(0).Cells(column).Value = limit
        f5.cmdSave.PerformClick()
    End Sub

    <Test>
    Public Sub APassedLimitSendsOneMailUntilReset()
        Fresh()
        SetupDevices()
        Using smtp As New SmtpServer
            SaveAlarm(smtp, 1, 25)
            ' Both records are cleared first, so the values asserted next can only come back from
            ' the files.
            Data = New SLIPSET
            rs232 = New RS232SET
            Restart()
            Assert.AreEqual({"127.0.0.1", "someone@example.org", CStr(smtp.PortNumber), "25"}, {Trim(Data.sSMTP), Trim(Data.sTo), CStr(Data.iPort), CStr(rs232.fAr(0, 0))})
            ' By the scale CorrectTests shows (601 counts read 20.5 degrees at a 500 mV offset),
            ' the counts 690 and 700 read Ar 30.9 and Lq 32.1, so the Ar upper limit of 25 is
            ' passed.
            Feed(Frame(&H40A0C001, 620, 690, 700, 330))
            Assert.AreEqual(1, smtp.Mails(1))
            StringAssert.Contains("Alarm UL Device:1 Ar 30.9", smtp.Text)
            StringAssert.Contains("To: someone@example.org", smtp.Text)
            Assert.AreEqual(Color.Red, Forms.Form1.tlbAlarm.ForeColor)
            StringAssert.Contains("Alarm UL Device:1 Ar 30.9", Forms.Form2.txtZigR.Text)
            ' The same reading again, with a second allowed for sending, must add no mail while
            ' the alarm stands.
            Feed(Frame(&H40A0C001, 620, 690, 700, 330))
            Threading.Thread.Sleep(1000)
            Assert.AreEqual(1, smtp.Mails(2))
            ' After Reset clears the alarm, the same reading sends a second mail.
            Forms.Form1.MenuAlarm.PerformClick()
            Forms.Form5.cmdReset.PerformClick()
            Assert.IsFalse(Forms.Form5.cmdReset.Enabled)
            Assert.AreNotEqual(Color.Red, Forms.Form1.tlbAlarm.ForeColor)
            Feed(Frame(&H40A0C001, 620, 690, 700, 330))
            Assert.AreEqual(2, smtp.Mails(2))
        End Using
    End Sub

    ' Device 1 reads Ar 30.9 and Lq 32.1 degrees.
    <TestCase(1, 25, "Alarm UL Device:1 Ar 30.9")>
    <TestCase(2, 35, "Alarm LL Device:1 Ar 30.9")>
    <TestCase(3, 30, "Alarm UL Device:1 Lq 32.1")>
    <TestCase(4, 40, "Alarm LL Device:1 Lq 32.1")>
    Public Sub EachLimitIsChecked(ByVal column As Integer, ByVal limit As Single, ByVal expected As String)
        Fresh()
        SetupDevices()
        Using smtp As New SmtpServer
            ' Columns 2 and 4 are lower limits, so 35 and 40, set above the readings, raise LL
            ' alarms.
            SaveAlarm(smtp, column, limit)
            Feed(Frame(&H40A0C001, 620, 690, 700, 330))
            StringAssert.Contains(expected, Forms.Form2.txtZigR.Text)
            Assert.AreEqual(1, smtp.Mails(1))
        End Using
    End Sub
End Class
