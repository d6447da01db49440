<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_SendMail
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.lbl_From = New System.Windows.Forms.Label()
        Me.txt_From = New System.Windows.Forms.TextBox()
        Me.lbl_Subject = New System.Windows.Forms.Label()
        Me.txt_Subject = New System.Windows.Forms.TextBox()
        Me.txt_Body = New System.Windows.Forms.TextBox()
        Me.btn_Send = New System.Windows.Forms.Button()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbl_From
        '
        Me.lbl_From.Location = New System.Drawing.Point(20, 20)
        Me.lbl_From.Name = "lbl_From"
        Me.lbl_From.Size = New System.Drawing.Size(110, 24)
        Me.lbl_From.TabIndex = 0
        Me.lbl_From.Text = "メールアドレス"
        '
        'txt_From
        '
        Me.txt_From.Location = New System.Drawing.Point(130, 17)
        Me.txt_From.Name = "txt_From"
        Me.txt_From.Size = New System.Drawing.Size(330, 24)
        Me.txt_From.TabIndex = 1
        '
        'lbl_Subject
        '
        Me.lbl_Subject.Location = New System.Drawing.Point(20, 54)
        Me.lbl_Subject.Name = "lbl_Subject"
        Me.lbl_Subject.Size = New System.Drawing.Size(110, 24)
        Me.lbl_Subject.TabIndex = 2
        Me.lbl_Subject.Text = "件名"
        '
        'txt_Subject
        '
        Me.txt_Subject.Location = New System.Drawing.Point(130, 51)
        Me.txt_Subject.Name = "txt_Subject"
        Me.txt_Subject.Size = New System.Drawing.Size(330, 24)
        Me.txt_Subject.TabIndex = 3
        '
        'txt_Body
        '
        Me.txt_Body.Location = New System.Drawing.Point(20, 88)
        Me.txt_Body.Multiline = True
        Me.txt_Body.Name = "txt_Body"
        Me.txt_Body.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_Body.Size = New System.Drawing.Size(440, 200)
        Me.txt_Body.TabIndex = 4
        '
        'btn_Send
        '
        Me.btn_Send.BackColor = System.Drawing.Color.YellowGreen
        Me.btn_Send.Location = New System.Drawing.Point(176, 304)
        Me.btn_Send.Name = "btn_Send"
        Me.btn_Send.Size = New System.Drawing.Size(125, 38)
        Me.btn_Send.TabIndex = 5
        Me.btn_Send.Text = "送信"
        Me.btn_Send.UseVisualStyleBackColor = False
        '
        'btn_Cancel
        '
        Me.btn_Cancel.BackColor = System.Drawing.Color.YellowGreen
        Me.btn_Cancel.Location = New System.Drawing.Point(335, 304)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(125, 38)
        Me.btn_Cancel.TabIndex = 6
        Me.btn_Cancel.Text = "キャンセル"
        Me.btn_Cancel.UseVisualStyleBackColor = False
        '
        'frm_SendMail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.Honeydew
        Me.ClientSize = New System.Drawing.Size(480, 360)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_Send)
        Me.Controls.Add(Me.txt_Body)
        Me.Controls.Add(Me.txt_Subject)
        Me.Controls.Add(Me.lbl_Subject)
        Me.Controls.Add(Me.txt_From)
        Me.Controls.Add(Me.lbl_From)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_SendMail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " 質問・要望"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_From As System.Windows.Forms.Label
    Friend WithEvents txt_From As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Subject As System.Windows.Forms.Label
    Friend WithEvents txt_Subject As System.Windows.Forms.TextBox
    Friend WithEvents txt_Body As System.Windows.Forms.TextBox
    Friend WithEvents btn_Send As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
End Class
