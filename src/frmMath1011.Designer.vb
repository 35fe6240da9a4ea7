<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMath1011
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMath1011))
        Me.txtPathDat = New System.Windows.Forms.MaskedTextBox()
        Me.txtLines = New System.Windows.Forms.MaskedTextBox()
        Me.txtHtm = New System.Windows.Forms.TextBox()
        Me.lblHtm = New System.Windows.Forms.Label()
        Me.lblSlipHtm = New System.Windows.Forms.Label()
        Me.lblHtmLines = New System.Windows.Forms.Label()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.txtLength = New System.Windows.Forms.MaskedTextBox()
        Me.lblLength = New System.Windows.Forms.Label()
        Me.txtInterval = New System.Windows.Forms.MaskedTextBox()
        Me.lblInterval = New System.Windows.Forms.Label()
        Me.cmdRefHtm = New System.Windows.Forms.Button()
        Me.cklstTemp = New System.Windows.Forms.CheckedListBox()
        Me.grpTemp = New System.Windows.Forms.GroupBox()
        Me.lblOffset = New System.Windows.Forms.Label()
        Me.cmdOffset = New System.Windows.Forms.Button()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.grpTemp.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtPathDat
        '
        Me.txtPathDat.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPathDat.Location = New System.Drawing.Point(4, 115)
        Me.txtPathDat.Name = "txtPathDat"
        Me.txtPathDat.Size = New System.Drawing.Size(429, 20)
        Me.txtPathDat.TabIndex = 1
        '
        'txtLines
        '
        Me.txtLines.Enabled = False
        Me.txtLines.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtLines.Location = New System.Drawing.Point(200, 20)
        Me.txtLines.Mask = "99999"
        Me.txtLines.Name = "txtLines"
        Me.txtLines.Size = New System.Drawing.Size(44, 19)
        Me.txtLines.TabIndex = 2
        Me.txtLines.ValidatingType = GetType(Integer)
        '
        'txtHtm
        '
        Me.txtHtm.Enabled = False
        Me.txtHtm.Font = New System.Drawing.Font("MS UI Gothic", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHtm.Location = New System.Drawing.Point(5, 155)
        Me.txtHtm.Multiline = True
        Me.txtHtm.Name = "txtHtm"
        Me.txtHtm.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtHtm.Size = New System.Drawing.Size(480, 50)
        Me.txtHtm.TabIndex = 4
        '
        'lblHtm
        '
        Me.lblHtm.AutoSize = True
        Me.lblHtm.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHtm.Location = New System.Drawing.Point(4, 140)
        Me.lblHtm.Name = "lblHtm"
        Me.lblHtm.Size = New System.Drawing.Size(67, 12)
        Me.lblHtm.TabIndex = 6
        Me.lblHtm.Text = "HTM header"
        '
        'lblSlipHtm
        '
        Me.lblSlipHtm.AutoSize = True
        Me.lblSlipHtm.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSlipHtm.Location = New System.Drawing.Point(5, 100)
        Me.lblSlipHtm.Name = "lblSlipHtm"
        Me.lblSlipHtm.Size = New System.Drawing.Size(112, 13)
        Me.lblSlipHtm.TabIndex = 7
        Me.lblSlipHtm.Text = "Meas.txt Directory"
        '
        'lblHtmLines
        '
        Me.lblHtmLines.AutoSize = True
        Me.lblHtmLines.Location = New System.Drawing.Point(200, 5)
        Me.lblHtmLines.Name = "lblHtmLines"
        Me.lblHtmLines.Size = New System.Drawing.Size(60, 12)
        Me.lblHtmLines.TabIndex = 8
        Me.lblHtmLines.Text = "HTM Lines"
        '
        'cmdSave
        '
        Me.cmdSave.Font = New System.Drawing.Font("MS UI Gothic", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdSave.Location = New System.Drawing.Point(392, 10)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(60, 40)
        Me.cmdSave.TabIndex = 9
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'txtLength
        '
        Me.txtLength.Location = New System.Drawing.Point(200, 65)
        Me.txtLength.Margin = New System.Windows.Forms.Padding(2)
        Me.txtLength.Mask = "99999"
        Me.txtLength.Name = "txtLength"
        Me.txtLength.Size = New System.Drawing.Size(44, 19)
        Me.txtLength.TabIndex = 11
        Me.txtLength.ValidatingType = GetType(Integer)
        '
        'lblLength
        '
        Me.lblLength.AutoSize = True
        Me.lblLength.Location = New System.Drawing.Point(200, 50)
        Me.lblLength.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblLength.Name = "lblLength"
        Me.lblLength.Size = New System.Drawing.Size(72, 12)
        Me.lblLength.TabIndex = 12
        Me.lblLength.Text = "Memory [KB]"
        '
        'txtInterval
        '
        Me.txtInterval.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtInterval.Location = New System.Drawing.Point(280, 20)
        Me.txtInterval.Margin = New System.Windows.Forms.Padding(2)
        Me.txtInterval.Mask = "99999"
        Me.txtInterval.Name = "txtInterval"
        Me.txtInterval.Size = New System.Drawing.Size(44, 19)
        Me.txtInterval.TabIndex = 13
        Me.txtInterval.ValidatingType = GetType(Integer)
        '
        'lblInterval
        '
        Me.lblInterval.AutoSize = True
        Me.lblInterval.Location = New System.Drawing.Point(280, 5)
        Me.lblInterval.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblInterval.Name = "lblInterval"
        Me.lblInterval.Size = New System.Drawing.Size(70, 12)
        Me.lblInterval.TabIndex = 14
        Me.lblInterval.Text = "Interval [ms]"
        '
        'cmdRefHtm
        '
        Me.cmdRefHtm.Location = New System.Drawing.Point(438, 115)
        Me.cmdRefHtm.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdRefHtm.Name = "cmdRefHtm"
        Me.cmdRefHtm.Size = New System.Drawing.Size(40, 20)
        Me.cmdRefHtm.TabIndex = 15
        Me.cmdRefHtm.Text = "Ref"
        Me.cmdRefHtm.UseVisualStyleBackColor = True
        '
        'cklstTemp
        '
        Me.cklstTemp.FormattingEnabled = True
        Me.cklstTemp.Items.AddRange(New Object() {"MX1", "MX2", "MX3", "M4"})
        Me.cklstTemp.Location = New System.Drawing.Point(5, 15)
        Me.cklstTemp.Margin = New System.Windows.Forms.Padding(2)
        Me.cklstTemp.Name = "cklstTemp"
        Me.cklstTemp.Size = New System.Drawing.Size(63, 60)
        Me.cklstTemp.TabIndex = 17
        '
        'grpTemp
        '
        Me.grpTemp.Controls.Add(Me.lblOffset)
        Me.grpTemp.Controls.Add(Me.cmdOffset)
        Me.grpTemp.Controls.Add(Me.NumericUpDown1)
        Me.grpTemp.Controls.Add(Me.cklstTemp)
        Me.grpTemp.Enabled = False
        Me.grpTemp.Location = New System.Drawing.Point(5, 5)
        Me.grpTemp.Margin = New System.Windows.Forms.Padding(2)
        Me.grpTemp.Name = "grpTemp"
        Me.grpTemp.Padding = New System.Windows.Forms.Padding(2)
        Me.grpTemp.Size = New System.Drawing.Size(150, 88)
        Me.grpTemp.TabIndex = 18
        Me.grpTemp.TabStop = False
        Me.grpTemp.Text = "MCU Offset/Correction"
        '
        'lblOffset
        '
        Me.lblOffset.AutoSize = True
        Me.lblOffset.Location = New System.Drawing.Point(90, 20)
        Me.lblOffset.Name = "lblOffset"
        Me.lblOffset.Size = New System.Drawing.Size(37, 12)
        Me.lblOffset.TabIndex = 20
        Me.lblOffset.Text = "Offset"
        '
        'cmdOffset
        '
        Me.cmdOffset.Location = New System.Drawing.Point(90, 59)
        Me.cmdOffset.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdOffset.Name = "cmdOffset"
        Me.cmdOffset.Size = New System.Drawing.Size(50, 25)
        Me.cmdOffset.TabIndex = 19
        Me.cmdOffset.Text = "Offset"
        Me.cmdOffset.UseVisualStyleBackColor = True
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(90, 35)
        Me.NumericUpDown1.Margin = New System.Windows.Forms.Padding(2)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {530, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.ReadOnly = True
        Me.NumericUpDown1.Size = New System.Drawing.Size(50, 19)
        Me.NumericUpDown1.TabIndex = 19
        Me.NumericUpDown1.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(392, 65)
        Me.cmdCancel.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(60, 30)
        Me.cmdCancel.TabIndex = 20
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'frmMath1011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(489, 212)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.grpTemp)
        Me.Controls.Add(Me.cmdRefHtm)
        Me.Controls.Add(Me.lblInterval)
        Me.Controls.Add(Me.txtInterval)
        Me.Controls.Add(Me.lblLength)
        Me.Controls.Add(Me.txtLength)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.lblHtmLines)
        Me.Controls.Add(Me.lblSlipHtm)
        Me.Controls.Add(Me.lblHtm)
        Me.Controls.Add(Me.txtHtm)
        Me.Controls.Add(Me.txtLines)
        Me.Controls.Add(Me.txtPathDat)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMath1011"
        Me.Text = "Setup_Basic"
        Me.grpTemp.ResumeLayout(False)
        Me.grpTemp.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtPathDat As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtLines As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtHtm As System.Windows.Forms.TextBox
    Friend WithEvents lblHtm As System.Windows.Forms.Label
    Friend WithEvents lblSlipHtm As System.Windows.Forms.Label
    Friend WithEvents lblHtmLines As System.Windows.Forms.Label
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents txtLength As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblLength As System.Windows.Forms.Label
    Friend WithEvents txtInterval As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblInterval As System.Windows.Forms.Label
    Friend WithEvents cmdRefHtm As System.Windows.Forms.Button
    Friend WithEvents cklstTemp As System.Windows.Forms.CheckedListBox
    Friend WithEvents grpTemp As System.Windows.Forms.GroupBox
    Friend WithEvents cmdOffset As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents lblOffset As System.Windows.Forms.Label
End Class
