<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form7
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lstSampling = New System.Windows.Forms.ListBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lblSampling = New System.Windows.Forms.Label()
        Me.lblDevice = New System.Windows.Forms.Label()
        Me.lstCOMz = New System.Windows.Forms.ListBox()
        Me.lblCOM = New System.Windows.Forms.Label()
        Me.txtATT = New System.Windows.Forms.MaskedTextBox()
        Me.lblATT = New System.Windows.Forms.Label()
        Me.lstPacket = New System.Windows.Forms.ListBox()
        Me.lblAVG = New System.Windows.Forms.Label()
        Me.txtDevice = New System.Windows.Forms.TextBox()
        Me.lstEndSNL = New System.Windows.Forms.ListBox()
        Me.lblCoord = New System.Windows.Forms.Label()
        Me.lblSli21 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lstSampling
        '
        Me.lstSampling.FormattingEnabled = True
        Me.lstSampling.ItemHeight = 12
        Me.lstSampling.Location = New System.Drawing.Point(10, 40)
        Me.lstSampling.Margin = New System.Windows.Forms.Padding(2)
        Me.lstSampling.Name = "lstSampling"
        Me.lstSampling.Size = New System.Drawing.Size(43, 136)
        Me.lstSampling.TabIndex = 0
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(145, 185)
        Me.cmdOK.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(48, 45)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(145, 150)
        Me.cmdCancel.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(48, 26)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'lblSampling
        '
        Me.lblSampling.AutoSize = True
        Me.lblSampling.Location = New System.Drawing.Point(10, 10)
        Me.lblSampling.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSampling.Name = "lblSampling"
        Me.lblSampling.Size = New System.Drawing.Size(73, 24)
        Me.lblSampling.TabIndex = 3
        Me.lblSampling.Text = "Recording" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Interval [min]"
        '
        'lblDevice
        '
        Me.lblDevice.AutoSize = True
        Me.lblDevice.Location = New System.Drawing.Point(205, 10)
        Me.lblDevice.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDevice.Name = "lblDevice"
        Me.lblDevice.Size = New System.Drawing.Size(46, 12)
        Me.lblDevice.TabIndex = 5
        Me.lblDevice.Text = "Devices"
        '
        'lstCOMz
        '
        Me.lstCOMz.FormattingEnabled = True
        Me.lstCOMz.ItemHeight = 12
        Me.lstCOMz.Location = New System.Drawing.Point(85, 24)
        Me.lstCOMz.Margin = New System.Windows.Forms.Padding(2)
        Me.lstCOMz.Name = "lstCOMz"
        Me.lstCOMz.Size = New System.Drawing.Size(50, 52)
        Me.lstCOMz.TabIndex = 6
        '
        'lblCOM
        '
        Me.lblCOM.AutoSize = True
        Me.lblCOM.Location = New System.Drawing.Point(85, 10)
        Me.lblCOM.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblCOM.Name = "lblCOM"
        Me.lblCOM.Size = New System.Drawing.Size(30, 12)
        Me.lblCOM.TabIndex = 7
        Me.lblCOM.Text = "COM"
        '
        'txtATT
        '
        Me.txtATT.Location = New System.Drawing.Point(85, 175)
        Me.txtATT.Margin = New System.Windows.Forms.Padding(2)
        Me.txtATT.Mask = "99999"
        Me.txtATT.Name = "txtATT"
        Me.txtATT.Size = New System.Drawing.Size(50, 19)
        Me.txtATT.TabIndex = 8
        Me.txtATT.ValidatingType = GetType(Integer)
        '
        'lblATT
        '
        Me.lblATT.AutoSize = True
        Me.lblATT.Location = New System.Drawing.Point(85, 160)
        Me.lblATT.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblATT.Name = "lblATT"
        Me.lblATT.Size = New System.Drawing.Size(54, 12)
        Me.lblATT.TabIndex = 9
        Me.lblATT.Text = "BAT ATT"
        '
        'lstPacket
        '
        Me.lstPacket.FormattingEnabled = True
        Me.lstPacket.ItemHeight = 12
        Me.lstPacket.Location = New System.Drawing.Point(85, 95)
        Me.lstPacket.Name = "lstPacket"
        Me.lstPacket.Size = New System.Drawing.Size(44, 52)
        Me.lstPacket.TabIndex = 10
        '
        'lblAVG
        '
        Me.lblAVG.AutoSize = True
        Me.lblAVG.Location = New System.Drawing.Point(85, 81)
        Me.lblAVG.Name = "lblAVG"
        Me.lblAVG.Size = New System.Drawing.Size(35, 12)
        Me.lblAVG.TabIndex = 11
        Me.lblAVG.Text = "AVGs"
        '
        'txtDevice
        '
        Me.txtDevice.Font = New System.Drawing.Font("Lucida Console", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDevice.Location = New System.Drawing.Point(207, 153)
        Me.txtDevice.Multiline = True
        Me.txtDevice.Name = "txtDevice"
        Me.txtDevice.ReadOnly = True
        Me.txtDevice.Size = New System.Drawing.Size(120, 82)
        Me.txtDevice.TabIndex = 12
        '
        'lstEndSNL
        '
        Me.lstEndSNL.Font = New System.Drawing.Font("Lucida Console", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstEndSNL.FormattingEnabled = True
        Me.lstEndSNL.ItemHeight = 12
        Me.lstEndSNL.Location = New System.Drawing.Point(207, 42)
        Me.lstEndSNL.Name = "lstEndSNL"
        Me.lstEndSNL.Size = New System.Drawing.Size(120, 88)
        Me.lstEndSNL.TabIndex = 13
        '
        'lblCoord
        '
        Me.lblCoord.AutoSize = True
        Me.lblCoord.Location = New System.Drawing.Point(205, 24)
        Me.lblCoord.Name = "lblCoord"
        Me.lblCoord.Size = New System.Drawing.Size(38, 12)
        Me.lblCoord.TabIndex = 14
        Me.lblCoord.Text = "Label1"
        '
        'lblSli21
        '
        Me.lblSli21.AutoSize = True
        Me.lblSli21.Location = New System.Drawing.Point(205, 138)
        Me.lblSli21.Name = "lblSli21"
        Me.lblSli21.Size = New System.Drawing.Size(93, 12)
        Me.lblSli21.TabIndex = 15
        Me.lblSli21.Text = "Slip21-Device.txt"
        '
        'Form7
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(339, 245)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblSli21)
        Me.Controls.Add(Me.lblCoord)
        Me.Controls.Add(Me.lstEndSNL)
        Me.Controls.Add(Me.txtDevice)
        Me.Controls.Add(Me.lblAVG)
        Me.Controls.Add(Me.lstPacket)
        Me.Controls.Add(Me.lblATT)
        Me.Controls.Add(Me.txtATT)
        Me.Controls.Add(Me.lblCOM)
        Me.Controls.Add(Me.lstCOMz)
        Me.Controls.Add(Me.lblDevice)
        Me.Controls.Add(Me.lblSampling)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.lstSampling)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.Name = "Form7"
        Me.Text = "Form7"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstSampling As System.Windows.Forms.ListBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents lblSampling As System.Windows.Forms.Label
    Friend WithEvents lblDevice As System.Windows.Forms.Label
    Friend WithEvents lstCOMz As System.Windows.Forms.ListBox
    Friend WithEvents lblCOM As System.Windows.Forms.Label
    Friend WithEvents txtATT As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblATT As System.Windows.Forms.Label
    Friend WithEvents lstPacket As System.Windows.Forms.ListBox
    Friend WithEvents lblAVG As System.Windows.Forms.Label
    Friend WithEvents txtDevice As System.Windows.Forms.TextBox
    Friend WithEvents lstEndSNL As System.Windows.Forms.ListBox
    Friend WithEvents lblCoord As System.Windows.Forms.Label
    Friend WithEvents lblSli21 As System.Windows.Forms.Label
End Class
