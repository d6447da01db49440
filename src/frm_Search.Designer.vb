<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Search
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Search))
        Me.dgv_Search = New System.Windows.Forms.DataGridView()
        Me.Search_KB_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Search_Date = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Search_SB_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Search_Severity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Search_Title = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Search_Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Search_SupportURL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Search_DownloadSize = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Search_Date_From_WMI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Search_Operation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Search_ResultCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Search_ServerSelection = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Search_UninstallationNotes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Search_ClientApplicationID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Search_ServiceID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Search_UninstallationSteps = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Search_Size4Sort = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Search_Keys4Sort = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txt_Keyword = New System.Windows.Forms.TextBox()
        Me.txt_KB_ID = New System.Windows.Forms.TextBox()
        Me.txt_SB_ID = New System.Windows.Forms.TextBox()
        Me.btn_Search = New System.Windows.Forms.Button()
        Me.cmb_Severity = New System.Windows.Forms.ComboBox()
        Me.cmb_YYYYMM_From = New System.Windows.Forms.ComboBox()
        Me.cmb_YYYYMM_To = New System.Windows.Forms.ComboBox()
        Me.rbt_OverWrite = New System.Windows.Forms.RadioButton()
        Me.rbt_AppendWrite = New System.Windows.Forms.RadioButton()
        Me.pnl_Bottom = New System.Windows.Forms.Panel()
        Me.lbl_Msg_Bottom = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Item_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Item_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Item_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Item_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Item_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Item_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Item_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.grp_Incremental = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grp_Input_Search = New System.Windows.Forms.GroupBox()
        Me.btn_Same_as_yyyyMM_From = New System.Windows.Forms.Button()
        Me.pnl_OverWrite_AppenWrite = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.grp_Condition = New System.Windows.Forms.GroupBox()
        CType(Me.dgv_Search, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_Bottom.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.grp_Incremental.SuspendLayout()
        Me.grp_Input_Search.SuspendLayout()
        Me.pnl_OverWrite_AppenWrite.SuspendLayout()
        Me.grp_Condition.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgv_Search
        '
        Me.dgv_Search.AllowUserToAddRows = False
        Me.dgv_Search.AllowUserToDeleteRows = False
        Me.dgv_Search.BackgroundColor = System.Drawing.Color.LightGreen
        Me.dgv_Search.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.dgv_Search.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_Search.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Search_KB_ID, Me.Search_Date, Me.Search_SB_ID, Me.Search_Severity, Me.Search_Title, Me.Search_Description, Me.Search_SupportURL, Me.Search_DownloadSize, Me.Search_Date_From_WMI, Me.Search_Operation, Me.Search_ResultCode, Me.Search_ServerSelection, Me.Search_UninstallationNotes, Me.Search_ClientApplicationID, Me.Search_ServiceID, Me.Search_UninstallationSteps, Me.Search_Size4Sort, Me.Search_Keys4Sort})
        Me.dgv_Search.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv_Search.Location = New System.Drawing.Point(0, 90)
        Me.dgv_Search.Margin = New System.Windows.Forms.Padding(2)
        Me.dgv_Search.MultiSelect = False
        Me.dgv_Search.Name = "dgv_Search"
        Me.dgv_Search.ReadOnly = True
        Me.dgv_Search.RowTemplate.Height = 24
        Me.dgv_Search.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Search.Size = New System.Drawing.Size(974, 427)
        Me.dgv_Search.TabIndex = 7
        '
        'Search_KB_ID
        '
        Me.Search_KB_ID.HeaderText = "KB ID"
        Me.Search_KB_ID.Name = "Search_KB_ID"
        Me.Search_KB_ID.ReadOnly = True
        '
        'Search_Date
        '
        Me.Search_Date.HeaderText = "Installed On"
        Me.Search_Date.Name = "Search_Date"
        Me.Search_Date.ReadOnly = True
        '
        'Search_SB_ID
        '
        Me.Search_SB_ID.HeaderText = "SB ID"
        Me.Search_SB_ID.Name = "Search_SB_ID"
        Me.Search_SB_ID.ReadOnly = True
        '
        'Search_Severity
        '
        Me.Search_Severity.HeaderText = "Severity"
        Me.Search_Severity.Name = "Search_Severity"
        Me.Search_Severity.ReadOnly = True
        '
        'Search_Title
        '
        Me.Search_Title.HeaderText = "Title"
        Me.Search_Title.Name = "Search_Title"
        Me.Search_Title.ReadOnly = True
        '
        'Search_Description
        '
        Me.Search_Description.HeaderText = "Description"
        Me.Search_Description.Name = "Search_Description"
        Me.Search_Description.ReadOnly = True
        '
        'Search_SupportURL
        '
        Me.Search_SupportURL.HeaderText = "Support URL"
        Me.Search_SupportURL.Name = "Search_SupportURL"
        Me.Search_SupportURL.ReadOnly = True
        '
        'Search_DownloadSize
        '
        Me.Search_DownloadSize.HeaderText = "Size"
        Me.Search_DownloadSize.Name = "Search_DownloadSize"
        Me.Search_DownloadSize.ReadOnly = True
        '
        'Search_Date_From_WMI
        '
        Me.Search_Date_From_WMI.HeaderText = "Date WSH"
        Me.Search_Date_From_WMI.Name = "Search_Date_From_WMI"
        Me.Search_Date_From_WMI.ReadOnly = True
        '
        'Search_Operation
        '
        Me.Search_Operation.HeaderText = "Operation"
        Me.Search_Operation.Name = "Search_Operation"
        Me.Search_Operation.ReadOnly = True
        '
        'Search_ResultCode
        '
        Me.Search_ResultCode.HeaderText = "Result Code"
        Me.Search_ResultCode.Name = "Search_ResultCode"
        Me.Search_ResultCode.ReadOnly = True
        '
        'Search_ServerSelection
        '
        Me.Search_ServerSelection.HeaderText = "Server Select"
        Me.Search_ServerSelection.Name = "Search_ServerSelection"
        Me.Search_ServerSelection.ReadOnly = True
        '
        'Search_UninstallationNotes
        '
        Me.Search_UninstallationNotes.HeaderText = "Uninstallation Notes"
        Me.Search_UninstallationNotes.Name = "Search_UninstallationNotes"
        Me.Search_UninstallationNotes.ReadOnly = True
        '
        'Search_ClientApplicationID
        '
        Me.Search_ClientApplicationID.HeaderText = "App ID"
        Me.Search_ClientApplicationID.Name = "Search_ClientApplicationID"
        Me.Search_ClientApplicationID.ReadOnly = True
        '
        'Search_ServiceID
        '
        Me.Search_ServiceID.HeaderText = "Service ID"
        Me.Search_ServiceID.Name = "Search_ServiceID"
        Me.Search_ServiceID.ReadOnly = True
        '
        'Search_UninstallationSteps
        '
        Me.Search_UninstallationSteps.HeaderText = "Uninstallation Steps"
        Me.Search_UninstallationSteps.Name = "Search_UninstallationSteps"
        Me.Search_UninstallationSteps.ReadOnly = True
        '
        'Search_Size4Sort
        '
        Me.Search_Size4Sort.HeaderText = "Size4Sort"
        Me.Search_Size4Sort.Name = "Search_Size4Sort"
        Me.Search_Size4Sort.ReadOnly = True
        '
        'Search_Keys4Sort
        '
        Me.Search_Keys4Sort.HeaderText = "Keys4Sort"
        Me.Search_Keys4Sort.Name = "Search_Keys4Sort"
        Me.Search_Keys4Sort.ReadOnly = True
        '
        'txt_Keyword
        '
        Me.txt_Keyword.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt_Keyword.Location = New System.Drawing.Point(87, 46)
        Me.txt_Keyword.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txt_Keyword.MaxLength = 100
        Me.txt_Keyword.Name = "txt_Keyword"
        Me.txt_Keyword.Size = New System.Drawing.Size(221, 23)
        Me.txt_Keyword.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txt_Keyword, "Title, Description に含まれる文字列をインクリメンタル・サーチします。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "大文字と小文字は区別されることに注意してください。他の項目と同時に指定する" &
        "ことはできません。 ")
        '
        'txt_KB_ID
        '
        Me.txt_KB_ID.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_KB_ID.Location = New System.Drawing.Point(87, 18)
        Me.txt_KB_ID.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txt_KB_ID.MaxLength = 7
        Me.txt_KB_ID.Name = "txt_KB_ID"
        Me.txt_KB_ID.Size = New System.Drawing.Size(91, 23)
        Me.txt_KB_ID.TabIndex = 0
        Me.txt_KB_ID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txt_KB_ID, "KB番号でインクリメンタル・サーチします。（KB : Knowledge Base）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "KB番号（数字）の一部を入力してください。他の項目と同時に指定することはできま" &
        "せん。")
        '
        'txt_SB_ID
        '
        Me.txt_SB_ID.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_SB_ID.Location = New System.Drawing.Point(238, 18)
        Me.txt_SB_ID.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txt_SB_ID.MaxLength = 4
        Me.txt_SB_ID.Name = "txt_SB_ID"
        Me.txt_SB_ID.Size = New System.Drawing.Size(70, 23)
        Me.txt_SB_ID.TabIndex = 1
        Me.txt_SB_ID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txt_SB_ID, "SB番号でインクリメンタル・サーチします。（SB : Security Bulletin）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "SB番号（数字とハイフン）の一部を入力してください。他の項目と同時に指定することはでき" &
        "ません。")
        '
        'btn_Search
        '
        Me.btn_Search.BackColor = System.Drawing.Color.PaleGreen
        Me.btn_Search.Image = CType(resources.GetObject("btn_Search.Image"), System.Drawing.Image)
        Me.btn_Search.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Search.Location = New System.Drawing.Point(526, 42)
        Me.btn_Search.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_Search.Name = "btn_Search"
        Me.btn_Search.Size = New System.Drawing.Size(90, 28)
        Me.btn_Search.TabIndex = 3
        Me.btn_Search.Text = "検索開始"
        Me.btn_Search.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btn_Search, "指定された条件で検索します。")
        Me.btn_Search.UseVisualStyleBackColor = False
        '
        'cmb_Severity
        '
        Me.cmb_Severity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Severity.FormattingEnabled = True
        Me.cmb_Severity.Location = New System.Drawing.Point(211, 45)
        Me.cmb_Severity.Margin = New System.Windows.Forms.Padding(2)
        Me.cmb_Severity.Name = "cmb_Severity"
        Me.cmb_Severity.Size = New System.Drawing.Size(226, 23)
        Me.cmb_Severity.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmb_Severity, "Severity（重要度・緊急性）をキーに検索します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "選択したら［検索開始］をクリックしてください。他の項目と同時に使用することはで" &
        "きません。")
        '
        'cmb_YYYYMM_From
        '
        Me.cmb_YYYYMM_From.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_YYYYMM_From.FormattingEnabled = True
        Me.cmb_YYYYMM_From.Location = New System.Drawing.Point(211, 17)
        Me.cmb_YYYYMM_From.Margin = New System.Windows.Forms.Padding(2)
        Me.cmb_YYYYMM_From.Name = "cmb_YYYYMM_From"
        Me.cmb_YYYYMM_From.Size = New System.Drawing.Size(100, 23)
        Me.cmb_YYYYMM_From.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmb_YYYYMM_From, "InstalledOn の年月で検索します（開始年月）。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "年月以外の項目と同時に指定することはできません。 ")
        '
        'cmb_YYYYMM_To
        '
        Me.cmb_YYYYMM_To.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_YYYYMM_To.FormattingEnabled = True
        Me.cmb_YYYYMM_To.Location = New System.Drawing.Point(337, 17)
        Me.cmb_YYYYMM_To.Margin = New System.Windows.Forms.Padding(2)
        Me.cmb_YYYYMM_To.Name = "cmb_YYYYMM_To"
        Me.cmb_YYYYMM_To.Size = New System.Drawing.Size(100, 23)
        Me.cmb_YYYYMM_To.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmb_YYYYMM_To, "InstalledOn の年月で検索します（終了年月）。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "年月を指定したら［検索開始］をクリックしてください。")
        '
        'rbt_OverWrite
        '
        Me.rbt_OverWrite.AutoSize = True
        Me.rbt_OverWrite.BackColor = System.Drawing.Color.Transparent
        Me.rbt_OverWrite.Location = New System.Drawing.Point(12, 5)
        Me.rbt_OverWrite.Margin = New System.Windows.Forms.Padding(2)
        Me.rbt_OverWrite.Name = "rbt_OverWrite"
        Me.rbt_OverWrite.Size = New System.Drawing.Size(58, 19)
        Me.rbt_OverWrite.TabIndex = 0
        Me.rbt_OverWrite.TabStop = True
        Me.rbt_OverWrite.Text = "上書き"
        Me.ToolTip1.SetToolTip(Me.rbt_OverWrite, "前回の結果をクリアして、新たに検索結果を表示します。")
        Me.rbt_OverWrite.UseVisualStyleBackColor = False
        '
        'rbt_AppendWrite
        '
        Me.rbt_AppendWrite.AutoSize = True
        Me.rbt_AppendWrite.BackColor = System.Drawing.Color.Transparent
        Me.rbt_AppendWrite.Location = New System.Drawing.Point(12, 26)
        Me.rbt_AppendWrite.Margin = New System.Windows.Forms.Padding(2)
        Me.rbt_AppendWrite.Name = "rbt_AppendWrite"
        Me.rbt_AppendWrite.Size = New System.Drawing.Size(49, 19)
        Me.rbt_AppendWrite.TabIndex = 1
        Me.rbt_AppendWrite.TabStop = True
        Me.rbt_AppendWrite.Text = "追記"
        Me.ToolTip1.SetToolTip(Me.rbt_AppendWrite, "前回の結果を残して、新たな検索結果を書き足していきます。")
        Me.rbt_AppendWrite.UseVisualStyleBackColor = False
        '
        'pnl_Bottom
        '
        Me.pnl_Bottom.BackColor = System.Drawing.Color.LemonChiffon
        Me.pnl_Bottom.Controls.Add(Me.lbl_Msg_Bottom)
        Me.pnl_Bottom.Controls.Add(Me.StatusStrip1)
        Me.pnl_Bottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnl_Bottom.Location = New System.Drawing.Point(0, 517)
        Me.pnl_Bottom.Margin = New System.Windows.Forms.Padding(2)
        Me.pnl_Bottom.Name = "pnl_Bottom"
        Me.pnl_Bottom.Size = New System.Drawing.Size(974, 44)
        Me.pnl_Bottom.TabIndex = 8
        '
        'lbl_Msg_Bottom
        '
        Me.lbl_Msg_Bottom.AutoSize = True
        Me.lbl_Msg_Bottom.Font = New System.Drawing.Font("メイリオ", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Msg_Bottom.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Msg_Bottom.Location = New System.Drawing.Point(22, 3)
        Me.lbl_Msg_Bottom.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_Msg_Bottom.Name = "lbl_Msg_Bottom"
        Me.lbl_Msg_Bottom.Size = New System.Drawing.Size(20, 17)
        Me.lbl_Msg_Bottom.TabIndex = 0
        Me.lbl_Msg_Bottom.Text = "..."
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 11, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(974, 44)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.BackColor = System.Drawing.Color.LemonChiffon
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Item_0, Me.Item_1, Me.Item_2, Me.Item_3, Me.Item_4, Me.Item_5, Me.Item_6})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(149, 158)
        '
        'Item_0
        '
        Me.Item_0.Name = "Item_0"
        Me.Item_0.Size = New System.Drawing.Size(148, 22)
        Me.Item_0.Text = "Installed On"
        '
        'Item_1
        '
        Me.Item_1.Name = "Item_1"
        Me.Item_1.Size = New System.Drawing.Size(148, 22)
        Me.Item_1.Text = "SB ID"
        '
        'Item_2
        '
        Me.Item_2.Name = "Item_2"
        Me.Item_2.Size = New System.Drawing.Size(148, 22)
        Me.Item_2.Text = "Severity"
        '
        'Item_3
        '
        Me.Item_3.Name = "Item_3"
        Me.Item_3.Size = New System.Drawing.Size(148, 22)
        Me.Item_3.Text = "Title"
        '
        'Item_4
        '
        Me.Item_4.Name = "Item_4"
        Me.Item_4.Size = New System.Drawing.Size(148, 22)
        Me.Item_4.Text = "Description"
        '
        'Item_5
        '
        Me.Item_5.Name = "Item_5"
        Me.Item_5.Size = New System.Drawing.Size(148, 22)
        Me.Item_5.Text = "Support URL"
        '
        'Item_6
        '
        Me.Item_6.Name = "Item_6"
        Me.Item_6.Size = New System.Drawing.Size(148, 22)
        Me.Item_6.Text = "Size"
        '
        'grp_Incremental
        '
        Me.grp_Incremental.BackColor = System.Drawing.Color.LightCyan
        Me.grp_Incremental.Controls.Add(Me.txt_SB_ID)
        Me.grp_Incremental.Controls.Add(Me.txt_KB_ID)
        Me.grp_Incremental.Controls.Add(Me.txt_Keyword)
        Me.grp_Incremental.Controls.Add(Me.Label2)
        Me.grp_Incremental.Controls.Add(Me.Label1)
        Me.grp_Incremental.Controls.Add(Me.Label3)
        Me.grp_Incremental.Location = New System.Drawing.Point(11, 9)
        Me.grp_Incremental.Margin = New System.Windows.Forms.Padding(0)
        Me.grp_Incremental.Name = "grp_Incremental"
        Me.grp_Incremental.Padding = New System.Windows.Forms.Padding(2)
        Me.grp_Incremental.Size = New System.Drawing.Size(320, 77)
        Me.grp_Incremental.TabIndex = 0
        Me.grp_Incremental.TabStop = False
        Me.grp_Incremental.Text = "Incremental Search"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(192, 21)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "SB ID"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(39, 21)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "KB ID"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 49)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 15)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Keyword"
        '
        'grp_Input_Search
        '
        Me.grp_Input_Search.BackColor = System.Drawing.Color.LightCyan
        Me.grp_Input_Search.Controls.Add(Me.btn_Same_as_yyyyMM_From)
        Me.grp_Input_Search.Controls.Add(Me.pnl_OverWrite_AppenWrite)
        Me.grp_Input_Search.Controls.Add(Me.cmb_YYYYMM_To)
        Me.grp_Input_Search.Controls.Add(Me.cmb_YYYYMM_From)
        Me.grp_Input_Search.Controls.Add(Me.cmb_Severity)
        Me.grp_Input_Search.Controls.Add(Me.btn_Search)
        Me.grp_Input_Search.Controls.Add(Me.Label6)
        Me.grp_Input_Search.Controls.Add(Me.Label5)
        Me.grp_Input_Search.Controls.Add(Me.Label4)
        Me.grp_Input_Search.Location = New System.Drawing.Point(341, 9)
        Me.grp_Input_Search.Margin = New System.Windows.Forms.Padding(0)
        Me.grp_Input_Search.Name = "grp_Input_Search"
        Me.grp_Input_Search.Padding = New System.Windows.Forms.Padding(2)
        Me.grp_Input_Search.Size = New System.Drawing.Size(624, 77)
        Me.grp_Input_Search.TabIndex = 1
        Me.grp_Input_Search.TabStop = False
        Me.grp_Input_Search.Text = "Batch Search"
        '
        'btn_Same_as_yyyyMM_From
        '
        Me.btn_Same_as_yyyyMM_From.Location = New System.Drawing.Point(443, 15)
        Me.btn_Same_as_yyyyMM_From.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_Same_as_yyyyMM_From.Name = "btn_Same_as_yyyyMM_From"
        Me.btn_Same_as_yyyyMM_From.Size = New System.Drawing.Size(80, 24)
        Me.btn_Same_as_yyyyMM_From.TabIndex = 12
        Me.btn_Same_as_yyyyMM_From.Text = "終了=開始"
        Me.btn_Same_as_yyyyMM_From.UseVisualStyleBackColor = True
        '
        'pnl_OverWrite_AppenWrite
        '
        Me.pnl_OverWrite_AppenWrite.BackColor = System.Drawing.Color.PaleGreen
        Me.pnl_OverWrite_AppenWrite.Controls.Add(Me.rbt_AppendWrite)
        Me.pnl_OverWrite_AppenWrite.Controls.Add(Me.rbt_OverWrite)
        Me.pnl_OverWrite_AppenWrite.Location = New System.Drawing.Point(17, 18)
        Me.pnl_OverWrite_AppenWrite.Margin = New System.Windows.Forms.Padding(2)
        Me.pnl_OverWrite_AppenWrite.Name = "pnl_OverWrite_AppenWrite"
        Me.pnl_OverWrite_AppenWrite.Size = New System.Drawing.Size(92, 52)
        Me.pnl_OverWrite_AppenWrite.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(314, 21)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(19, 15)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "～"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(128, 21)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 15)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "InstalledOn"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(145, 49)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 15)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Severity"
        '
        'grp_Condition
        '
        Me.grp_Condition.BackColor = System.Drawing.Color.LemonChiffon
        Me.grp_Condition.Controls.Add(Me.grp_Input_Search)
        Me.grp_Condition.Controls.Add(Me.grp_Incremental)
        Me.grp_Condition.Dock = System.Windows.Forms.DockStyle.Top
        Me.grp_Condition.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grp_Condition.ForeColor = System.Drawing.Color.Black
        Me.grp_Condition.Location = New System.Drawing.Point(0, 0)
        Me.grp_Condition.Margin = New System.Windows.Forms.Padding(0)
        Me.grp_Condition.Name = "grp_Condition"
        Me.grp_Condition.Padding = New System.Windows.Forms.Padding(0)
        Me.grp_Condition.Size = New System.Drawing.Size(974, 90)
        Me.grp_Condition.TabIndex = 0
        Me.grp_Condition.TabStop = False
        '
        'frm_Search
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(974, 561)
        Me.Controls.Add(Me.dgv_Search)
        Me.Controls.Add(Me.pnl_Bottom)
        Me.Controls.Add(Me.grp_Condition)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(990, 600)
        Me.Name = "frm_Search"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "検索"
        CType(Me.dgv_Search, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_Bottom.ResumeLayout(False)
        Me.pnl_Bottom.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.grp_Incremental.ResumeLayout(False)
        Me.grp_Incremental.PerformLayout()
        Me.grp_Input_Search.ResumeLayout(False)
        Me.grp_Input_Search.PerformLayout()
        Me.pnl_OverWrite_AppenWrite.ResumeLayout(False)
        Me.pnl_OverWrite_AppenWrite.PerformLayout()
        Me.grp_Condition.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgv_Search As DataGridView
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents pnl_Bottom As Panel
    Friend WithEvents lbl_Msg_Bottom As Label
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents Search_KB_ID As DataGridViewTextBoxColumn
    Friend WithEvents Search_Date As DataGridViewTextBoxColumn
    Friend WithEvents Search_SB_ID As DataGridViewTextBoxColumn
    Friend WithEvents Search_Severity As DataGridViewTextBoxColumn
    Friend WithEvents Search_Title As DataGridViewTextBoxColumn
    Friend WithEvents Search_Description As DataGridViewTextBoxColumn
    Friend WithEvents Search_SupportURL As DataGridViewTextBoxColumn
    Friend WithEvents Search_DownloadSize As DataGridViewTextBoxColumn
    Friend WithEvents Search_Date_From_WMI As DataGridViewTextBoxColumn
    Friend WithEvents Search_Operation As DataGridViewTextBoxColumn
    Friend WithEvents Search_ResultCode As DataGridViewTextBoxColumn
    Friend WithEvents Search_ServerSelection As DataGridViewTextBoxColumn
    Friend WithEvents Search_UninstallationNotes As DataGridViewTextBoxColumn
    Friend WithEvents Search_ClientApplicationID As DataGridViewTextBoxColumn
    Friend WithEvents Search_ServiceID As DataGridViewTextBoxColumn
    Friend WithEvents Search_UninstallationSteps As DataGridViewTextBoxColumn
    Friend WithEvents Search_Size4Sort As DataGridViewTextBoxColumn
    Friend WithEvents Search_Keys4Sort As DataGridViewTextBoxColumn
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents Item_0 As ToolStripMenuItem
    Friend WithEvents Item_1 As ToolStripMenuItem
    Friend WithEvents Item_2 As ToolStripMenuItem
    Friend WithEvents Item_3 As ToolStripMenuItem
    Friend WithEvents Item_4 As ToolStripMenuItem
    Friend WithEvents Item_5 As ToolStripMenuItem
    Friend WithEvents Item_6 As ToolStripMenuItem
    Friend WithEvents grp_Incremental As GroupBox
    Friend WithEvents txt_SB_ID As TextBox
    Friend WithEvents txt_KB_ID As TextBox
    Friend WithEvents txt_Keyword As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents grp_Input_Search As GroupBox
    Friend WithEvents btn_Same_as_yyyyMM_From As Button
    Friend WithEvents pnl_OverWrite_AppenWrite As Panel
    Friend WithEvents rbt_AppendWrite As RadioButton
    Friend WithEvents rbt_OverWrite As RadioButton
    Friend WithEvents cmb_YYYYMM_To As ComboBox
    Friend WithEvents cmb_YYYYMM_From As ComboBox
    Friend WithEvents cmb_Severity As ComboBox
    Friend WithEvents btn_Search As Button
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents grp_Condition As GroupBox
End Class
