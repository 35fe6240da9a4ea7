<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form4
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cmdSaveParm = New System.Windows.Forms.Button()
        Me.txtIdle = New System.Windows.Forms.TextBox()
        Me.ckFlat = New System.Windows.Forms.CheckBox()
        Me.lstCOM = New System.Windows.Forms.ListBox()
        Me.optCR = New System.Windows.Forms.RadioButton()
        Me.optCRLF = New System.Windows.Forms.RadioButton()
        Me.optLF = New System.Windows.Forms.RadioButton()
        Me.lstFlow = New System.Windows.Forms.ListBox()
        Me.lstGain = New System.Windows.Forms.ListBox()
        Me.txtK = New System.Windows.Forms.TextBox()
        Me.cmdOpen = New System.Windows.Forms.Button()
        Me.cmdRun = New System.Windows.Forms.Button()
        Me.cmdOut = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.lblVolt = New System.Windows.Forms.Label()
        Me.txtGain = New System.Windows.Forms.TextBox()
        Me.grpGain = New System.Windows.Forms.GroupBox()
        Me.lblM4 = New System.Windows.Forms.Label()
        Me.lblM3 = New System.Windows.Forms.Label()
        Me.lblM2 = New System.Windows.Forms.Label()
        Me.lblM1 = New System.Windows.Forms.Label()
        Me.txtADC = New System.Windows.Forms.TextBox()
        Me.lstADC = New System.Windows.Forms.ListBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lblIdle = New System.Windows.Forms.Label()
        Me.lblCOM = New System.Windows.Forms.Label()
        Me.lblFlow = New System.Windows.Forms.Label()
        Me.fraDelimiter = New System.Windows.Forms.GroupBox()
        Me.fraSpeed = New System.Windows.Forms.GroupBox()
        Me.opt19200 = New System.Windows.Forms.RadioButton()
        Me.opt9600 = New System.Windows.Forms.RadioButton()
        Me.opt4800 = New System.Windows.Forms.RadioButton()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.lblH8 = New System.Windows.Forms.Label()
        Me.lblTimeDiv = New System.Windows.Forms.Label()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.lblSending = New System.Windows.Forms.Label()
        Me.txtOutData = New System.Windows.Forms.TextBox()
        Me.fraVolt = New System.Windows.Forms.GroupBox()
        Me.lstVolt = New System.Windows.Forms.ListBox()
        Me.optCH2 = New System.Windows.Forms.RadioButton()
        Me.optCH1 = New System.Windows.Forms.RadioButton()
        Me.lstH8 = New System.Windows.Forms.ListBox()
        Me.lstCQ = New System.Windows.Forms.ListBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.lblMeas = New System.Windows.Forms.Label()
        Me.lstMeas = New System.Windows.Forms.ListBox()
        Me.lblSampling = New System.Windows.Forms.Label()
        Me.txtSampling = New System.Windows.Forms.MaskedTextBox()
        Me.lstSampling = New System.Windows.Forms.ListBox()
        Me.txtInputData = New System.Windows.Forms.TextBox()
        Me.tmrClock = New System.Windows.Forms.Timer(Me.components)
        Me.tmr1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblTime = New System.Windows.Forms.Label()
        Me.lblElapsed = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblStartTime = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmdHide = New System.Windows.Forms.Button()
        Me.msSerial = New System.IO.Ports.SerialPort(Me.components)
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.grpGain.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.fraDelimiter.SuspendLayout()
        Me.fraSpeed.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.fraVolt.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdSaveParm
        '
        Me.cmdSaveParm.Location = New System.Drawing.Point(160, 48)
        Me.cmdSaveParm.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.cmdSaveParm.Name = "cmdSaveParm"
        Me.cmdSaveParm.Size = New System.Drawing.Size(48, 24)
        Me.cmdSaveParm.TabIndex = 0
        Me.cmdSaveParm.Text = "Save"
        Me.cmdSaveParm.UseVisualStyleBackColor = True
        '
        'txtIdle
        '
        Me.txtIdle.Location = New System.Drawing.Point(14, 84)
        Me.txtIdle.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txtIdle.Name = "txtIdle"
        Me.txtIdle.Size = New System.Drawing.Size(32, 19)
        Me.txtIdle.TabIndex = 1
        '
        'ckFlat
        '
        Me.ckFlat.AutoSize = True
        Me.ckFlat.Location = New System.Drawing.Point(96, 4)
        Me.ckFlat.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ckFlat.Name = "ckFlat"
        Me.ckFlat.Size = New System.Drawing.Size(58, 28)
        Me.ckFlat.TabIndex = 4
        Me.ckFlat.Text = "SYNC " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[min]"
        Me.ckFlat.UseVisualStyleBackColor = True
        '
        'lstCOM
        '
        Me.lstCOM.FormattingEnabled = True
        Me.lstCOM.ItemHeight = 12
        Me.lstCOM.Location = New System.Drawing.Point(164, 18)
        Me.lstCOM.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.lstCOM.Name = "lstCOM"
        Me.lstCOM.Size = New System.Drawing.Size(57, 40)
        Me.lstCOM.TabIndex = 5
        '
        'optCR
        '
        Me.optCR.AutoSize = True
        Me.optCR.Location = New System.Drawing.Point(14, 25)
        Me.optCR.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.optCR.Name = "optCR"
        Me.optCR.Size = New System.Drawing.Size(39, 16)
        Me.optCR.TabIndex = 10
        Me.optCR.TabStop = True
        Me.optCR.Text = "CR"
        Me.optCR.UseVisualStyleBackColor = True
        '
        'optCRLF
        '
        Me.optCRLF.AutoSize = True
        Me.optCRLF.Location = New System.Drawing.Point(14, 43)
        Me.optCRLF.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.optCRLF.Name = "optCRLF"
        Me.optCRLF.Size = New System.Drawing.Size(52, 16)
        Me.optCRLF.TabIndex = 11
        Me.optCRLF.TabStop = True
        Me.optCRLF.Text = "CRLF"
        Me.optCRLF.UseVisualStyleBackColor = True
        '
        'optLF
        '
        Me.optLF.AutoSize = True
        Me.optLF.Location = New System.Drawing.Point(14, 60)
        Me.optLF.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.optLF.Name = "optLF"
        Me.optLF.Size = New System.Drawing.Size(36, 16)
        Me.optLF.TabIndex = 12
        Me.optLF.TabStop = True
        Me.optLF.Text = "LF"
        Me.optLF.UseVisualStyleBackColor = True
        '
        'lstFlow
        '
        Me.lstFlow.FormattingEnabled = True
        Me.lstFlow.ItemHeight = 12
        Me.lstFlow.Location = New System.Drawing.Point(164, 74)
        Me.lstFlow.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.lstFlow.Name = "lstFlow"
        Me.lstFlow.Size = New System.Drawing.Size(57, 28)
        Me.lstFlow.TabIndex = 13
        '
        'lstGain
        '
        Me.lstGain.FormattingEnabled = True
        Me.lstGain.ItemHeight = 12
        Me.lstGain.Items.AddRange(New Object() {"1.0", "1.0", "1.0", "1.0"})
        Me.lstGain.Location = New System.Drawing.Point(26, 40)
        Me.lstGain.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.lstGain.Name = "lstGain"
        Me.lstGain.Size = New System.Drawing.Size(41, 52)
        Me.lstGain.TabIndex = 14
        '
        'txtK
        '
        Me.txtK.Location = New System.Drawing.Point(26, 16)
        Me.txtK.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txtK.Name = "txtK"
        Me.txtK.Size = New System.Drawing.Size(41, 19)
        Me.txtK.TabIndex = 15
        '
        'cmdOpen
        '
        Me.cmdOpen.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOpen.Location = New System.Drawing.Point(160, 80)
        Me.cmdOpen.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.Size = New System.Drawing.Size(48, 24)
        Me.cmdOpen.TabIndex = 16
        Me.cmdOpen.Text = "COMX"
        Me.cmdOpen.UseVisualStyleBackColor = True
        '
        'cmdRun
        '
        Me.cmdRun.Location = New System.Drawing.Point(160, 112)
        Me.cmdRun.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.cmdRun.Name = "cmdRun"
        Me.cmdRun.Size = New System.Drawing.Size(48, 24)
        Me.cmdRun.TabIndex = 17
        Me.cmdRun.Text = "Run"
        Me.cmdRun.UseVisualStyleBackColor = True
        '
        'cmdOut
        '
        Me.cmdOut.Location = New System.Drawing.Point(104, 4)
        Me.cmdOut.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.cmdOut.Name = "cmdOut"
        Me.cmdOut.Size = New System.Drawing.Size(48, 18)
        Me.cmdOut.TabIndex = 18
        Me.cmdOut.Text = "Out"
        Me.cmdOut.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(5, 176)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(243, 144)
        Me.TabControl1.TabIndex = 19
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.lblVolt)
        Me.TabPage4.Controls.Add(Me.txtGain)
        Me.TabPage4.Controls.Add(Me.grpGain)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(235, 118)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Gain"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'lblVolt
        '
        Me.lblVolt.AutoSize = True
        Me.lblVolt.Location = New System.Drawing.Point(136, 4)
        Me.lblVolt.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblVolt.Name = "lblVolt"
        Me.lblVolt.Size = New System.Drawing.Size(55, 36)
        Me.lblVolt.TabIndex = 3
        Me.lblVolt.Text = "Corrected" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Volt " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(1/Gain)"
        '
        'txtGain
        '
        Me.txtGain.Location = New System.Drawing.Point(136, 44)
        Me.txtGain.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txtGain.Multiline = True
        Me.txtGain.Name = "txtGain"
        Me.txtGain.Size = New System.Drawing.Size(73, 69)
        Me.txtGain.TabIndex = 0
        '
        'grpGain
        '
        Me.grpGain.Controls.Add(Me.lblM4)
        Me.grpGain.Controls.Add(Me.lblM3)
        Me.grpGain.Controls.Add(Me.lblM2)
        Me.grpGain.Controls.Add(Me.lblM1)
        Me.grpGain.Controls.Add(Me.txtADC)
        Me.grpGain.Controls.Add(Me.lstADC)
        Me.grpGain.Controls.Add(Me.lstGain)
        Me.grpGain.Controls.Add(Me.txtK)
        Me.grpGain.Location = New System.Drawing.Point(8, 4)
        Me.grpGain.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.grpGain.Name = "grpGain"
        Me.grpGain.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.grpGain.Size = New System.Drawing.Size(116, 98)
        Me.grpGain.TabIndex = 2
        Me.grpGain.TabStop = False
        Me.grpGain.Text = "Gain && ADCoffset"
        '
        'lblM4
        '
        Me.lblM4.AutoSize = True
        Me.lblM4.Location = New System.Drawing.Point(5, 78)
        Me.lblM4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblM4.Name = "lblM4"
        Me.lblM4.Size = New System.Drawing.Size(20, 12)
        Me.lblM4.TabIndex = 34
        Me.lblM4.Text = "M4"
        '
        'lblM3
        '
        Me.lblM3.AutoSize = True
        Me.lblM3.Location = New System.Drawing.Point(5, 66)
        Me.lblM3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblM3.Name = "lblM3"
        Me.lblM3.Size = New System.Drawing.Size(20, 12)
        Me.lblM3.TabIndex = 33
        Me.lblM3.Text = "M3"
        '
        'lblM2
        '
        Me.lblM2.AutoSize = True
        Me.lblM2.Location = New System.Drawing.Point(5, 54)
        Me.lblM2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblM2.Name = "lblM2"
        Me.lblM2.Size = New System.Drawing.Size(20, 12)
        Me.lblM2.TabIndex = 32
        Me.lblM2.Text = "M2"
        '
        'lblM1
        '
        Me.lblM1.AutoSize = True
        Me.lblM1.Location = New System.Drawing.Point(5, 42)
        Me.lblM1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblM1.Name = "lblM1"
        Me.lblM1.Size = New System.Drawing.Size(20, 12)
        Me.lblM1.TabIndex = 31
        Me.lblM1.Text = "M1"
        '
        'txtADC
        '
        Me.txtADC.Location = New System.Drawing.Point(70, 17)
        Me.txtADC.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txtADC.Name = "txtADC"
        Me.txtADC.Size = New System.Drawing.Size(33, 19)
        Me.txtADC.TabIndex = 30
        '
        'lstADC
        '
        Me.lstADC.FormattingEnabled = True
        Me.lstADC.ItemHeight = 12
        Me.lstADC.Items.AddRange(New Object() {"400", "400", "400", "400"})
        Me.lstADC.Location = New System.Drawing.Point(70, 40)
        Me.lstADC.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.lstADC.Name = "lstADC"
        Me.lstADC.Size = New System.Drawing.Size(33, 52)
        Me.lstADC.TabIndex = 16
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lblIdle)
        Me.TabPage1.Controls.Add(Me.lblCOM)
        Me.TabPage1.Controls.Add(Me.lblFlow)
        Me.TabPage1.Controls.Add(Me.fraDelimiter)
        Me.TabPage1.Controls.Add(Me.fraSpeed)
        Me.TabPage1.Controls.Add(Me.lstFlow)
        Me.TabPage1.Controls.Add(Me.lstCOM)
        Me.TabPage1.Controls.Add(Me.txtIdle)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabPage1.Size = New System.Drawing.Size(235, 118)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "COM"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'lblIdle
        '
        Me.lblIdle.AutoSize = True
        Me.lblIdle.Location = New System.Drawing.Point(12, 70)
        Me.lblIdle.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblIdle.Name = "lblIdle"
        Me.lblIdle.Size = New System.Drawing.Size(50, 12)
        Me.lblIdle.TabIndex = 17
        Me.lblIdle.Text = "Idle [ms]"
        '
        'lblCOM
        '
        Me.lblCOM.AutoSize = True
        Me.lblCOM.Location = New System.Drawing.Point(164, 4)
        Me.lblCOM.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblCOM.Name = "lblCOM"
        Me.lblCOM.Size = New System.Drawing.Size(30, 12)
        Me.lblCOM.TabIndex = 16
        Me.lblCOM.Text = "COM"
        '
        'lblFlow
        '
        Me.lblFlow.AutoSize = True
        Me.lblFlow.Location = New System.Drawing.Point(164, 60)
        Me.lblFlow.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFlow.Name = "lblFlow"
        Me.lblFlow.Size = New System.Drawing.Size(29, 12)
        Me.lblFlow.TabIndex = 15
        Me.lblFlow.Text = "Flow"
        '
        'fraDelimiter
        '
        Me.fraDelimiter.Controls.Add(Me.optCR)
        Me.fraDelimiter.Controls.Add(Me.optCRLF)
        Me.fraDelimiter.Controls.Add(Me.optLF)
        Me.fraDelimiter.Location = New System.Drawing.Point(84, 4)
        Me.fraDelimiter.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.fraDelimiter.Name = "fraDelimiter"
        Me.fraDelimiter.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.fraDelimiter.Size = New System.Drawing.Size(69, 80)
        Me.fraDelimiter.TabIndex = 14
        Me.fraDelimiter.TabStop = False
        Me.fraDelimiter.Text = "Sending delimiter"
        '
        'fraSpeed
        '
        Me.fraSpeed.Controls.Add(Me.opt19200)
        Me.fraSpeed.Controls.Add(Me.opt9600)
        Me.fraSpeed.Controls.Add(Me.opt4800)
        Me.fraSpeed.Location = New System.Drawing.Point(7, 4)
        Me.fraSpeed.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.fraSpeed.Name = "fraSpeed"
        Me.fraSpeed.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.fraSpeed.Size = New System.Drawing.Size(67, 64)
        Me.fraSpeed.TabIndex = 0
        Me.fraSpeed.TabStop = False
        Me.fraSpeed.Text = "Speed"
        '
        'opt19200
        '
        Me.opt19200.AutoSize = True
        Me.opt19200.Location = New System.Drawing.Point(13, 48)
        Me.opt19200.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.opt19200.Name = "opt19200"
        Me.opt19200.Size = New System.Drawing.Size(53, 16)
        Me.opt19200.TabIndex = 2
        Me.opt19200.TabStop = True
        Me.opt19200.Text = "19200"
        Me.opt19200.UseVisualStyleBackColor = True
        '
        'opt9600
        '
        Me.opt9600.AutoSize = True
        Me.opt9600.Location = New System.Drawing.Point(14, 32)
        Me.opt9600.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.opt9600.Name = "opt9600"
        Me.opt9600.Size = New System.Drawing.Size(47, 16)
        Me.opt9600.TabIndex = 1
        Me.opt9600.TabStop = True
        Me.opt9600.Text = "9600"
        Me.opt9600.UseVisualStyleBackColor = True
        '
        'opt4800
        '
        Me.opt4800.AutoSize = True
        Me.opt4800.Location = New System.Drawing.Point(14, 16)
        Me.opt4800.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.opt4800.Name = "opt4800"
        Me.opt4800.Size = New System.Drawing.Size(47, 16)
        Me.opt4800.TabIndex = 0
        Me.opt4800.TabStop = True
        Me.opt4800.Text = "4800"
        Me.opt4800.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.lblH8)
        Me.TabPage2.Controls.Add(Me.lblTimeDiv)
        Me.TabPage2.Controls.Add(Me.cmdOut)
        Me.TabPage2.Controls.Add(Me.cmdClear)
        Me.TabPage2.Controls.Add(Me.lblSending)
        Me.TabPage2.Controls.Add(Me.txtOutData)
        Me.TabPage2.Controls.Add(Me.fraVolt)
        Me.TabPage2.Controls.Add(Me.lstH8)
        Me.TabPage2.Controls.Add(Me.lstCQ)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabPage2.Size = New System.Drawing.Size(235, 118)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Check"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'lblH8
        '
        Me.lblH8.AutoSize = True
        Me.lblH8.Location = New System.Drawing.Point(160, 4)
        Me.lblH8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblH8.Name = "lblH8"
        Me.lblH8.Size = New System.Drawing.Size(55, 12)
        Me.lblH8.TabIndex = 10
        Me.lblH8.Text = "H8-Query"
        '
        'lblTimeDiv
        '
        Me.lblTimeDiv.AutoSize = True
        Me.lblTimeDiv.Location = New System.Drawing.Point(160, 48)
        Me.lblTimeDiv.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTimeDiv.Name = "lblTimeDiv"
        Me.lblTimeDiv.Size = New System.Drawing.Size(64, 12)
        Me.lblTimeDiv.TabIndex = 9
        Me.lblTimeDiv.Text = "DSO-Query"
        '
        'cmdClear
        '
        Me.cmdClear.Location = New System.Drawing.Point(55, 4)
        Me.cmdClear.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(40, 18)
        Me.cmdClear.TabIndex = 21
        Me.cmdClear.Text = "Clear"
        Me.cmdClear.UseVisualStyleBackColor = True
        '
        'lblSending
        '
        Me.lblSending.AutoSize = True
        Me.lblSending.Location = New System.Drawing.Point(4, 11)
        Me.lblSending.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSending.Name = "lblSending"
        Me.lblSending.Size = New System.Drawing.Size(45, 12)
        Me.lblSending.TabIndex = 8
        Me.lblSending.Text = "Sending"
        '
        'txtOutData
        '
        Me.txtOutData.Location = New System.Drawing.Point(4, 26)
        Me.txtOutData.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txtOutData.Multiline = True
        Me.txtOutData.Name = "txtOutData"
        Me.txtOutData.Size = New System.Drawing.Size(153, 18)
        Me.txtOutData.TabIndex = 20
        '
        'fraVolt
        '
        Me.fraVolt.Controls.Add(Me.lstVolt)
        Me.fraVolt.Controls.Add(Me.optCH2)
        Me.fraVolt.Controls.Add(Me.optCH1)
        Me.fraVolt.Location = New System.Drawing.Point(12, 46)
        Me.fraVolt.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.fraVolt.Name = "fraVolt"
        Me.fraVolt.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.fraVolt.Size = New System.Drawing.Size(124, 56)
        Me.fraVolt.TabIndex = 6
        Me.fraVolt.TabStop = False
        Me.fraVolt.Text = "DSO Volt"
        '
        'lstVolt
        '
        Me.lstVolt.FormattingEnabled = True
        Me.lstVolt.ItemHeight = 12
        Me.lstVolt.Location = New System.Drawing.Point(8, 14)
        Me.lstVolt.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.lstVolt.Name = "lstVolt"
        Me.lstVolt.Size = New System.Drawing.Size(62, 40)
        Me.lstVolt.TabIndex = 3
        '
        'optCH2
        '
        Me.optCH2.AutoSize = True
        Me.optCH2.Location = New System.Drawing.Point(76, 36)
        Me.optCH2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.optCH2.Name = "optCH2"
        Me.optCH2.Size = New System.Drawing.Size(45, 16)
        Me.optCH2.TabIndex = 2
        Me.optCH2.TabStop = True
        Me.optCH2.Text = "CH2"
        Me.optCH2.UseVisualStyleBackColor = True
        '
        'optCH1
        '
        Me.optCH1.AutoSize = True
        Me.optCH1.Location = New System.Drawing.Point(76, 16)
        Me.optCH1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.optCH1.Name = "optCH1"
        Me.optCH1.Size = New System.Drawing.Size(45, 16)
        Me.optCH1.TabIndex = 1
        Me.optCH1.TabStop = True
        Me.optCH1.Text = "CH1"
        Me.optCH1.UseVisualStyleBackColor = True
        '
        'lstH8
        '
        Me.lstH8.FormattingEnabled = True
        Me.lstH8.ItemHeight = 12
        Me.lstH8.Location = New System.Drawing.Point(160, 18)
        Me.lstH8.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.lstH8.Name = "lstH8"
        Me.lstH8.Size = New System.Drawing.Size(69, 28)
        Me.lstH8.TabIndex = 5
        '
        'lstCQ
        '
        Me.lstCQ.FormattingEnabled = True
        Me.lstCQ.ItemHeight = 12
        Me.lstCQ.Location = New System.Drawing.Point(160, 62)
        Me.lstCQ.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.lstCQ.Name = "lstCQ"
        Me.lstCQ.Size = New System.Drawing.Size(69, 40)
        Me.lstCQ.TabIndex = 4
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.lblMeas)
        Me.TabPage3.Controls.Add(Me.lstMeas)
        Me.TabPage3.Controls.Add(Me.lblSampling)
        Me.TabPage3.Controls.Add(Me.txtSampling)
        Me.TabPage3.Controls.Add(Me.lstSampling)
        Me.TabPage3.Controls.Add(Me.ckFlat)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(235, 118)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Period"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'lblMeas
        '
        Me.lblMeas.AutoSize = True
        Me.lblMeas.Location = New System.Drawing.Point(160, 4)
        Me.lblMeas.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblMeas.Name = "lblMeas"
        Me.lblMeas.Size = New System.Drawing.Size(48, 24)
        Me.lblMeas.TabIndex = 27
        Me.lblMeas.Text = "Measure" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ments "
        '
        'lstMeas
        '
        Me.lstMeas.FormattingEnabled = True
        Me.lstMeas.ItemHeight = 12
        Me.lstMeas.Location = New System.Drawing.Point(160, 32)
        Me.lstMeas.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.lstMeas.Name = "lstMeas"
        Me.lstMeas.Size = New System.Drawing.Size(47, 52)
        Me.lstMeas.TabIndex = 26
        '
        'lblSampling
        '
        Me.lblSampling.AutoSize = True
        Me.lblSampling.Location = New System.Drawing.Point(10, 20)
        Me.lblSampling.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSampling.Name = "lblSampling"
        Me.lblSampling.Size = New System.Drawing.Size(66, 36)
        Me.lblSampling.TabIndex = 6
        Me.lblSampling.Text = "Immediate" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "sampling" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "period [min]"
        '
        'txtSampling
        '
        Me.txtSampling.Location = New System.Drawing.Point(13, 58)
        Me.txtSampling.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txtSampling.Mask = "99999"
        Me.txtSampling.Name = "txtSampling"
        Me.txtSampling.Size = New System.Drawing.Size(45, 19)
        Me.txtSampling.TabIndex = 5
        Me.txtSampling.ValidatingType = GetType(Integer)
        '
        'lstSampling
        '
        Me.lstSampling.FormattingEnabled = True
        Me.lstSampling.ItemHeight = 12
        Me.lstSampling.Location = New System.Drawing.Point(96, 32)
        Me.lstSampling.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.lstSampling.Name = "lstSampling"
        Me.lstSampling.Size = New System.Drawing.Size(48, 52)
        Me.lstSampling.TabIndex = 1
        '
        'txtInputData
        '
        Me.txtInputData.Location = New System.Drawing.Point(5, 38)
        Me.txtInputData.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txtInputData.Multiline = True
        Me.txtInputData.Name = "txtInputData"
        Me.txtInputData.ReadOnly = True
        Me.txtInputData.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtInputData.Size = New System.Drawing.Size(141, 109)
        Me.txtInputData.TabIndex = 0
        '
        'tmrClock
        '
        '
        'tmr1
        '
        '
        'lblTime
        '
        Me.lblTime.AutoSize = True
        Me.lblTime.Location = New System.Drawing.Point(8, 23)
        Me.lblTime.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(45, 12)
        Me.lblTime.TabIndex = 23
        Me.lblTime.Text = "23:59:59"
        '
        'lblElapsed
        '
        Me.lblElapsed.AutoSize = True
        Me.lblElapsed.Location = New System.Drawing.Point(64, 23)
        Me.lblElapsed.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblElapsed.Name = "lblElapsed"
        Me.lblElapsed.Size = New System.Drawing.Size(61, 12)
        Me.lblElapsed.TabIndex = 24
        Me.lblElapsed.Text = "8600.00 [h]"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStartTime})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 321)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 11, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(258, 23)
        Me.StatusStrip1.TabIndex = 28
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblStartTime
        '
        Me.lblStartTime.Name = "lblStartTime"
        Me.lblStartTime.Size = New System.Drawing.Size(68, 18)
        Me.lblStartTime.Text = "StartTime"
        '
        'cmdHide
        '
        Me.cmdHide.Location = New System.Drawing.Point(160, 144)
        Me.cmdHide.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.cmdHide.Name = "cmdHide"
        Me.cmdHide.Size = New System.Drawing.Size(48, 24)
        Me.cmdHide.TabIndex = 29
        Me.cmdHide.Text = "Hide"
        Me.cmdHide.UseVisualStyleBackColor = True
        '
        'msSerial
        '
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(160, 16)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(48, 24)
        Me.cmdClose.TabIndex = 30
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'Form4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(258, 344)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdHide)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.lblElapsed)
        Me.Controls.Add(Me.lblTime)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdOpen)
        Me.Controls.Add(Me.cmdRun)
        Me.Controls.Add(Me.txtInputData)
        Me.Controls.Add(Me.cmdSaveParm)
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.MaximizeBox = False
        Me.Name = "Form4"
        Me.Text = "Form4"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.grpGain.ResumeLayout(False)
        Me.grpGain.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.fraDelimiter.ResumeLayout(False)
        Me.fraDelimiter.PerformLayout()
        Me.fraSpeed.ResumeLayout(False)
        Me.fraSpeed.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.fraVolt.ResumeLayout(False)
        Me.fraVolt.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmdSaveParm As System.Windows.Forms.Button
    Friend WithEvents txtIdle As System.Windows.Forms.TextBox
    Friend WithEvents ckFlat As System.Windows.Forms.CheckBox
    Friend WithEvents lstCOM As System.Windows.Forms.ListBox
    Friend WithEvents optCR As System.Windows.Forms.RadioButton
    Friend WithEvents optCRLF As System.Windows.Forms.RadioButton
    Friend WithEvents optLF As System.Windows.Forms.RadioButton
    Friend WithEvents lstFlow As System.Windows.Forms.ListBox
    Friend WithEvents lstGain As System.Windows.Forms.ListBox
    Friend WithEvents txtK As System.Windows.Forms.TextBox
    Friend WithEvents cmdOpen As System.Windows.Forms.Button
    Friend WithEvents cmdRun As System.Windows.Forms.Button
    Friend WithEvents cmdOut As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents fraSpeed As System.Windows.Forms.GroupBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtOutData As System.Windows.Forms.TextBox
    Friend WithEvents txtInputData As System.Windows.Forms.TextBox
    Friend WithEvents optCH2 As System.Windows.Forms.RadioButton
    Friend WithEvents optCH1 As System.Windows.Forms.RadioButton
    Friend WithEvents lstVolt As System.Windows.Forms.ListBox
    Friend WithEvents lstCQ As System.Windows.Forms.ListBox
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents tmrClock As System.Windows.Forms.Timer
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents tmr1 As System.Windows.Forms.Timer
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents txtGain As System.Windows.Forms.TextBox
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents lblElapsed As System.Windows.Forms.Label
    Friend WithEvents lstSampling As System.Windows.Forms.ListBox
    Friend WithEvents lstH8 As System.Windows.Forms.ListBox
    Friend WithEvents fraVolt As System.Windows.Forms.GroupBox
    Friend WithEvents grpGain As System.Windows.Forms.GroupBox
    Friend WithEvents opt9600 As System.Windows.Forms.RadioButton
    Friend WithEvents opt4800 As System.Windows.Forms.RadioButton
    Friend WithEvents opt19200 As System.Windows.Forms.RadioButton
    Friend WithEvents fraDelimiter As System.Windows.Forms.GroupBox
    Friend WithEvents lblIdle As System.Windows.Forms.Label
    Friend WithEvents lblCOM As System.Windows.Forms.Label
    Friend WithEvents lblFlow As System.Windows.Forms.Label
    Friend WithEvents lblSending As System.Windows.Forms.Label
    Friend WithEvents lblH8 As System.Windows.Forms.Label
    Friend WithEvents lblTimeDiv As System.Windows.Forms.Label
    Friend WithEvents lblSampling As System.Windows.Forms.Label
    Friend WithEvents txtSampling As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblVolt As System.Windows.Forms.Label
    Friend WithEvents lstMeas As System.Windows.Forms.ListBox
    Friend WithEvents lblMeas As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents cmdHide As System.Windows.Forms.Button
    Friend WithEvents txtADC As System.Windows.Forms.TextBox
    Friend WithEvents lstADC As System.Windows.Forms.ListBox
    Friend WithEvents msSerial As System.IO.Ports.SerialPort
    Friend WithEvents lblM1 As System.Windows.Forms.Label
    Friend WithEvents lblM4 As System.Windows.Forms.Label
    Friend WithEvents lblM3 As System.Windows.Forms.Label
    Friend WithEvents lblM2 As System.Windows.Forms.Label
    Friend WithEvents lblStartTime As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
