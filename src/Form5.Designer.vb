<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form5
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
        Me.lblTo = New System.Windows.Forms.Label()
        Me.txtTo = New System.Windows.Forms.TextBox()
        Me.lblSMTP = New System.Windows.Forms.Label()
        Me.txtSMTP = New System.Windows.Forms.TextBox()
        Me.lblPSW = New System.Windows.Forms.Label()
        Me.mtxPSW = New System.Windows.Forms.MaskedTextBox()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.mtxPort = New System.Windows.Forms.MaskedTextBox()
        Me.ckSSL = New System.Windows.Forms.CheckBox()
        Me.lblLimit = New System.Windows.Forms.Label()
        Me.txtLimit = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdReset = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTo
        '
        Me.lblTo.AutoSize = True
        Me.lblTo.Location = New System.Drawing.Point(8, 12)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(20, 12)
        Me.lblTo.TabIndex = 0
        Me.lblTo.Text = "To"
        '
        'txtTo
        '
        Me.txtTo.Location = New System.Drawing.Point(80, 8)
        Me.txtTo.Name = "txtTo"
        Me.txtTo.Size = New System.Drawing.Size(200, 19)
        Me.txtTo.TabIndex = 1
        '
        'lblSMTP
        '
        Me.lblSMTP.AutoSize = True
        Me.lblSMTP.Location = New System.Drawing.Point(8, 37)
        Me.lblSMTP.Name = "lblSMTP"
        Me.lblSMTP.Size = New System.Drawing.Size(34, 12)
        Me.lblSMTP.TabIndex = 2
        Me.lblSMTP.Text = "SMTP"
        '
        'txtSMTP
        '
        Me.txtSMTP.Location = New System.Drawing.Point(80, 33)
        Me.txtSMTP.Name = "txtSMTP"
        Me.txtSMTP.Size = New System.Drawing.Size(200, 19)
        Me.txtSMTP.TabIndex = 3
        '
        'lblPSW
        '
        Me.lblPSW.AutoSize = True
        Me.lblPSW.Location = New System.Drawing.Point(8, 62)
        Me.lblPSW.Name = "lblPSW"
        Me.lblPSW.Size = New System.Drawing.Size(54, 12)
        Me.lblPSW.TabIndex = 4
        Me.lblPSW.Text = "Password"
        '
        'mtxPSW
        '
        Me.mtxPSW.Location = New System.Drawing.Point(80, 58)
        Me.mtxPSW.Name = "mtxPSW"
        Me.mtxPSW.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.mtxPSW.Size = New System.Drawing.Size(200, 19)
        Me.mtxPSW.TabIndex = 5
        '
        'lblPort
        '
        Me.lblPort.AutoSize = True
        Me.lblPort.Location = New System.Drawing.Point(8, 87)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(26, 12)
        Me.lblPort.TabIndex = 6
        Me.lblPort.Text = "Port"
        '
        'mtxPort
        '
        Me.mtxPort.Location = New System.Drawing.Point(80, 83)
        Me.mtxPort.Mask = "99999"
        Me.mtxPort.Name = "mtxPort"
        Me.mtxPort.Size = New System.Drawing.Size(50, 19)
        Me.mtxPort.TabIndex = 7
        Me.mtxPort.ValidatingType = GetType(Integer)
        '
        'ckSSL
        '
        Me.ckSSL.AutoSize = True
        Me.ckSSL.Location = New System.Drawing.Point(150, 85)
        Me.ckSSL.Name = "ckSSL"
        Me.ckSSL.Size = New System.Drawing.Size(44, 16)
        Me.ckSSL.TabIndex = 8
        Me.ckSSL.Text = "SSL"
        Me.ckSSL.UseVisualStyleBackColor = True
        '
        'lblLimit
        '
        Me.lblLimit.AutoSize = True
        Me.lblLimit.Location = New System.Drawing.Point(8, 112)
        Me.lblLimit.Name = "lblLimit"
        Me.lblLimit.Size = New System.Drawing.Size(63, 12)
        Me.lblLimit.TabIndex = 9
        Me.lblLimit.Text = "Limits [C]"
        '
        'txtLimit
        '
        Me.txtLimit.Location = New System.Drawing.Point(80, 108)
        Me.txtLimit.Name = "txtLimit"
        Me.txtLimit.Size = New System.Drawing.Size(200, 19)
        Me.txtLimit.TabIndex = 10
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(8, 135)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(340, 130)
        Me.DataGridView1.TabIndex = 11
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(295, 8)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(55, 30)
        Me.cmdSave.TabIndex = 12
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdReset
        '
        Me.cmdReset.Location = New System.Drawing.Point(295, 45)
        Me.cmdReset.Name = "cmdReset"
        Me.cmdReset.Size = New System.Drawing.Size(55, 30)
        Me.cmdReset.TabIndex = 13
        Me.cmdReset.Text = "Reset"
        Me.cmdReset.UseVisualStyleBackColor = True
        '
        'Form5
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 275)
        Me.Controls.Add(Me.cmdReset)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.txtLimit)
        Me.Controls.Add(Me.lblLimit)
        Me.Controls.Add(Me.ckSSL)
        Me.Controls.Add(Me.mtxPort)
        Me.Controls.Add(Me.lblPort)
        Me.Controls.Add(Me.mtxPSW)
        Me.Controls.Add(Me.lblPSW)
        Me.Controls.Add(Me.txtSMTP)
        Me.Controls.Add(Me.lblSMTP)
        Me.Controls.Add(Me.txtTo)
        Me.Controls.Add(Me.lblTo)
        Me.MaximizeBox = False
        Me.Name = "Form5"
        Me.Text = "Form5"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents txtTo As System.Windows.Forms.TextBox
    Friend WithEvents lblSMTP As System.Windows.Forms.Label
    Friend WithEvents txtSMTP As System.Windows.Forms.TextBox
    Friend WithEvents lblPSW As System.Windows.Forms.Label
    Friend WithEvents mtxPSW As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents mtxPort As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ckSSL As System.Windows.Forms.CheckBox
    Friend WithEvents lblLimit As System.Windows.Forms.Label
    Friend WithEvents txtLimit As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdReset As System.Windows.Forms.Button
End Class
