<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Export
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Export))
        Me.btn_Export = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbt_HTML = New System.Windows.Forms.RadioButton()
        Me.rbt_XML = New System.Windows.Forms.RadioButton()
        Me.rbt_CSV = New System.Windows.Forms.RadioButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Process1 = New System.Diagnostics.Process()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgv_Export = New System.Windows.Forms.DataGridView()
        Me.Exp_KB_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Exp_Date = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Exp_SB_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Exp_Severity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Exp_Title = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Exp_Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Exp_URL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Exp_Size = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgv_Export, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_Export
        '
        Me.btn_Export.Location = New System.Drawing.Point(42, 127)
        Me.btn_Export.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_Export.Name = "btn_Export"
        Me.btn_Export.Size = New System.Drawing.Size(80, 28)
        Me.btn_Export.TabIndex = 1
        Me.btn_Export.Text = "実行"
        Me.btn_Export.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox1.Controls.Add(Me.rbt_HTML)
        Me.GroupBox1.Controls.Add(Me.rbt_XML)
        Me.GroupBox1.Controls.Add(Me.rbt_CSV)
        Me.GroupBox1.Location = New System.Drawing.Point(19, 16)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(126, 98)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ファイル形式"
        '
        'rbt_HTML
        '
        Me.rbt_HTML.AutoSize = True
        Me.rbt_HTML.Location = New System.Drawing.Point(40, 70)
        Me.rbt_HTML.Margin = New System.Windows.Forms.Padding(2)
        Me.rbt_HTML.Name = "rbt_HTML"
        Me.rbt_HTML.Size = New System.Drawing.Size(59, 19)
        Me.rbt_HTML.TabIndex = 6
        Me.rbt_HTML.TabStop = True
        Me.rbt_HTML.Text = "HTML"
        Me.ToolTip1.SetToolTip(Me.rbt_HTML, "HTML形式（HyperText Markup Language）でエクスポートします。")
        Me.rbt_HTML.UseVisualStyleBackColor = True
        '
        'rbt_XML
        '
        Me.rbt_XML.AutoSize = True
        Me.rbt_XML.Location = New System.Drawing.Point(40, 47)
        Me.rbt_XML.Margin = New System.Windows.Forms.Padding(2)
        Me.rbt_XML.Name = "rbt_XML"
        Me.rbt_XML.Size = New System.Drawing.Size(50, 19)
        Me.rbt_XML.TabIndex = 5
        Me.rbt_XML.TabStop = True
        Me.rbt_XML.Text = "XML"
        Me.ToolTip1.SetToolTip(Me.rbt_XML, "XML形式（eXtensible Markup Language）でエクスポートします。")
        Me.rbt_XML.UseVisualStyleBackColor = True
        '
        'rbt_CSV
        '
        Me.rbt_CSV.AutoSize = True
        Me.rbt_CSV.Location = New System.Drawing.Point(40, 23)
        Me.rbt_CSV.Margin = New System.Windows.Forms.Padding(2)
        Me.rbt_CSV.Name = "rbt_CSV"
        Me.rbt_CSV.Size = New System.Drawing.Size(49, 19)
        Me.rbt_CSV.TabIndex = 4
        Me.rbt_CSV.TabStop = True
        Me.rbt_CSV.Text = "CSV"
        Me.ToolTip1.SetToolTip(Me.rbt_CSV, "CSV形式（カンマ区切り）でエクスポートします。")
        Me.rbt_CSV.UseVisualStyleBackColor = True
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
        'Column1
        '
        Me.Column1.HeaderText = "Column1"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Visible = False
        '
        'Column2
        '
        Me.Column2.HeaderText = "Column2"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Visible = False
        '
        'Column3
        '
        Me.Column3.HeaderText = "Column3"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Visible = False
        '
        'Column4
        '
        Me.Column4.HeaderText = "Column4"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Visible = False
        '
        'Column5
        '
        Me.Column5.HeaderText = "Column5"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Visible = False
        '
        'Column6
        '
        Me.Column6.HeaderText = "Column6"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Visible = False
        '
        'Column7
        '
        Me.Column7.HeaderText = "Column7"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Visible = False
        '
        'dgv_Export
        '
        Me.dgv_Export.AllowUserToAddRows = False
        Me.dgv_Export.AllowUserToDeleteRows = False
        Me.dgv_Export.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_Export.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Exp_KB_ID, Me.Exp_Date, Me.Exp_SB_ID, Me.Exp_Severity, Me.Exp_Title, Me.Exp_Description, Me.Exp_URL, Me.Exp_Size})
        Me.dgv_Export.Location = New System.Drawing.Point(149, 11)
        Me.dgv_Export.Margin = New System.Windows.Forms.Padding(2)
        Me.dgv_Export.Name = "dgv_Export"
        Me.dgv_Export.ReadOnly = True
        Me.dgv_Export.RowTemplate.Height = 24
        Me.dgv_Export.Size = New System.Drawing.Size(192, 144)
        Me.dgv_Export.TabIndex = 4
        '
        'Exp_KB_ID
        '
        Me.Exp_KB_ID.HeaderText = "KB ID"
        Me.Exp_KB_ID.Name = "Exp_KB_ID"
        Me.Exp_KB_ID.ReadOnly = True
        '
        'Exp_Date
        '
        Me.Exp_Date.HeaderText = "Installed On"
        Me.Exp_Date.Name = "Exp_Date"
        Me.Exp_Date.ReadOnly = True
        '
        'Exp_SB_ID
        '
        Me.Exp_SB_ID.HeaderText = "SB ID"
        Me.Exp_SB_ID.Name = "Exp_SB_ID"
        Me.Exp_SB_ID.ReadOnly = True
        '
        'Exp_Severity
        '
        Me.Exp_Severity.HeaderText = "Severity"
        Me.Exp_Severity.Name = "Exp_Severity"
        Me.Exp_Severity.ReadOnly = True
        '
        'Exp_Title
        '
        Me.Exp_Title.HeaderText = "Title"
        Me.Exp_Title.Name = "Exp_Title"
        Me.Exp_Title.ReadOnly = True
        '
        'Exp_Description
        '
        Me.Exp_Description.HeaderText = "Description"
        Me.Exp_Description.Name = "Exp_Description"
        Me.Exp_Description.ReadOnly = True
        '
        'Exp_URL
        '
        Me.Exp_URL.HeaderText = "URL"
        Me.Exp_URL.Name = "Exp_URL"
        Me.Exp_URL.ReadOnly = True
        '
        'Exp_Size
        '
        Me.Exp_Size.HeaderText = "Size"
        Me.Exp_Size.Name = "Exp_Size"
        Me.Exp_Size.ReadOnly = True
        '
        'frm_Export
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(170, 167)
        Me.Controls.Add(Me.dgv_Export)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btn_Export)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Export"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "エクスポート"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgv_Export, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btn_Export As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents rbt_HTML As RadioButton
    Friend WithEvents rbt_XML As RadioButton
    Friend WithEvents rbt_CSV As RadioButton
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents Process1 As Process
    Friend WithEvents dgv_wsh As DataGridView
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents dgv_Export As DataGridView
    Friend WithEvents Exp_KB_ID As DataGridViewTextBoxColumn
    Friend WithEvents Exp_Date As DataGridViewTextBoxColumn
    Friend WithEvents Exp_SB_ID As DataGridViewTextBoxColumn
    Friend WithEvents Exp_Severity As DataGridViewTextBoxColumn
    Friend WithEvents Exp_Title As DataGridViewTextBoxColumn
    Friend WithEvents Exp_Description As DataGridViewTextBoxColumn
    Friend WithEvents Exp_URL As DataGridViewTextBoxColumn
    Friend WithEvents Exp_Size As DataGridViewTextBoxColumn
End Class
