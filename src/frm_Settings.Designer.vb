<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Settings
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Settings))
        Me.btn_Save = New System.Windows.Forms.Button()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chk_Save_History = New System.Windows.Forms.CheckBox()
        Me.chk_Save_Column_Status = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'btn_Save
        '
        Me.btn_Save.BackColor = System.Drawing.Color.YellowGreen
        Me.btn_Save.Image = CType(resources.GetObject("btn_Save.Image"), System.Drawing.Image)
        Me.btn_Save.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Save.Location = New System.Drawing.Point(176, 222)
        Me.btn_Save.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(125, 38)
        Me.btn_Save.TabIndex = 2
        Me.btn_Save.Text = "　保存"
        Me.ToolTip1.SetToolTip(Me.btn_Save, "上記の設定内容を保存します。")
        Me.btn_Save.UseVisualStyleBackColor = False
        '
        'btn_Cancel
        '
        Me.btn_Cancel.BackColor = System.Drawing.Color.YellowGreen
        Me.btn_Cancel.Image = CType(resources.GetObject("btn_Cancel.Image"), System.Drawing.Image)
        Me.btn_Cancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Cancel.Location = New System.Drawing.Point(335, 222)
        Me.btn_Cancel.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(125, 38)
        Me.btn_Cancel.TabIndex = 3
        Me.btn_Cancel.Text = "　  キャンセル"
        Me.ToolTip1.SetToolTip(Me.btn_Cancel, "設定を保存せずに終了します。")
        Me.btn_Cancel.UseVisualStyleBackColor = False
        '
        'chk_Save_History
        '
        Me.chk_Save_History.AutoSize = True
        Me.chk_Save_History.Checked = True
        Me.chk_Save_History.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Save_History.Location = New System.Drawing.Point(75, 31)
        Me.chk_Save_History.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.chk_Save_History.Name = "chk_Save_History"
        Me.chk_Save_History.Size = New System.Drawing.Size(317, 23)
        Me.chk_Save_History.TabIndex = 0
        Me.chk_Save_History.Text = "取得した履歴を保存し、次回起動時に表示する"
        Me.ToolTip1.SetToolTip(Me.chk_Save_History, "取得した履歴を保存しておき、次回 WULF3 を起動した時にそれを表示します。")
        Me.chk_Save_History.UseVisualStyleBackColor = True
        '
        'chk_Save_Column_Status
        '
        Me.chk_Save_Column_Status.AutoSize = True
        Me.chk_Save_Column_Status.Checked = True
        Me.chk_Save_Column_Status.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Save_Column_Status.Location = New System.Drawing.Point(75, 119)
        Me.chk_Save_Column_Status.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.chk_Save_Column_Status.Name = "chk_Save_Column_Status"
        Me.chk_Save_Column_Status.Size = New System.Drawing.Size(213, 23)
        Me.chk_Save_Column_Status.TabIndex = 4
        Me.chk_Save_Column_Status.Text = "列の表示／非表示を記憶する"
        Me.ToolTip1.SetToolTip(Me.chk_Save_Column_Status, "コンテキストメニューで指定した列の表示／非表示を記憶します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "記憶させていない場合はすべての列を" &
        "表示します。")
        Me.chk_Save_Column_Status.UseVisualStyleBackColor = True
        '
        'frm_Settings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(480, 276)
        Me.Controls.Add(Me.chk_Save_Column_Status)
        Me.Controls.Add(Me.chk_Save_History)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_Save)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Settings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "WULF3 設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btn_Save As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents btn_Cancel As Button
    Friend WithEvents chk_Save_History As CheckBox
    Friend WithEvents chk_Save_Column_Status As CheckBox
End Class
