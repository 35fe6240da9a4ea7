<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits System.Windows.Forms.Form

    'Form は Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtZig = New System.Windows.Forms.TextBox()
        Me.lblReceived = New System.Windows.Forms.Label()
        Me.txtZigR = New System.Windows.Forms.TextBox()
        Me.lblZig = New System.Windows.Forms.Label()
        Me.cmdHide = New System.Windows.Forms.Button()
        Me.cmdCOM = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtZig
        '
        Me.txtZig.Font = New System.Drawing.Font("Lucida Console", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZig.Location = New System.Drawing.Point(9, 150)
        Me.txtZig.Margin = New System.Windows.Forms.Padding(2)
        Me.txtZig.Multiline = True
        Me.txtZig.Name = "txtZig"
        Me.txtZig.ReadOnly = True
        Me.txtZig.Size = New System.Drawing.Size(655, 35)
        Me.txtZig.TabIndex = 3
        '
        'lblReceived
        '
        Me.lblReceived.AutoSize = True
        Me.lblReceived.Location = New System.Drawing.Point(7, 135)
        Me.lblReceived.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblReceived.Name = "lblReceived"
        Me.lblReceived.Size = New System.Drawing.Size(89, 12)
        Me.lblReceived.TabIndex = 8
        Me.lblReceived.Text = "Received Binary"
        '
        'txtZigR
        '
        Me.txtZigR.Font = New System.Drawing.Font("Lucida Console", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZigR.Location = New System.Drawing.Point(9, 20)
        Me.txtZigR.Margin = New System.Windows.Forms.Padding(2)
        Me.txtZigR.Multiline = True
        Me.txtZigR.Name = "txtZigR"
        Me.txtZigR.ReadOnly = True
        Me.txtZigR.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtZigR.Size = New System.Drawing.Size(655, 110)
        Me.txtZigR.TabIndex = 9
        '
        'lblZig
        '
        Me.lblZig.AutoSize = True
        Me.lblZig.Location = New System.Drawing.Point(7, 5)
        Me.lblZig.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblZig.Name = "lblZig"
        Me.lblZig.Size = New System.Drawing.Size(52, 12)
        Me.lblZig.TabIndex = 10
        Me.lblZig.Text = "Received"
        '
        'cmdHide
        '
        Me.cmdHide.Location = New System.Drawing.Point(695, 102)
        Me.cmdHide.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdHide.Name = "cmdHide"
        Me.cmdHide.Size = New System.Drawing.Size(55, 34)
        Me.cmdHide.TabIndex = 11
        Me.cmdHide.Text = "Hide"
        Me.cmdHide.UseVisualStyleBackColor = True
        '
        'cmdCOM
        '
        Me.cmdCOM.Location = New System.Drawing.Point(685, 25)
        Me.cmdCOM.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdCOM.Name = "cmdCOM"
        Me.cmdCOM.Size = New System.Drawing.Size(70, 50)
        Me.cmdCOM.TabIndex = 12
        Me.cmdCOM.Text = "Run/Stop"
        Me.cmdCOM.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(695, 150)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(55, 34)
        Me.cmdClose.TabIndex = 13
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 192)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdCOM)
        Me.Controls.Add(Me.cmdHide)
        Me.Controls.Add(Me.lblZig)
        Me.Controls.Add(Me.txtZigR)
        Me.Controls.Add(Me.lblReceived)
        Me.Controls.Add(Me.txtZig)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.Name = "Form2"
        Me.Text = "Form2"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtZig As System.Windows.Forms.TextBox
    Friend WithEvents lblReceived As System.Windows.Forms.Label
    Friend WithEvents txtZigR As System.Windows.Forms.TextBox
    Friend WithEvents lblZig As System.Windows.Forms.Label
    Friend WithEvents cmdHide As System.Windows.Forms.Button
    Friend WithEvents cmdCOM As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
