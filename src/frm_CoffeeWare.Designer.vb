<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_CoffeeWare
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
        Me.pct_Coffee = New System.Windows.Forms.PictureBox()
        Me.pct_Cake = New System.Windows.Forms.PictureBox()
        Me.lbl_msg = New System.Windows.Forms.Label()
        Me.btn_Close = New System.Windows.Forms.Button()
        CType(Me.pct_Coffee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct_Cake, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pct_Coffee
        '
        Me.pct_Coffee.BackgroundImage = Global.WULF3.My.Resources.Resources.pct_Coffee
        Me.pct_Coffee.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pct_Coffee.Location = New System.Drawing.Point(20, 20)
        Me.pct_Coffee.Name = "pct_Coffee"
        Me.pct_Coffee.Size = New System.Drawing.Size(80, 80)
        Me.pct_Coffee.TabIndex = 0
        Me.pct_Coffee.TabStop = False
        '
        'pct_Cake
        '
        Me.pct_Cake.BackgroundImage = Global.WULF3.My.Resources.Resources.pct_Cake
        Me.pct_Cake.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pct_Cake.Location = New System.Drawing.Point(110, 20)
        Me.pct_Cake.Name = "pct_Cake"
        Me.pct_Cake.Size = New System.Drawing.Size(80, 80)
        Me.pct_Cake.TabIndex = 1
        Me.pct_Cake.TabStop = False
        '
        'lbl_msg
        '
        Me.lbl_msg.BackColor = System.Drawing.Color.Transparent
        Me.lbl_msg.Location = New System.Drawing.Point(20, 110)
        Me.lbl_msg.Name = "lbl_msg"
        Me.lbl_msg.Size = New System.Drawing.Size(300, 70)
        Me.lbl_msg.TabIndex = 2
        Me.lbl_msg.Text = "WULF3 は CoffeeWare です。" & vbCrLf & "自由にお使いいただけます。" & vbCrLf & "作者へのコーヒー一杯は大歓迎です。"
        '
        'btn_Close
        '
        Me.btn_Close.BackColor = System.Drawing.Color.YellowGreen
        Me.btn_Close.Location = New System.Drawing.Point(125, 190)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(90, 30)
        Me.btn_Close.TabIndex = 3
        Me.btn_Close.Text = "閉じる"
        Me.btn_Close.UseVisualStyleBackColor = False
        '
        'frm_CoffeeWare
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.Honeydew
        Me.ClientSize = New System.Drawing.Size(340, 235)
        Me.Controls.Add(Me.btn_Close)
        Me.Controls.Add(Me.lbl_msg)
        Me.Controls.Add(Me.pct_Cake)
        Me.Controls.Add(Me.pct_Coffee)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_CoffeeWare"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " CoffeeWare"
        CType(Me.pct_Coffee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct_Cake, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pct_Coffee As System.Windows.Forms.PictureBox
    Friend WithEvents pct_Cake As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_msg As System.Windows.Forms.Label
    Friend WithEvents btn_Close As System.Windows.Forms.Button
End Class
