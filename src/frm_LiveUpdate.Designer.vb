<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_LiveUpdate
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
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_LiveUpdate))
        Me.btn_Execute_Update = New System.Windows.Forms.Button()
        Me.lbl_msg = New System.Windows.Forms.Label()
        Me.btn_Close = New System.Windows.Forms.Button()
        Me.Process1 = New System.Diagnostics.Process()
        Me.lbl_Version = New System.Windows.Forms.Label()
        Me.btn_History = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btn_Execute_Update
        '
        Me.btn_Execute_Update.BackColor = System.Drawing.Color.YellowGreen
        Me.btn_Execute_Update.Enabled = False
        Me.btn_Execute_Update.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Execute_Update.Location = New System.Drawing.Point(64, 145)
        Me.btn_Execute_Update.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_Execute_Update.Name = "btn_Execute_Update"
        Me.btn_Execute_Update.Size = New System.Drawing.Size(70, 30)
        Me.btn_Execute_Update.TabIndex = 1
        Me.btn_Execute_Update.Text = "実 行"
        Me.btn_Execute_Update.UseVisualStyleBackColor = False
        '
        'lbl_msg
        '
        Me.lbl_msg.BackColor = System.Drawing.Color.Transparent
        Me.lbl_msg.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_msg.ForeColor = System.Drawing.Color.Black
        Me.lbl_msg.Location = New System.Drawing.Point(20, 12)
        Me.lbl_msg.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_msg.Name = "lbl_msg"
        Me.lbl_msg.Size = New System.Drawing.Size(269, 38)
        Me.lbl_msg.TabIndex = 9
        Me.lbl_msg.Text = "lbl_msg"
        Me.lbl_msg.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btn_Close
        '
        Me.btn_Close.BackColor = System.Drawing.Color.Gainsboro
        Me.btn_Close.Font = New System.Drawing.Font("Meiryo UI", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Close.Location = New System.Drawing.Point(178, 145)
        Me.btn_Close.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(70, 30)
        Me.btn_Close.TabIndex = 2
        Me.btn_Close.Text = "終了"
        Me.btn_Close.UseVisualStyleBackColor = False
        '
        'Process1
        '
        Me.Process1.StartInfo.Domain = ""
        Me.Process1.StartInfo.LoadUserProfile = False
        Me.Process1.StartInfo.Password = Nothing
        Me.Process1.StartInfo.StandardErrorEncoding = Nothing
        Me.Process1.StartInfo.StandardOutputEncoding = Nothing
        Me.Process1.StartInfo.UserName = ""
        Me.Process1.SynchronizingObject = Me
        '
        'lbl_Version
        '
        Me.lbl_Version.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Version.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Version.ForeColor = System.Drawing.Color.Black
        Me.lbl_Version.Location = New System.Drawing.Point(21, 50)
        Me.lbl_Version.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Version.Name = "lbl_Version"
        Me.lbl_Version.Size = New System.Drawing.Size(268, 42)
        Me.lbl_Version.TabIndex = 12
        Me.lbl_Version.Text = "lbl_Version"
        Me.lbl_Version.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btn_History
        '
        Me.btn_History.BackColor = System.Drawing.Color.LightGreen
        Me.btn_History.Location = New System.Drawing.Point(64, 99)
        Me.btn_History.Name = "btn_History"
        Me.btn_History.Size = New System.Drawing.Size(184, 30)
        Me.btn_History.TabIndex = 0
        Me.btn_History.Text = "バージョン履歴"
        Me.btn_History.UseVisualStyleBackColor = False
        '
        'LinkForm_LiveUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.Honeydew
        Me.ClientSize = New System.Drawing.Size(302, 190)
        Me.Controls.Add(Me.btn_History)
        Me.Controls.Add(Me.lbl_Version)
        Me.Controls.Add(Me.btn_Execute_Update)
        Me.Controls.Add(Me.lbl_msg)
        Me.Controls.Add(Me.btn_Close)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LinkForm_LiveUpdate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " ライブアップデート"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_Execute_Update As System.Windows.Forms.Button
    Friend WithEvents lbl_msg As System.Windows.Forms.Label
    Friend WithEvents btn_Close As System.Windows.Forms.Button
    Friend WithEvents lbl_Version As System.Windows.Forms.Label
    Public WithEvents Process1 As Process
    Friend WithEvents btn_History As Button
End Class
