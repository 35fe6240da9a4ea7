<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtSlip As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.txtSlip = New System.Windows.Forms.TextBox()
        Me.fraShow = New System.Windows.Forms.GroupBox()
        Me.txtShow = New System.Windows.Forms.TextBox()
        Me.cmdShow = New System.Windows.Forms.Button()
        Me.lblLatest = New System.Windows.Forms.Label()
        Me.lblLast = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFileNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFileClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransformToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuBasic = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSetupXBee = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuMeasure = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuXBee = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuMCU = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuAlarm = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCorrect = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuChart = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdMCU = New System.Windows.Forms.Button()
        Me.Dlog = New System.Windows.Forms.OpenFileDialog()
        Me.tmrClock = New System.Windows.Forms.Timer(Me.components)
        Me.tmrComp = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblTime = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblElapsed = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblStartTime = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.slblIdate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tlbAlarm = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.msSerialZ = New System.IO.Ports.SerialPort(Me.components)
        Me.lblM1 = New System.Windows.Forms.Label()
        Me.lblM2 = New System.Windows.Forms.Label()
        Me.lblM0 = New System.Windows.Forms.Label()
        Me.ckM0 = New System.Windows.Forms.CheckBox()
        Me.ckM1 = New System.Windows.Forms.CheckBox()
        Me.ckM2 = New System.Windows.Forms.CheckBox()
        Me.ckM3 = New System.Windows.Forms.CheckBox()
        Me.ckM4 = New System.Windows.Forms.CheckBox()
        Me.tmrList = New System.Windows.Forms.Timer(Me.components)
        Me.fraShow.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtSlip
        '
        Me.txtSlip.Font = New System.Drawing.Font("Lucida Console", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSlip.Location = New System.Drawing.Point(6, 38)
        Me.txtSlip.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSlip.MaxLength = 2147483647
        Me.txtSlip.Multiline = True
        Me.txtSlip.Name = "txtSlip"
        Me.txtSlip.ReadOnly = True
        Me.txtSlip.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtSlip.Size = New System.Drawing.Size(507, 167)
        Me.txtSlip.TabIndex = 2
        Me.txtSlip.WordWrap = False
        '
        'fraShow
        '
        Me.fraShow.Controls.Add(Me.txtShow)
        Me.fraShow.Controls.Add(Me.cmdShow)
        Me.fraShow.Controls.Add(Me.lblLatest)
        Me.fraShow.Controls.Add(Me.lblLast)
        Me.fraShow.Location = New System.Drawing.Point(1171, 50)
        Me.fraShow.Margin = New System.Windows.Forms.Padding(4)
        Me.fraShow.Name = "fraShow"
        Me.fraShow.Padding = New System.Windows.Forms.Padding(4)
        Me.fraShow.Size = New System.Drawing.Size(75, 175)
        Me.fraShow.TabIndex = 3
        Me.fraShow.TabStop = False
        Me.fraShow.Text = "Rec No"
        '
        'txtShow
        '
        Me.txtShow.Location = New System.Drawing.Point(9, 22)
        Me.txtShow.Margin = New System.Windows.Forms.Padding(2)
        Me.txtShow.Name = "txtShow"
        Me.txtShow.Size = New System.Drawing.Size(55, 22)
        Me.txtShow.TabIndex = 10
        Me.txtShow.Text = "525600"
        '
        'cmdShow
        '
        Me.cmdShow.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdShow.Location = New System.Drawing.Point(12, 131)
        Me.cmdShow.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdShow.Name = "cmdShow"
        Me.cmdShow.Size = New System.Drawing.Size(56, 30)
        Me.cmdShow.TabIndex = 0
        Me.cmdShow.Text = "Show"
        Me.cmdShow.UseVisualStyleBackColor = True
        '
        'lblLatest
        '
        Me.lblLatest.AutoSize = True
        Me.lblLatest.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLatest.Location = New System.Drawing.Point(9, 56)
        Me.lblLatest.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLatest.Name = "lblLatest"
        Me.lblLatest.Size = New System.Drawing.Size(55, 30)
        Me.lblLatest.TabIndex = 6
        Me.lblLatest.Text = "Latest: " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "65000"
        '
        'lblLast
        '
        Me.lblLast.AutoSize = True
        Me.lblLast.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLast.Location = New System.Drawing.Point(9, 94)
        Me.lblLast.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLast.Name = "lblLast"
        Me.lblLast.Size = New System.Drawing.Size(61, 15)
        Me.lblLast.TabIndex = 7
        Me.lblLast.Text = "Oldest : "
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.MenuSetup, Me.MenuMeasure, Me.MenuDelete, Me.MenuAlarm, Me.MenuCorrect, Me.mnuAbout, Me.MenuHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(573, 28)
        Me.MenuStrip1.TabIndex = 13
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFileNew, Me.MenuFileOpen, Me.MenuFileClose, Me.TransformToolStripMenuItem})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(44, 24)
        Me.mnuFile.Text = "File"
        '
        'MenuFileNew
        '
        Me.MenuFileNew.Name = "MenuFileNew"
        Me.MenuFileNew.Size = New System.Drawing.Size(152, 24)
        Me.MenuFileNew.Text = "New"
        '
        'MenuFileOpen
        '
        Me.MenuFileOpen.Name = "MenuFileOpen"
        Me.MenuFileOpen.Size = New System.Drawing.Size(152, 24)
        Me.MenuFileOpen.Text = "Open"
        '
        'MenuFileClose
        '
        Me.MenuFileClose.Name = "MenuFileClose"
        Me.MenuFileClose.Size = New System.Drawing.Size(152, 24)
        Me.MenuFileClose.Text = "Exit"
        '
        'TransformToolStripMenuItem
        '
        Me.TransformToolStripMenuItem.Name = "TransformToolStripMenuItem"
        Me.TransformToolStripMenuItem.Size = New System.Drawing.Size(152, 24)
        Me.TransformToolStripMenuItem.Text = "Transform"
        '
        'MenuSetup
        '
        Me.MenuSetup.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuBasic, Me.MenuSetupXBee})
        Me.MenuSetup.Name = "MenuSetup"
        Me.MenuSetup.Size = New System.Drawing.Size(59, 24)
        Me.MenuSetup.Text = "Setup"
        '
        'MenuBasic
        '
        Me.MenuBasic.Name = "MenuBasic"
        Me.MenuBasic.Size = New System.Drawing.Size(152, 24)
        Me.MenuBasic.Text = "Basic"
        '
        'MenuSetupXBee
        '
        Me.MenuSetupXBee.Name = "MenuSetupXBee"
        Me.MenuSetupXBee.Size = New System.Drawing.Size(152, 24)
        Me.MenuSetupXBee.Text = "XBee"
        '
        'MenuMeasure
        '
        Me.MenuMeasure.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuXBee, Me.MenuMCU})
        Me.MenuMeasure.Name = "MenuMeasure"
        Me.MenuMeasure.Size = New System.Drawing.Size(77, 24)
        Me.MenuMeasure.Text = "Measure"
        '
        'MenuXBee
        '
        Me.MenuXBee.Name = "MenuXBee"
        Me.MenuXBee.Size = New System.Drawing.Size(152, 24)
        Me.MenuXBee.Text = "XBee"
        '
        'MenuMCU
        '
        Me.MenuMCU.Name = "MenuMCU"
        Me.MenuMCU.Size = New System.Drawing.Size(152, 24)
        Me.MenuMCU.Text = "MCU"
        '
        'MenuDelete
        '
        Me.MenuDelete.Name = "MenuDelete"
        Me.MenuDelete.Size = New System.Drawing.Size(65, 24)
        Me.MenuDelete.Text = "Delete"
        '
        'MenuAlarm
        '
        Me.MenuAlarm.Name = "MenuAlarm"
        Me.MenuAlarm.Size = New System.Drawing.Size(61, 24)
        Me.MenuAlarm.Text = "Alarm"
        '
        'MenuCorrect
        '
        Me.MenuCorrect.Name = "MenuCorrect"
        Me.MenuCorrect.Size = New System.Drawing.Size(69, 24)
        Me.MenuCorrect.Text = "Correct"
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(62, 24)
        Me.mnuAbout.Text = "About"
        '
        'MenuHelp
        '
        Me.MenuHelp.Name = "MenuHelp"
        Me.MenuHelp.Size = New System.Drawing.Size(61, 24)
        Me.MenuHelp.Text = "Help1"
        '
        'MenuChart
        '
        Me.MenuChart.Name = "MenuChart"
        Me.MenuChart.Size = New System.Drawing.Size(52, 22)
        Me.MenuChart.Text = "Chart"
        '
        'cmdMCU
        '
        Me.cmdMCU.Enabled = False
        Me.cmdMCU.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdMCU.Location = New System.Drawing.Point(1171, 250)
        Me.cmdMCU.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdMCU.Name = "cmdMCU"
        Me.cmdMCU.Size = New System.Drawing.Size(75, 75)
        Me.cmdMCU.TabIndex = 15
        Me.cmdMCU.Text = "MCU" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Rec/Stop"
        Me.cmdMCU.UseVisualStyleBackColor = True
        '
        'Dlog
        '
        Me.Dlog.FileName = "OpenFileDialog1"
        '
        'tmrClock
        '
        '
        'tmrComp
        '
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblTime, Me.lblElapsed, Me.lblStartTime, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel1, Me.slblIdate, Me.tlbAlarm, Me.ToolStripProgressBar1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 217)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(573, 27)
        Me.StatusStrip1.TabIndex = 19
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblTime
        '
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(63, 22)
        Me.lblTime.Text = "23:59:59"
        '
        'lblElapsed
        '
        Me.lblElapsed.Name = "lblElapsed"
        Me.lblElapsed.Size = New System.Drawing.Size(82, 22)
        Me.lblElapsed.Text = "8600.00 [h]"
        '
        'lblStartTime
        '
        Me.lblStartTime.Name = "lblStartTime"
        Me.lblStartTime.Size = New System.Drawing.Size(96, 22)
        Me.lblStartTime.Text = "00:00 Dec/31"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(114, 22)
        Me.ToolStripStatusLabel3.Text = "CR: 2147483647"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(85, 22)
        Me.ToolStripStatusLabel1.Text = "Used: 100%"
        '
        'slblIdate
        '
        Me.slblIdate.Name = "slblIdate"
        Me.slblIdate.Size = New System.Drawing.Size(115, 22)
        Me.slblIdate.Text = "yymmddHHmm"
        '
        'tlbAlarm
        '
        Me.tlbAlarm.Name = "tlbAlarm"
        Me.tlbAlarm.Size = New System.Drawing.Size(49, 22)
        Me.tlbAlarm.Text = "Alarm"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Maximum = 10
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 21)
        Me.ToolStripProgressBar1.Step = 1
        '
        'msSerialZ
        '
        Me.msSerialZ.Handshake = System.IO.Ports.Handshake.RequestToSend
        '
        'lblM1
        '
        Me.lblM1.AutoSize = True
        Me.lblM1.Location = New System.Drawing.Point(1166, 375)
        Me.lblM1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblM1.Name = "lblM1"
        Me.lblM1.Size = New System.Drawing.Size(26, 15)
        Me.lblM1.TabIndex = 20
        Me.lblM1.Text = "M1"
        '
        'lblM2
        '
        Me.lblM2.AutoSize = True
        Me.lblM2.Location = New System.Drawing.Point(1166, 412)
        Me.lblM2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblM2.Name = "lblM2"
        Me.lblM2.Size = New System.Drawing.Size(26, 15)
        Me.lblM2.TabIndex = 21
        Me.lblM2.Text = "M2"
        '
        'lblM0
        '
        Me.lblM0.AutoSize = True
        Me.lblM0.Location = New System.Drawing.Point(1166, 338)
        Me.lblM0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblM0.Name = "lblM0"
        Me.lblM0.Size = New System.Drawing.Size(26, 15)
        Me.lblM0.TabIndex = 22
        Me.lblM0.Text = "M0"
        '
        'ckM0
        '
        Me.ckM0.AutoSize = True
        Me.ckM0.Location = New System.Drawing.Point(1171, 455)
        Me.ckM0.Name = "ckM0"
        Me.ckM0.Size = New System.Drawing.Size(45, 19)
        Me.ckM0.TabIndex = 23
        Me.ckM0.Text = "M0"
        Me.ckM0.UseVisualStyleBackColor = True
        '
        'ckM1
        '
        Me.ckM1.AutoSize = True
        Me.ckM1.Location = New System.Drawing.Point(1171, 480)
        Me.ckM1.Name = "ckM1"
        Me.ckM1.Size = New System.Drawing.Size(45, 19)
        Me.ckM1.TabIndex = 24
        Me.ckM1.Text = "M1"
        Me.ckM1.UseVisualStyleBackColor = True
        '
        'ckM2
        '
        Me.ckM2.AutoSize = True
        Me.ckM2.Location = New System.Drawing.Point(1171, 505)
        Me.ckM2.Name = "ckM2"
        Me.ckM2.Size = New System.Drawing.Size(45, 19)
        Me.ckM2.TabIndex = 25
        Me.ckM2.Text = "M2"
        Me.ckM2.UseVisualStyleBackColor = True
        '
        'ckM3
        '
        Me.ckM3.AutoSize = True
        Me.ckM3.Location = New System.Drawing.Point(1171, 530)
        Me.ckM3.Name = "ckM3"
        Me.ckM3.Size = New System.Drawing.Size(45, 19)
        Me.ckM3.TabIndex = 26
        Me.ckM3.Text = "M3"
        Me.ckM3.UseVisualStyleBackColor = True
        '
        'ckM4
        '
        Me.ckM4.AutoSize = True
        Me.ckM4.Location = New System.Drawing.Point(1171, 555)
        Me.ckM4.Name = "ckM4"
        Me.ckM4.Size = New System.Drawing.Size(45, 19)
        Me.ckM4.TabIndex = 27
        Me.ckM4.Text = "M4"
        Me.ckM4.UseVisualStyleBackColor = True
        '
        'tmrList
        '
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(573, 244)
        Me.Controls.Add(Me.ckM4)
        Me.Controls.Add(Me.ckM3)
        Me.Controls.Add(Me.ckM2)
        Me.Controls.Add(Me.ckM1)
        Me.Controls.Add(Me.ckM0)
        Me.Controls.Add(Me.lblM0)
        Me.Controls.Add(Me.lblM2)
        Me.Controls.Add(Me.lblM1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cmdMCU)
        Me.Controls.Add(Me.fraShow)
        Me.Controls.Add(Me.txtSlip)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.fraShow.ResumeLayout(False)
        Me.fraShow.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents fraShow As System.Windows.Forms.GroupBox
    Friend WithEvents cmdShow As System.Windows.Forms.Button
    Friend WithEvents lblLatest As System.Windows.Forms.Label
    Friend WithEvents lblLast As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdMCU As System.Windows.Forms.Button
    Friend WithEvents Dlog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MenuFileNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrClock As System.Windows.Forms.Timer
    Friend WithEvents tmrComp As System.Windows.Forms.Timer
    Friend WithEvents MenuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtShow As System.Windows.Forms.TextBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MenuChart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msSerialZ As System.IO.Ports.SerialPort
    Friend WithEvents lblTime As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblElapsed As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblStartTime As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MenuAlarm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFileClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlbAlarm As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TransformToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents slblIdate As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblM1 As System.Windows.Forms.Label
    Friend WithEvents lblM2 As System.Windows.Forms.Label
    Friend WithEvents lblM0 As System.Windows.Forms.Label
    Friend WithEvents MenuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCorrect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMeasure As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuXBee As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMCU As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBasic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSetupXBee As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrList As System.Windows.Forms.Timer
    Friend WithEvents ckM0 As System.Windows.Forms.CheckBox
    Friend WithEvents ckM1 As System.Windows.Forms.CheckBox
    Friend WithEvents ckM2 As System.Windows.Forms.CheckBox
    Friend WithEvents ckM3 As System.Windows.Forms.CheckBox
    Friend WithEvents ckM4 As System.Windows.Forms.CheckBox

End Class
