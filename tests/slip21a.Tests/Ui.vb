
''' <summary>
''' Drives the program as a user does: a fresh working folder, the program's default form
''' instances, its handlers, and answers to its modal dialogs (MsgBox, InputBox, file dialog).
''' </summary>
Friend Module Ui
    Friend Seen As New List(Of String)
    Private Answers As New Queue(Of String())
    Private WithEvents Pump As New Timer With {.Interval = 50, .Enabled = True}

    Friend ReadOnly Property Forms As slip21a.My.MyProject.MyForms
        Get
            Return slip21a.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' A new empty working folder with the shipped device file, and the main window loaded in it.
    ''' </summary>
    Friend Function Fresh() As String
        Dim sDir = Path.Combine(Path.GetTempPath(), "slip21a-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(sDir)
        File.Copy(Path.Combine(TestContext.CurrentContext.TestDirectory, "Slip21-Device.txt"), Path.Combine(sDir, "Slip21-Device.txt"))
        ChDir(sDir)
        Data = New SLIPSET
        rs232 = New RS232SET
        flagAlarm = False
        Restart()
        Return sDir
    End Function

    ''' <summary>
    ''' Ends every window and starts the main window again in the same folder. The start's
    ''' "Not found" message, when no slip file is there yet, is closed and forgotten.
    ''' </summary>
    Friend Sub Restart()
        FileClose()
        Answers.Clear()
        Seen.Clear()
        For Each p In GetType(slip21a.My.MyProject.MyForms).GetFields(BindingFlags.Instance Or BindingFlags.Public)
            Dim f = TryCast(p.GetValue(Forms), Form)
            If f IsNot Nothing Then f.Dispose()
        Next
        Forms.Form1.Show()
        Application.DoEvents()
        Seen.Clear()
    End Sub

    ''' <summary>
    ''' Queues the answer to the next modal dialog: the button to press, and the text to type first.
    ''' </summary>
    Friend Sub Answer(ByVal button As String, Optional ByVal text As String = Nothing)
        Answers.Enqueue({button, text})
    End Sub

    ''' <summary>
    ''' A slip file of SOKUTEI_R1 records with these yyMMddHHmm dates; record n reads n + 600
    ''' counts on every channel of every device.
    ''' </summary>
    Friend Sub WriteSlip(ByVal sPath As String, ParamArray dates() As Long)
        Dim r As New SOKUTEI_R1
        ReDim r.M(3, 3)
        FileOpen(9, sPath, OpenMode.Random, , , Len(r))
        For n = 1 To dates.Length
            r.iDate = dates(n - 1)
            For d = 0 To 3
                For c = 0 To 3
                    r.M(d, c) = n + 600
                Next
            Next
            FilePut(9, r, n)
        Next
        FileClose(9)
    End Sub

    Friend Function ReadDates(ByVal sPath As String) As Long()
        Dim r As New SOKUTEI_R1
        Dim dates As New List(Of Long)
        FileOpen(9, sPath, OpenMode.Random, , , Len(r))
        For n = 1 To CInt(LOF(9) / Len(r))
            FileGet(9, r, n)
            dates.Add(r.iDate)
        Next
        FileClose(9)
        Return dates.ToArray()
    End Function

    ''' <summary>
    ''' Setup > XBee with the shipped device file, then OK, as a user sets the devices up.
    ''' </summary>
    Friend Sub SetupDevices()
        Forms.Form1.MenuSetupXBee.PerformClick()
        Forms.Form7.cmdOK.PerformClick()
    End Sub

    ''' <summary>
    ''' File > Open of a slip file, answered in the file dialog.
    ''' </summary>
    Friend Sub OpenSlip(ByVal sPath As String)
        Answer("Open", Path.GetFullPath(sPath))
        Forms.Form1.MenuFileOpen.PerformClick()
        Seen.Clear()
    End Sub

    Friend Function CallPrivate(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(target, args)
    End Function

    Private Iterator Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        For Each c As Control In parent.Controls
            Yield c
            For Each d In AllControls(c)
                Yield d
            Next
        Next
    End Function

    ''' <summary>
    ''' A dialog with no queued answer is closed and noted, so that a test fails instead of waiting.
    ''' </summary>
    Private Sub Pump_Tick(sender As Object, e As EventArgs) Handles Pump.Tick
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Modal OrElse Not f.Visible Then Continue For
            Dim a = If(Answers.Count > 0, Answers.Dequeue(), {"unexpected", Nothing})
            Dim msg = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Seen.Add(If(msg Is Nothing, f.Text, CStr(msg.GetValue(f))))
            If a(1) IsNot Nothing Then
                AllControls(f).First(Function(c) c.Visible AndAlso TypeOf c Is TextBox OrElse
                    (c.GetType() Is GetType(ComboBox) AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown)).Text = a(1)
            End If
            Dim btn = AllControls(f).OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = a(0))
            If btn Is Nothing Then
                Seen.Add("unexpected")
                f.Close()
            Else
                btn.PerformClick()
            End If
            Return
        Next
    End Sub
End Module
