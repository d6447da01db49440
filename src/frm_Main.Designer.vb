Partial Class frm_Main
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Main))
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btn_Export = New System.Windows.Forms.Button()
        Me.btn_Get_History = New System.Windows.Forms.Button()
        Me.btn_SendMail = New System.Windows.Forms.Button()
        Me.dgv_WUA = New System.Windows.Forms.DataGridView()
        Me.WUA_KBID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WUA_SBID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WUA_Severity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WUA_Title = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WUA_Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WUA_DownloadSize = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WUA_MoreInfoUris = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AutoSelectOnWebSites = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CanRequireSource = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Deadline = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DeploymentAction = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DownloadPriority = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EulaText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HandlerID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InstallationBehavior_RebootBehavior = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IsBeta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IsDownloaded = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IsHidden = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IsInstalled = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IsMandatory = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IsUninstallable = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KBArticleIDs = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Languages = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LastDeploymentChangeTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MaxDownloadSize = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MinDownloadSize = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MoreInfoUrls = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MsrcSeverity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RecommendedCpuSpeed = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RecommendedHardDiskSpace = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RecommendedMemory = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReleaseNotes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SupportUrl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Title = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UninstallationNotes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_Settings = New System.Windows.Forms.Button()
        Me.btn_Search = New System.Windows.Forms.Button()
        Me.btn_CoffeeWare = New System.Windows.Forms.Button()
        Me.btn_WindowsUpdate = New System.Windows.Forms.Button()
        Me.btn_OS_Info = New System.Windows.Forms.Button()
        Me.btn_LiveUpdate = New System.Windows.Forms.Button()
        Me.dgv_WSH = New System.Windows.Forms.DataGridView()
        Me.WSH_00_KB_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WSH_01_InstalledOn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WSH_02_SB_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WSH_03_Severity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WSH_04_Title = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WSH_05_Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WSH_06_SupportURL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WSH_07_DownloadSize = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WSH_08_Date = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WSH_09_Operation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WSH_10_ResultCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WSH_11_ServerSelection = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WSH_12_UninstallationNotes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WSH_13_ClientApplicationID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WSH_14_ServiceID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WSH_15_UninstallationSteps = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WSH_16_Size4Sort = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WSH_17_Keys4Sort = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_Manual = New System.Windows.Forms.Button()
        Me.btn_Show_Summary = New System.Windows.Forms.Button()
        Me.chk_Hidden_WinDefender = New System.Windows.Forms.CheckBox()
        Me.dgv_WMI = New System.Windows.Forms.DataGridView()
        Me.WMI_HotFixID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WMI_Caption = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WMI_Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WMI_ServicePackInEffect = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WMI_InstalledOn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WMI_InstalledBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WMI_Status = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_Bravelor = New System.Windows.Forms.Button()
        Me.pnl_Bottom = New System.Windows.Forms.Panel()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.lbl_Msg_Bottom = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.pnl_Top = New System.Windows.Forms.Panel()
        Me.lbl_Top_HiddenCount = New System.Windows.Forms.Label()
        Me.lbl_Top_WSHCount = New System.Windows.Forms.Label()
        Me.lbl_Msg_Top = New System.Windows.Forms.Label()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.pnl_DataGridView = New System.Windows.Forms.Panel()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Item_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Item_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Item_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Item_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Item_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Item_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Item_6 = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.dgv_WUA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_WSH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_WMI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_Bottom.SuspendLayout()
        Me.pnl_Top.SuspendLayout()
        Me.pnl_DataGridView.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_Export
        '
        Me.btn_Export.BackColor = System.Drawing.Color.White
        Me.btn_Export.Image = CType(resources.GetObject("btn_Export.Image"), System.Drawing.Image)
        Me.btn_Export.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Export.Location = New System.Drawing.Point(450, 8)
        Me.btn_Export.Name = "btn_Export"
        Me.btn_Export.Size = New System.Drawing.Size(180, 58)
        Me.btn_Export.TabIndex = 2
        Me.btn_Export.Text = "エクスポート"
        Me.btn_Export.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btn_Export, "履歴をエクスポート（ファイルに出力）します。")
        Me.btn_Export.UseVisualStyleBackColor = False
        '
        'btn_Get_History
        '
        Me.btn_Get_History.BackColor = System.Drawing.Color.White
        Me.btn_Get_History.Image = CType(resources.GetObject("btn_Get_History.Image"), System.Drawing.Image)
        Me.btn_Get_History.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Get_History.Location = New System.Drawing.Point(20, 8)
        Me.btn_Get_History.Name = "btn_Get_History"
        Me.btn_Get_History.Size = New System.Drawing.Size(160, 58)
        Me.btn_Get_History.TabIndex = 0
        Me.btn_Get_History.Text = "履歴取得"
        Me.btn_Get_History.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btn_Get_History, "Windows Update の履歴を取得します。")
        Me.btn_Get_History.UseVisualStyleBackColor = False
        '
        'btn_SendMail
        '
        Me.btn_SendMail.BackColor = System.Drawing.Color.White
        Me.btn_SendMail.Location = New System.Drawing.Point(1750, 11)
        Me.btn_SendMail.Name = "btn_SendMail"
        Me.btn_SendMail.Size = New System.Drawing.Size(140, 58)
        Me.btn_SendMail.TabIndex = 3
        Me.btn_SendMail.Text = "質問・要望"
        Me.ToolTip1.SetToolTip(Me.btn_SendMail, "サンプル工房に質問・要望などのメールを送信します。")
        Me.btn_SendMail.UseVisualStyleBackColor = False
        '
        'dgv_WUA
        '
        Me.dgv_WUA.AllowUserToAddRows = False
        Me.dgv_WUA.AllowUserToDeleteRows = False
        Me.dgv_WUA.AllowUserToOrderColumns = True
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.Gainsboro
        Me.dgv_WUA.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.dgv_WUA.BackgroundColor = System.Drawing.Color.LemonChiffon
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_WUA.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dgv_WUA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_WUA.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.WUA_KBID, Me.WUA_SBID, Me.WUA_Severity, Me.WUA_Title, Me.WUA_Description, Me.WUA_DownloadSize, Me.WUA_MoreInfoUris, Me.AutoSelectOnWebSites, Me.CanRequireSource, Me.Deadline, Me.DeploymentAction, Me.Description, Me.DownloadPriority, Me.EulaText, Me.HandlerID, Me.InstallationBehavior_RebootBehavior, Me.IsBeta, Me.IsDownloaded, Me.IsHidden, Me.IsInstalled, Me.IsMandatory, Me.IsUninstallable, Me.KBArticleIDs, Me.Languages, Me.LastDeploymentChangeTime, Me.MaxDownloadSize, Me.MinDownloadSize, Me.MoreInfoUrls, Me.MsrcSeverity, Me.RecommendedCpuSpeed, Me.RecommendedHardDiskSpace, Me.RecommendedMemory, Me.ReleaseNotes, Me.SupportUrl, Me.Title, Me.Type, Me.UninstallationNotes})
        Me.dgv_WUA.Location = New System.Drawing.Point(18, 306)
        Me.dgv_WUA.MultiSelect = False
        Me.dgv_WUA.Name = "dgv_WUA"
        Me.dgv_WUA.ReadOnly = True
        Me.dgv_WUA.RowHeadersWidth = 51
        Me.dgv_WUA.RowTemplate.Height = 24
        Me.dgv_WUA.Size = New System.Drawing.Size(1750, 256)
        Me.dgv_WUA.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.dgv_WUA, "［ダブル］クリックで明細表示、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "［右］クリックで Support URI をブラウザー表示できます。")
        '
        'WUA_KBID
        '
        Me.WUA_KBID.HeaderText = "KB ID"
        Me.WUA_KBID.MinimumWidth = 6
        Me.WUA_KBID.Name = "WUA_KBID"
        Me.WUA_KBID.ReadOnly = True
        Me.WUA_KBID.ToolTipText = "KB Article ID"
        Me.WUA_KBID.Width = 125
        '
        'WUA_SBID
        '
        Me.WUA_SBID.HeaderText = "SB ID"
        Me.WUA_SBID.MinimumWidth = 6
        Me.WUA_SBID.Name = "WUA_SBID"
        Me.WUA_SBID.ReadOnly = True
        Me.WUA_SBID.ToolTipText = "Security Bulletin ID"
        Me.WUA_SBID.Width = 125
        '
        'WUA_Severity
        '
        Me.WUA_Severity.HeaderText = "Severity"
        Me.WUA_Severity.MinimumWidth = 6
        Me.WUA_Severity.Name = "WUA_Severity"
        Me.WUA_Severity.ReadOnly = True
        Me.WUA_Severity.ToolTipText = "MsrcSeverity"
        Me.WUA_Severity.Width = 125
        '
        'WUA_Title
        '
        Me.WUA_Title.HeaderText = "Title"
        Me.WUA_Title.MinimumWidth = 6
        Me.WUA_Title.Name = "WUA_Title"
        Me.WUA_Title.ReadOnly = True
        Me.WUA_Title.Width = 125
        '
        'WUA_Description
        '
        Me.WUA_Description.HeaderText = "Description"
        Me.WUA_Description.MinimumWidth = 6
        Me.WUA_Description.Name = "WUA_Description"
        Me.WUA_Description.ReadOnly = True
        Me.WUA_Description.Width = 125
        '
        'WUA_DownloadSize
        '
        Me.WUA_DownloadSize.HeaderText = "Size"
        Me.WUA_DownloadSize.MinimumWidth = 6
        Me.WUA_DownloadSize.Name = "WUA_DownloadSize"
        Me.WUA_DownloadSize.ReadOnly = True
        Me.WUA_DownloadSize.ToolTipText = "Max Download Size"
        Me.WUA_DownloadSize.Width = 125
        '
        'WUA_MoreInfoUris
        '
        Me.WUA_MoreInfoUris.HeaderText = "URI"
        Me.WUA_MoreInfoUris.MinimumWidth = 6
        Me.WUA_MoreInfoUris.Name = "WUA_MoreInfoUris"
        Me.WUA_MoreInfoUris.ReadOnly = True
        Me.WUA_MoreInfoUris.Width = 125
        '
        'AutoSelectOnWebSites
        '
        Me.AutoSelectOnWebSites.HeaderText = "AutoSelectOnWebSites"
        Me.AutoSelectOnWebSites.MinimumWidth = 6
        Me.AutoSelectOnWebSites.Name = "AutoSelectOnWebSites"
        Me.AutoSelectOnWebSites.ReadOnly = True
        Me.AutoSelectOnWebSites.Width = 125
        '
        'CanRequireSource
        '
        Me.CanRequireSource.HeaderText = "CanRequireSource"
        Me.CanRequireSource.MinimumWidth = 6
        Me.CanRequireSource.Name = "CanRequireSource"
        Me.CanRequireSource.ReadOnly = True
        Me.CanRequireSource.Width = 125
        '
        'Deadline
        '
        Me.Deadline.HeaderText = "Deadline"
        Me.Deadline.MinimumWidth = 6
        Me.Deadline.Name = "Deadline"
        Me.Deadline.ReadOnly = True
        Me.Deadline.Width = 125
        '
        'DeploymentAction
        '
        Me.DeploymentAction.HeaderText = "DeploymentAction"
        Me.DeploymentAction.MinimumWidth = 6
        Me.DeploymentAction.Name = "DeploymentAction"
        Me.DeploymentAction.ReadOnly = True
        Me.DeploymentAction.Width = 125
        '
        'Description
        '
        Me.Description.HeaderText = "Description"
        Me.Description.MinimumWidth = 6
        Me.Description.Name = "Description"
        Me.Description.ReadOnly = True
        Me.Description.Width = 125
        '
        'DownloadPriority
        '
        Me.DownloadPriority.HeaderText = "DownloadPriority"
        Me.DownloadPriority.MinimumWidth = 6
        Me.DownloadPriority.Name = "DownloadPriority"
        Me.DownloadPriority.ReadOnly = True
        Me.DownloadPriority.Width = 125
        '
        'EulaText
        '
        Me.EulaText.HeaderText = "EulaText"
        Me.EulaText.MinimumWidth = 6
        Me.EulaText.Name = "EulaText"
        Me.EulaText.ReadOnly = True
        Me.EulaText.Width = 125
        '
        'HandlerID
        '
        Me.HandlerID.HeaderText = "HandlerID"
        Me.HandlerID.MinimumWidth = 6
        Me.HandlerID.Name = "HandlerID"
        Me.HandlerID.ReadOnly = True
        Me.HandlerID.Width = 125
        '
        'InstallationBehavior_RebootBehavior
        '
        Me.InstallationBehavior_RebootBehavior.HeaderText = "InstallationBehavior.RebootBehavior"
        Me.InstallationBehavior_RebootBehavior.MinimumWidth = 6
        Me.InstallationBehavior_RebootBehavior.Name = "InstallationBehavior_RebootBehavior"
        Me.InstallationBehavior_RebootBehavior.ReadOnly = True
        Me.InstallationBehavior_RebootBehavior.Width = 125
        '
        'IsBeta
        '
        Me.IsBeta.HeaderText = "IsBeta"
        Me.IsBeta.MinimumWidth = 6
        Me.IsBeta.Name = "IsBeta"
        Me.IsBeta.ReadOnly = True
        Me.IsBeta.Width = 125
        '
        'IsDownloaded
        '
        Me.IsDownloaded.HeaderText = "IsDownloaded"
        Me.IsDownloaded.MinimumWidth = 6
        Me.IsDownloaded.Name = "IsDownloaded"
        Me.IsDownloaded.ReadOnly = True
        Me.IsDownloaded.Width = 125
        '
        'IsHidden
        '
        Me.IsHidden.HeaderText = "IsHidden"
        Me.IsHidden.MinimumWidth = 6
        Me.IsHidden.Name = "IsHidden"
        Me.IsHidden.ReadOnly = True
        Me.IsHidden.Width = 125
        '
        'IsInstalled
        '
        Me.IsInstalled.HeaderText = "IsInstalled"
        Me.IsInstalled.MinimumWidth = 6
        Me.IsInstalled.Name = "IsInstalled"
        Me.IsInstalled.ReadOnly = True
        Me.IsInstalled.Width = 125
        '
        'IsMandatory
        '
        Me.IsMandatory.HeaderText = "IsMandatory"
        Me.IsMandatory.MinimumWidth = 6
        Me.IsMandatory.Name = "IsMandatory"
        Me.IsMandatory.ReadOnly = True
        Me.IsMandatory.Width = 125
        '
        'IsUninstallable
        '
        Me.IsUninstallable.HeaderText = "IsUninstallable"
        Me.IsUninstallable.MinimumWidth = 6
        Me.IsUninstallable.Name = "IsUninstallable"
        Me.IsUninstallable.ReadOnly = True
        Me.IsUninstallable.Width = 125
        '
        'KBArticleIDs
        '
        Me.KBArticleIDs.HeaderText = "KBArticleIDs"
        Me.KBArticleIDs.MinimumWidth = 6
        Me.KBArticleIDs.Name = "KBArticleIDs"
        Me.KBArticleIDs.ReadOnly = True
        Me.KBArticleIDs.Width = 125
        '
        'Languages
        '
        Me.Languages.HeaderText = "Languages"
        Me.Languages.MinimumWidth = 6
        Me.Languages.Name = "Languages"
        Me.Languages.ReadOnly = True
        Me.Languages.Width = 125
        '
        'LastDeploymentChangeTime
        '
        Me.LastDeploymentChangeTime.HeaderText = "LastDeploymentChangeTime"
        Me.LastDeploymentChangeTime.MinimumWidth = 6
        Me.LastDeploymentChangeTime.Name = "LastDeploymentChangeTime"
        Me.LastDeploymentChangeTime.ReadOnly = True
        Me.LastDeploymentChangeTime.Width = 125
        '
        'MaxDownloadSize
        '
        Me.MaxDownloadSize.HeaderText = "MaxDownloadSize"
        Me.MaxDownloadSize.MinimumWidth = 6
        Me.MaxDownloadSize.Name = "MaxDownloadSize"
        Me.MaxDownloadSize.ReadOnly = True
        Me.MaxDownloadSize.Width = 125
        '
        'MinDownloadSize
        '
        Me.MinDownloadSize.HeaderText = "MinDownloadSize"
        Me.MinDownloadSize.MinimumWidth = 6
        Me.MinDownloadSize.Name = "MinDownloadSize"
        Me.MinDownloadSize.ReadOnly = True
        Me.MinDownloadSize.Width = 125
        '
        'MoreInfoUrls
        '
        Me.MoreInfoUrls.HeaderText = "MoreInfoUrls"
        Me.MoreInfoUrls.MinimumWidth = 6
        Me.MoreInfoUrls.Name = "MoreInfoUrls"
        Me.MoreInfoUrls.ReadOnly = True
        Me.MoreInfoUrls.Width = 125
        '
        'MsrcSeverity
        '
        Me.MsrcSeverity.HeaderText = "MsrcSeverity"
        Me.MsrcSeverity.MinimumWidth = 6
        Me.MsrcSeverity.Name = "MsrcSeverity"
        Me.MsrcSeverity.ReadOnly = True
        Me.MsrcSeverity.Width = 125
        '
        'RecommendedCpuSpeed
        '
        Me.RecommendedCpuSpeed.HeaderText = "RecommendedCpuSpeed"
        Me.RecommendedCpuSpeed.MinimumWidth = 6
        Me.RecommendedCpuSpeed.Name = "RecommendedCpuSpeed"
        Me.RecommendedCpuSpeed.ReadOnly = True
        Me.RecommendedCpuSpeed.Width = 125
        '
        'RecommendedHardDiskSpace
        '
        Me.RecommendedHardDiskSpace.HeaderText = "RecommendedHardDiskSpace"
        Me.RecommendedHardDiskSpace.MinimumWidth = 6
        Me.RecommendedHardDiskSpace.Name = "RecommendedHardDiskSpace"
        Me.RecommendedHardDiskSpace.ReadOnly = True
        Me.RecommendedHardDiskSpace.Width = 125
        '
        'RecommendedMemory
        '
        Me.RecommendedMemory.HeaderText = "RecommendedMemory"
        Me.RecommendedMemory.MinimumWidth = 6
        Me.RecommendedMemory.Name = "RecommendedMemory"
        Me.RecommendedMemory.ReadOnly = True
        Me.RecommendedMemory.Width = 125
        '
        'ReleaseNotes
        '
        Me.ReleaseNotes.HeaderText = "ReleaseNotes"
        Me.ReleaseNotes.MinimumWidth = 6
        Me.ReleaseNotes.Name = "ReleaseNotes"
        Me.ReleaseNotes.ReadOnly = True
        Me.ReleaseNotes.Width = 125
        '
        'SupportUrl
        '
        Me.SupportUrl.HeaderText = "SupportUrl"
        Me.SupportUrl.MinimumWidth = 6
        Me.SupportUrl.Name = "SupportUrl"
        Me.SupportUrl.ReadOnly = True
        Me.SupportUrl.Width = 125
        '
        'Title
        '
        Me.Title.HeaderText = "Title"
        Me.Title.MinimumWidth = 6
        Me.Title.Name = "Title"
        Me.Title.ReadOnly = True
        Me.Title.Width = 125
        '
        'Type
        '
        Me.Type.HeaderText = "Type"
        Me.Type.MinimumWidth = 6
        Me.Type.Name = "Type"
        Me.Type.ReadOnly = True
        Me.Type.Width = 125
        '
        'UninstallationNotes
        '
        Me.UninstallationNotes.HeaderText = "UninstallationNotes"
        Me.UninstallationNotes.MinimumWidth = 6
        Me.UninstallationNotes.Name = "UninstallationNotes"
        Me.UninstallationNotes.ReadOnly = True
        Me.UninstallationNotes.Width = 125
        '
        'btn_Settings
        '
        Me.btn_Settings.BackColor = System.Drawing.Color.White
        Me.btn_Settings.Location = New System.Drawing.Point(1430, 11)
        Me.btn_Settings.Name = "btn_Settings"
        Me.btn_Settings.Size = New System.Drawing.Size(140, 58)
        Me.btn_Settings.TabIndex = 2
        Me.btn_Settings.Text = "設定"
        Me.ToolTip1.SetToolTip(Me.btn_Settings, "WULF3 を設定（カスタマイズ）します。")
        Me.btn_Settings.UseVisualStyleBackColor = False
        '
        'btn_Search
        '
        Me.btn_Search.BackColor = System.Drawing.Color.White
        Me.btn_Search.Image = CType(resources.GetObject("btn_Search.Image"), System.Drawing.Image)
        Me.btn_Search.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Search.Location = New System.Drawing.Point(190, 8)
        Me.btn_Search.Name = "btn_Search"
        Me.btn_Search.Size = New System.Drawing.Size(120, 58)
        Me.btn_Search.TabIndex = 1
        Me.btn_Search.Text = "検索"
        Me.btn_Search.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btn_Search, "取得した履歴を検索します。")
        Me.btn_Search.UseVisualStyleBackColor = False
        '
        'btn_CoffeeWare
        '
        Me.btn_CoffeeWare.BackColor = System.Drawing.Color.SaddleBrown
        Me.btn_CoffeeWare.BackgroundImage = CType(resources.GetObject("btn_CoffeeWare.BackgroundImage"), System.Drawing.Image)
        Me.btn_CoffeeWare.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_CoffeeWare.Location = New System.Drawing.Point(1780, 8)
        Me.btn_CoffeeWare.Margin = New System.Windows.Forms.Padding(6)
        Me.btn_CoffeeWare.Name = "btn_CoffeeWare"
        Me.btn_CoffeeWare.Size = New System.Drawing.Size(64, 64)
        Me.btn_CoffeeWare.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.btn_CoffeeWare, "コーヒーウェアのご案内です。")
        Me.btn_CoffeeWare.UseVisualStyleBackColor = False
        '
        'btn_WindowsUpdate
        '
        Me.btn_WindowsUpdate.BackColor = System.Drawing.Color.White
        Me.btn_WindowsUpdate.Image = CType(resources.GetObject("btn_WindowsUpdate.Image"), System.Drawing.Image)
        Me.btn_WindowsUpdate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_WindowsUpdate.Location = New System.Drawing.Point(640, 8)
        Me.btn_WindowsUpdate.Name = "btn_WindowsUpdate"
        Me.btn_WindowsUpdate.Size = New System.Drawing.Size(270, 58)
        Me.btn_WindowsUpdate.TabIndex = 3
        Me.btn_WindowsUpdate.Text = "Windows Update"
        Me.btn_WindowsUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btn_WindowsUpdate, "Windows Update を呼び出します。")
        Me.btn_WindowsUpdate.UseVisualStyleBackColor = False
        '
        'btn_OS_Info
        '
        Me.btn_OS_Info.BackColor = System.Drawing.Color.White
        Me.btn_OS_Info.Location = New System.Drawing.Point(1270, 11)
        Me.btn_OS_Info.Margin = New System.Windows.Forms.Padding(6)
        Me.btn_OS_Info.Name = "btn_OS_Info"
        Me.btn_OS_Info.Size = New System.Drawing.Size(140, 58)
        Me.btn_OS_Info.TabIndex = 1
        Me.btn_OS_Info.Text = "OS 情報"
        Me.ToolTip1.SetToolTip(Me.btn_OS_Info, "Windows のバージョン、ビルド番号を表示します。")
        Me.btn_OS_Info.UseVisualStyleBackColor = False
        '
        'btn_LiveUpdate
        '
        Me.btn_LiveUpdate.BackColor = System.Drawing.Color.White
        Me.btn_LiveUpdate.Font = New System.Drawing.Font("Meiryo UI", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_LiveUpdate.Location = New System.Drawing.Point(1116, 11)
        Me.btn_LiveUpdate.Margin = New System.Windows.Forms.Padding(6)
        Me.btn_LiveUpdate.Name = "btn_LiveUpdate"
        Me.btn_LiveUpdate.Size = New System.Drawing.Size(140, 58)
        Me.btn_LiveUpdate.TabIndex = 0
        Me.btn_LiveUpdate.Text = "LiveUpdate"
        Me.ToolTip1.SetToolTip(Me.btn_LiveUpdate, "最新版があるかを確認し、アップデートします。")
        Me.btn_LiveUpdate.UseVisualStyleBackColor = False
        '
        'dgv_WSH
        '
        Me.dgv_WSH.AllowUserToAddRows = False
        Me.dgv_WSH.AllowUserToDeleteRows = False
        Me.dgv_WSH.BackgroundColor = System.Drawing.Color.LightGreen
        Me.dgv_WSH.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.dgv_WSH.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_WSH.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.WSH_00_KB_ID, Me.WSH_01_InstalledOn, Me.WSH_02_SB_ID, Me.WSH_03_Severity, Me.WSH_04_Title, Me.WSH_05_Description, Me.WSH_06_SupportURL, Me.WSH_07_DownloadSize, Me.WSH_08_Date, Me.WSH_09_Operation, Me.WSH_10_ResultCode, Me.WSH_11_ServerSelection, Me.WSH_12_UninstallationNotes, Me.WSH_13_ClientApplicationID, Me.WSH_14_ServiceID, Me.WSH_15_UninstallationSteps, Me.WSH_16_Size4Sort, Me.WSH_17_Keys4Sort})
        Me.dgv_WSH.Location = New System.Drawing.Point(19, 594)
        Me.dgv_WSH.MultiSelect = False
        Me.dgv_WSH.Name = "dgv_WSH"
        Me.dgv_WSH.ReadOnly = True
        Me.dgv_WSH.RowHeadersWidth = 51
        Me.dgv_WSH.RowTemplate.Height = 24
        Me.dgv_WSH.Size = New System.Drawing.Size(1750, 301)
        Me.dgv_WSH.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.dgv_WSH, "行のダブルクリックで詳細を表示。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリックでは ブラウザで URL を表示。")
        '
        'WSH_00_KB_ID
        '
        Me.WSH_00_KB_ID.HeaderText = "KB ID"
        Me.WSH_00_KB_ID.MinimumWidth = 6
        Me.WSH_00_KB_ID.Name = "WSH_00_KB_ID"
        Me.WSH_00_KB_ID.ReadOnly = True
        Me.WSH_00_KB_ID.Width = 125
        '
        'WSH_01_InstalledOn
        '
        Me.WSH_01_InstalledOn.HeaderText = "Installed On"
        Me.WSH_01_InstalledOn.MinimumWidth = 6
        Me.WSH_01_InstalledOn.Name = "WSH_01_InstalledOn"
        Me.WSH_01_InstalledOn.ReadOnly = True
        Me.WSH_01_InstalledOn.Width = 125
        '
        'WSH_02_SB_ID
        '
        Me.WSH_02_SB_ID.HeaderText = "SB ID"
        Me.WSH_02_SB_ID.MinimumWidth = 6
        Me.WSH_02_SB_ID.Name = "WSH_02_SB_ID"
        Me.WSH_02_SB_ID.ReadOnly = True
        Me.WSH_02_SB_ID.Width = 125
        '
        'WSH_03_Severity
        '
        Me.WSH_03_Severity.HeaderText = "Severity"
        Me.WSH_03_Severity.MinimumWidth = 6
        Me.WSH_03_Severity.Name = "WSH_03_Severity"
        Me.WSH_03_Severity.ReadOnly = True
        Me.WSH_03_Severity.Width = 125
        '
        'WSH_04_Title
        '
        Me.WSH_04_Title.HeaderText = "Title"
        Me.WSH_04_Title.MinimumWidth = 6
        Me.WSH_04_Title.Name = "WSH_04_Title"
        Me.WSH_04_Title.ReadOnly = True
        Me.WSH_04_Title.Width = 125
        '
        'WSH_05_Description
        '
        Me.WSH_05_Description.HeaderText = "Description"
        Me.WSH_05_Description.MinimumWidth = 6
        Me.WSH_05_Description.Name = "WSH_05_Description"
        Me.WSH_05_Description.ReadOnly = True
        Me.WSH_05_Description.Width = 125
        '
        'WSH_06_SupportURL
        '
        Me.WSH_06_SupportURL.HeaderText = "Support URL"
        Me.WSH_06_SupportURL.MinimumWidth = 6
        Me.WSH_06_SupportURL.Name = "WSH_06_SupportURL"
        Me.WSH_06_SupportURL.ReadOnly = True
        Me.WSH_06_SupportURL.Width = 125
        '
        'WSH_07_DownloadSize
        '
        Me.WSH_07_DownloadSize.HeaderText = "Size"
        Me.WSH_07_DownloadSize.MinimumWidth = 6
        Me.WSH_07_DownloadSize.Name = "WSH_07_DownloadSize"
        Me.WSH_07_DownloadSize.ReadOnly = True
        Me.WSH_07_DownloadSize.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.WSH_07_DownloadSize.Width = 125
        '
        'WSH_08_Date
        '
        Me.WSH_08_Date.HeaderText = "Date WSH"
        Me.WSH_08_Date.MinimumWidth = 6
        Me.WSH_08_Date.Name = "WSH_08_Date"
        Me.WSH_08_Date.ReadOnly = True
        Me.WSH_08_Date.Width = 125
        '
        'WSH_09_Operation
        '
        Me.WSH_09_Operation.HeaderText = "Operation"
        Me.WSH_09_Operation.MinimumWidth = 6
        Me.WSH_09_Operation.Name = "WSH_09_Operation"
        Me.WSH_09_Operation.ReadOnly = True
        Me.WSH_09_Operation.Width = 125
        '
        'WSH_10_ResultCode
        '
        Me.WSH_10_ResultCode.HeaderText = "Result Code"
        Me.WSH_10_ResultCode.MinimumWidth = 6
        Me.WSH_10_ResultCode.Name = "WSH_10_ResultCode"
        Me.WSH_10_ResultCode.ReadOnly = True
        Me.WSH_10_ResultCode.Width = 125
        '
        'WSH_11_ServerSelection
        '
        Me.WSH_11_ServerSelection.HeaderText = "Server Select"
        Me.WSH_11_ServerSelection.MinimumWidth = 6
        Me.WSH_11_ServerSelection.Name = "WSH_11_ServerSelection"
        Me.WSH_11_ServerSelection.ReadOnly = True
        Me.WSH_11_ServerSelection.Width = 125
        '
        'WSH_12_UninstallationNotes
        '
        Me.WSH_12_UninstallationNotes.HeaderText = "Uninstallation Notes"
        Me.WSH_12_UninstallationNotes.MinimumWidth = 6
        Me.WSH_12_UninstallationNotes.Name = "WSH_12_UninstallationNotes"
        Me.WSH_12_UninstallationNotes.ReadOnly = True
        Me.WSH_12_UninstallationNotes.Width = 125
        '
        'WSH_13_ClientApplicationID
        '
        Me.WSH_13_ClientApplicationID.HeaderText = "App ID"
        Me.WSH_13_ClientApplicationID.MinimumWidth = 6
        Me.WSH_13_ClientApplicationID.Name = "WSH_13_ClientApplicationID"
        Me.WSH_13_ClientApplicationID.ReadOnly = True
        Me.WSH_13_ClientApplicationID.Width = 125
        '
        'WSH_14_ServiceID
        '
        Me.WSH_14_ServiceID.HeaderText = "Service ID"
        Me.WSH_14_ServiceID.MinimumWidth = 6
        Me.WSH_14_ServiceID.Name = "WSH_14_ServiceID"
        Me.WSH_14_ServiceID.ReadOnly = True
        Me.WSH_14_ServiceID.Width = 125
        '
        'WSH_15_UninstallationSteps
        '
        Me.WSH_15_UninstallationSteps.HeaderText = "Uninstallation Steps"
        Me.WSH_15_UninstallationSteps.MinimumWidth = 6
        Me.WSH_15_UninstallationSteps.Name = "WSH_15_UninstallationSteps"
        Me.WSH_15_UninstallationSteps.ReadOnly = True
        Me.WSH_15_UninstallationSteps.Width = 125
        '
        'WSH_16_Size4Sort
        '
        Me.WSH_16_Size4Sort.HeaderText = "Size4Sort"
        Me.WSH_16_Size4Sort.MinimumWidth = 6
        Me.WSH_16_Size4Sort.Name = "WSH_16_Size4Sort"
        Me.WSH_16_Size4Sort.ReadOnly = True
        Me.WSH_16_Size4Sort.Width = 125
        '
        'WSH_17_Keys4Sort
        '
        Me.WSH_17_Keys4Sort.HeaderText = "Keys4Sort"
        Me.WSH_17_Keys4Sort.MinimumWidth = 6
        Me.WSH_17_Keys4Sort.Name = "WSH_17_Keys4Sort"
        Me.WSH_17_Keys4Sort.ReadOnly = True
        Me.WSH_17_Keys4Sort.Width = 125
        '
        'btn_Manual
        '
        Me.btn_Manual.BackColor = System.Drawing.Color.White
        Me.btn_Manual.Location = New System.Drawing.Point(1590, 11)
        Me.btn_Manual.Name = "btn_Manual"
        Me.btn_Manual.Size = New System.Drawing.Size(140, 58)
        Me.btn_Manual.TabIndex = 4
        Me.btn_Manual.Text = "マニュアル"
        Me.ToolTip1.SetToolTip(Me.btn_Manual, "WULF3 の操作マニュアルを表示します。")
        Me.btn_Manual.UseVisualStyleBackColor = False
        '
        'btn_Show_Summary
        '
        Me.btn_Show_Summary.BackColor = System.Drawing.Color.White
        Me.btn_Show_Summary.Image = CType(resources.GetObject("btn_Show_Summary.Image"), System.Drawing.Image)
        Me.btn_Show_Summary.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Show_Summary.Location = New System.Drawing.Point(320, 8)
        Me.btn_Show_Summary.Name = "btn_Show_Summary"
        Me.btn_Show_Summary.Size = New System.Drawing.Size(120, 58)
        Me.btn_Show_Summary.TabIndex = 7
        Me.btn_Show_Summary.Text = "集計"
        Me.btn_Show_Summary.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btn_Show_Summary, "月ごとの集計（件数、サイズ）を表示します。")
        Me.btn_Show_Summary.UseVisualStyleBackColor = False
        '
        'chk_Hidden_WinDefender
        '
        Me.chk_Hidden_WinDefender.AutoSize = True
        Me.chk_Hidden_WinDefender.Location = New System.Drawing.Point(221, 80)
        Me.chk_Hidden_WinDefender.Margin = New System.Windows.Forms.Padding(6)
        Me.chk_Hidden_WinDefender.Name = "chk_Hidden_WinDefender"
        Me.chk_Hidden_WinDefender.Size = New System.Drawing.Size(608, 34)
        Me.chk_Hidden_WinDefender.TabIndex = 8
        Me.chk_Hidden_WinDefender.Text = "Windows/Microsoft Defender の履歴を非表示にする"
        Me.ToolTip1.SetToolTip(Me.chk_Hidden_WinDefender, "Windows Defender の履歴の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "表示／非表示を切り替えます。")
        Me.chk_Hidden_WinDefender.UseVisualStyleBackColor = True
        '
        'dgv_WMI
        '
        Me.dgv_WMI.AllowUserToAddRows = False
        Me.dgv_WMI.AllowUserToDeleteRows = False
        Me.dgv_WMI.AllowUserToOrderColumns = True
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgv_WMI.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgv_WMI.BackgroundColor = System.Drawing.Color.SeaShell
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.LavenderBlush
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_WMI.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgv_WMI.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_WMI.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.WMI_HotFixID, Me.WMI_Caption, Me.WMI_Description, Me.WMI_ServicePackInEffect, Me.WMI_InstalledOn, Me.WMI_InstalledBy, Me.WMI_Status})
        Me.dgv_WMI.Location = New System.Drawing.Point(18, 21)
        Me.dgv_WMI.MultiSelect = False
        Me.dgv_WMI.Name = "dgv_WMI"
        Me.dgv_WMI.ReadOnly = True
        Me.dgv_WMI.RowHeadersWidth = 51
        Me.dgv_WMI.RowTemplate.Height = 24
        Me.dgv_WMI.Size = New System.Drawing.Size(1750, 256)
        Me.dgv_WMI.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.dgv_WMI, "［ダブル］クリックで明細表示、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "［右］クリックで Support URI をブラウザー表示。")
        '
        'WMI_HotFixID
        '
        Me.WMI_HotFixID.HeaderText = "HotFix ID"
        Me.WMI_HotFixID.MinimumWidth = 6
        Me.WMI_HotFixID.Name = "WMI_HotFixID"
        Me.WMI_HotFixID.ReadOnly = True
        Me.WMI_HotFixID.Width = 120
        '
        'WMI_Caption
        '
        Me.WMI_Caption.HeaderText = "Caption"
        Me.WMI_Caption.MinimumWidth = 6
        Me.WMI_Caption.Name = "WMI_Caption"
        Me.WMI_Caption.ReadOnly = True
        Me.WMI_Caption.Width = 400
        '
        'WMI_Description
        '
        Me.WMI_Description.HeaderText = "Description"
        Me.WMI_Description.MinimumWidth = 6
        Me.WMI_Description.Name = "WMI_Description"
        Me.WMI_Description.ReadOnly = True
        Me.WMI_Description.Width = 140
        '
        'WMI_ServicePackInEffect
        '
        Me.WMI_ServicePackInEffect.HeaderText = "SP In Effect"
        Me.WMI_ServicePackInEffect.MinimumWidth = 6
        Me.WMI_ServicePackInEffect.Name = "WMI_ServicePackInEffect"
        Me.WMI_ServicePackInEffect.ReadOnly = True
        Me.WMI_ServicePackInEffect.Width = 140
        '
        'WMI_InstalledOn
        '
        Me.WMI_InstalledOn.HeaderText = "Installed On"
        Me.WMI_InstalledOn.MinimumWidth = 6
        Me.WMI_InstalledOn.Name = "WMI_InstalledOn"
        Me.WMI_InstalledOn.ReadOnly = True
        Me.WMI_InstalledOn.Width = 140
        '
        'WMI_InstalledBy
        '
        Me.WMI_InstalledBy.HeaderText = "Installed By"
        Me.WMI_InstalledBy.MinimumWidth = 6
        Me.WMI_InstalledBy.Name = "WMI_InstalledBy"
        Me.WMI_InstalledBy.ReadOnly = True
        Me.WMI_InstalledBy.Width = 140
        '
        'WMI_Status
        '
        Me.WMI_Status.HeaderText = "Status"
        Me.WMI_Status.MinimumWidth = 6
        Me.WMI_Status.Name = "WMI_Status"
        Me.WMI_Status.ReadOnly = True
        Me.WMI_Status.Width = 125
        '
        'btn_Bravelor
        '
        Me.btn_Bravelor.BackColor = System.Drawing.Color.Transparent
        Me.btn_Bravelor.BackgroundImage = CType(resources.GetObject("btn_Bravelor.BackgroundImage"), System.Drawing.Image)
        Me.btn_Bravelor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_Bravelor.Location = New System.Drawing.Point(1860, 8)
        Me.btn_Bravelor.Margin = New System.Windows.Forms.Padding(6)
        Me.btn_Bravelor.Name = "btn_Bravelor"
        Me.btn_Bravelor.Size = New System.Drawing.Size(64, 64)
        Me.btn_Bravelor.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.btn_Bravelor, "サンプル工房のウェブサイトです。")
        Me.btn_Bravelor.UseVisualStyleBackColor = False
        '
        'pnl_Bottom
        '
        Me.pnl_Bottom.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnl_Bottom.Controls.Add(Me.btn_Manual)
        Me.pnl_Bottom.Controls.Add(Me.btn_OS_Info)
        Me.pnl_Bottom.Controls.Add(Me.btn_LiveUpdate)
        Me.pnl_Bottom.Controls.Add(Me.btn_Settings)
        Me.pnl_Bottom.Controls.Add(Me.btn_SendMail)
        Me.pnl_Bottom.Controls.Add(Me.ProgressBar1)
        Me.pnl_Bottom.Controls.Add(Me.lbl_Msg_Bottom)
        Me.pnl_Bottom.Controls.Add(Me.StatusStrip1)
        Me.pnl_Bottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnl_Bottom.Location = New System.Drawing.Point(0, 1043)
        Me.pnl_Bottom.Name = "pnl_Bottom"
        Me.pnl_Bottom.Size = New System.Drawing.Size(1944, 80)
        Me.pnl_Bottom.TabIndex = 1
        '
        'ProgressBar1
        '
        Me.ProgressBar1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.ProgressBar1.Location = New System.Drawing.Point(40, 19)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ProgressBar1.Size = New System.Drawing.Size(480, 45)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBar1.TabIndex = 3
        '
        'lbl_Msg_Bottom
        '
        Me.lbl_Msg_Bottom.AutoSize = True
        Me.lbl_Msg_Bottom.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Msg_Bottom.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Msg_Bottom.Location = New System.Drawing.Point(547, 24)
        Me.lbl_Msg_Bottom.Name = "lbl_Msg_Bottom"
        Me.lbl_Msg_Bottom.Size = New System.Drawing.Size(202, 30)
        Me.lbl_Msg_Bottom.TabIndex = 0
        Me.lbl_Msg_Bottom.Text = "lbl_Msg_Bottom"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(2, 0, 29, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(1944, 80)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'pnl_Top
        '
        Me.pnl_Top.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnl_Top.Controls.Add(Me.btn_Bravelor)
        Me.pnl_Top.Controls.Add(Me.chk_Hidden_WinDefender)
        Me.pnl_Top.Controls.Add(Me.lbl_Top_HiddenCount)
        Me.pnl_Top.Controls.Add(Me.lbl_Top_WSHCount)
        Me.pnl_Top.Controls.Add(Me.btn_CoffeeWare)
        Me.pnl_Top.Controls.Add(Me.btn_Show_Summary)
        Me.pnl_Top.Controls.Add(Me.lbl_Msg_Top)
        Me.pnl_Top.Controls.Add(Me.btn_WindowsUpdate)
        Me.pnl_Top.Controls.Add(Me.btn_Search)
        Me.pnl_Top.Controls.Add(Me.btn_Export)
        Me.pnl_Top.Controls.Add(Me.btn_Get_History)
        Me.pnl_Top.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_Top.Location = New System.Drawing.Point(0, 0)
        Me.pnl_Top.Name = "pnl_Top"
        Me.pnl_Top.Size = New System.Drawing.Size(1944, 128)
        Me.pnl_Top.TabIndex = 0
        '
        'lbl_Top_HiddenCount
        '
        Me.lbl_Top_HiddenCount.AutoSize = True
        Me.lbl_Top_HiddenCount.Location = New System.Drawing.Point(839, 82)
        Me.lbl_Top_HiddenCount.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lbl_Top_HiddenCount.Name = "lbl_Top_HiddenCount"
        Me.lbl_Top_HiddenCount.Size = New System.Drawing.Size(263, 30)
        Me.lbl_Top_HiddenCount.TabIndex = 10
        Me.lbl_Top_HiddenCount.Text = "lbl_Top_HiddenCount"
        '
        'lbl_Top_WSHCount
        '
        Me.lbl_Top_WSHCount.AutoSize = True
        Me.lbl_Top_WSHCount.Location = New System.Drawing.Point(34, 82)
        Me.lbl_Top_WSHCount.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lbl_Top_WSHCount.Name = "lbl_Top_WSHCount"
        Me.lbl_Top_WSHCount.Size = New System.Drawing.Size(237, 30)
        Me.lbl_Top_WSHCount.TabIndex = 9
        Me.lbl_Top_WSHCount.Text = "lbl_Top_WSHCount"
        '
        'lbl_Msg_Top
        '
        Me.lbl_Msg_Top.AutoSize = True
        Me.lbl_Msg_Top.BackColor = System.Drawing.Color.Yellow
        Me.lbl_Msg_Top.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Msg_Top.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Msg_Top.Location = New System.Drawing.Point(930, 16)
        Me.lbl_Msg_Top.Name = "lbl_Msg_Top"
        Me.lbl_Msg_Top.Size = New System.Drawing.Size(39, 36)
        Me.lbl_Msg_Top.TabIndex = 6
        Me.lbl_Msg_Top.Text = "..."
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'pnl_DataGridView
        '
        Me.pnl_DataGridView.AutoSize = True
        Me.pnl_DataGridView.BackColor = System.Drawing.Color.DarkKhaki
        Me.pnl_DataGridView.Controls.Add(Me.dgv_WMI)
        Me.pnl_DataGridView.Controls.Add(Me.dgv_WSH)
        Me.pnl_DataGridView.Controls.Add(Me.dgv_WUA)
        Me.pnl_DataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_DataGridView.Location = New System.Drawing.Point(0, 128)
        Me.pnl_DataGridView.Name = "pnl_DataGridView"
        Me.pnl_DataGridView.Size = New System.Drawing.Size(1944, 915)
        Me.pnl_DataGridView.TabIndex = 0
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.BackColor = System.Drawing.Color.LemonChiffon
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Item_0, Me.Item_1, Me.Item_2, Me.Item_3, Me.Item_4, Me.Item_5, Me.Item_6})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(222, 270)
        Me.ContextMenuStrip1.Text = "列の表示／非表示"
        '
        'Item_0
        '
        Me.Item_0.Name = "Item_0"
        Me.Item_0.Size = New System.Drawing.Size(221, 38)
        Me.Item_0.Text = "Installed On"
        '
        'Item_1
        '
        Me.Item_1.Name = "Item_1"
        Me.Item_1.Size = New System.Drawing.Size(221, 38)
        Me.Item_1.Text = "SB ID"
        '
        'Item_2
        '
        Me.Item_2.Name = "Item_2"
        Me.Item_2.Size = New System.Drawing.Size(221, 38)
        Me.Item_2.Text = "Severity"
        '
        'Item_3
        '
        Me.Item_3.Name = "Item_3"
        Me.Item_3.Size = New System.Drawing.Size(221, 38)
        Me.Item_3.Text = "Title"
        '
        'Item_4
        '
        Me.Item_4.Name = "Item_4"
        Me.Item_4.Size = New System.Drawing.Size(221, 38)
        Me.Item_4.Text = "Description"
        '
        'Item_5
        '
        Me.Item_5.Name = "Item_5"
        Me.Item_5.Size = New System.Drawing.Size(221, 38)
        Me.Item_5.Text = "Support URL"
        '
        'Item_6
        '
        Me.Item_6.Name = "Item_6"
        Me.Item_6.Size = New System.Drawing.Size(221, 38)
        Me.Item_6.Text = "Size"
        '
        'frm_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(192.0!, 192.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1944, 1123)
        Me.Controls.Add(Me.pnl_DataGridView)
        Me.Controls.Add(Me.pnl_Top)
        Me.Controls.Add(Me.pnl_Bottom)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1400, 1000)
        Me.Name = "frm_Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WULF 3  (Windows Update List & File : ウルフ 3）"
        CType(Me.dgv_WUA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_WSH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_WMI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_Bottom.ResumeLayout(False)
        Me.pnl_Bottom.PerformLayout()
        Me.pnl_Top.ResumeLayout(False)
        Me.pnl_Top.PerformLayout()
        Me.pnl_DataGridView.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
