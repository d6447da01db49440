' System.ComponentModel supplies the BackgroundWorker and IContainer types declared below, and
' WUApiLib supplies the Windows Update Agent ISearchResult interface.
Imports System.ComponentModel
Imports WUApiLib

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The WMI, WUA and WSH row fields are class-level Integers, so each starts at zero and is
    ''' private to this form.
    ''' </summary>
    Dim WMI_Row As Integer
    Dim WUA_Row As Integer
    Dim WSH_Row As Integer

    Public myURI As String
    ''' <summary>
    ''' A Boolean field starts as False until code sets it.
    ''' </summary>
    Dim IgnoreEvent As Boolean
    Dim myTitle As String
    Dim lastPos As Integer
    Dim startPos As Integer
    Dim kbNumeric As String
    Dim KB_ID As String

    ''' <summary>
    ''' Holds the result of a Windows Update Agent search; it stays Nothing until a search result is
    ''' assigned.
    ''' </summary>
    Public UpdateSearchResult As ISearchResult
    Private updItemName As String


    ''' <summary>
    ''' A RegistryKey wraps an open registry handle, so the code that opens it is responsible for
    ''' closing it.
    ''' </summary>
    Public regkey As Microsoft.Win32.RegistryKey
    ''' <summary>
    ''' Subtracting one DateTime from another yields a TimeSpan; for example, 10:02:30 minus
    ''' 10:00:00 gives 00:02:30.
    ''' </summary>
    Dim StartTime As DateTime
    Dim EndTime As DateTime
    Dim myTimeSpan As TimeSpan
    Public ElapseTime As String
    Public History_Date As String
    ''' <summary>
    ''' Declared without bounds, the array is Nothing until it is assigned or ReDim'd, and indexing
    ''' it before then throws a NullReferenceException.
    ''' </summary>
    Public arySeverity() As String

    Dim WMI_Count As Integer
    Dim WUA_Count As Integer
    Dim WSH_Count As Integer

    Dim savedMsg As String

    ''' <summary>
    ''' These counters are Integers starting at zero, so an overflow past Integer.MaxValue would
    ''' throw.
    ''' </summary>
    Private int_remove_Cnt_1 As Integer
    Private int_remove_Cnt_2 As Integer
    Private int_WMI_Add_Cnt As Integer

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses, and
    ''' assigning a new instance to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents pnl_Bottom As Panel
    Friend WithEvents pnl_Top As Panel
    Friend WithEvents btn_Export As Button
    Friend WithEvents btn_Get_History As Button
    Friend WithEvents lbl_Msg_Bottom As Label
    Friend WithEvents btn_SendMail As Button
    Friend WithEvents dgv_WUA As DataGridView
    Friend WithEvents ProgressBar1 As ProgressBar
    ''' <summary>
    ''' A BackgroundWorker runs DoWork on a thread-pool thread, so controls may only be updated from
    ''' ProgressChanged or RunWorkerCompleted, which run on the UI thread when the worker is started
    ''' from it.
    ''' </summary>
    Friend WithEvents BackgroundWorker1 As BackgroundWorker
    Friend WithEvents pnl_DataGridView As Panel
    Friend WithEvents dgv_WSH As DataGridView
    Friend WithEvents lbl_Msg_Top As Label
    Friend WithEvents btn_Settings As Button
    Friend WithEvents btn_Search As Button
    Friend WithEvents WUA_KBID As DataGridViewTextBoxColumn
    Friend WithEvents WUA_SBID As DataGridViewTextBoxColumn
    Friend WithEvents WUA_Severity As DataGridViewTextBoxColumn
    Friend WithEvents WUA_Title As DataGridViewTextBoxColumn
    Friend WithEvents WUA_Description As DataGridViewTextBoxColumn
    Friend WithEvents WUA_DownloadSize As DataGridViewTextBoxColumn
    Friend WithEvents WUA_MoreInfoUris As DataGridViewTextBoxColumn
    ''' <summary>
    ''' These column names match the property names of the Windows Update Agent IUpdate interface.
    ''' </summary>
    Friend WithEvents AutoSelectOnWebSites As DataGridViewTextBoxColumn
    Friend WithEvents CanRequireSource As DataGridViewTextBoxColumn
    Friend WithEvents Deadline As DataGridViewTextBoxColumn
    Friend WithEvents DeploymentAction As DataGridViewTextBoxColumn
    Friend WithEvents Description As DataGridViewTextBoxColumn
    Friend WithEvents DownloadPriority As DataGridViewTextBoxColumn
    Friend WithEvents EulaText As DataGridViewTextBoxColumn
    Friend WithEvents HandlerID As DataGridViewTextBoxColumn
    Friend WithEvents InstallationBehavior_RebootBehavior As DataGridViewTextBoxColumn
    Friend WithEvents IsBeta As DataGridViewTextBoxColumn
    Friend WithEvents IsDownloaded As DataGridViewTextBoxColumn
    Friend WithEvents IsHidden As DataGridViewTextBoxColumn
    Friend WithEvents IsInstalled As DataGridViewTextBoxColumn
    Friend WithEvents IsMandatory As DataGridViewTextBoxColumn
    Friend WithEvents IsUninstallable As DataGridViewTextBoxColumn
    Friend WithEvents KBArticleIDs As DataGridViewTextBoxColumn
    Friend WithEvents Languages As DataGridViewTextBoxColumn
    Friend WithEvents LastDeploymentChangeTime As DataGridViewTextBoxColumn
    Friend WithEvents MaxDownloadSize As DataGridViewTextBoxColumn
    Friend WithEvents MinDownloadSize As DataGridViewTextBoxColumn
    Friend WithEvents MoreInfoUrls As DataGridViewTextBoxColumn
    Friend WithEvents MsrcSeverity As DataGridViewTextBoxColumn
    Friend WithEvents RecommendedCpuSpeed As DataGridViewTextBoxColumn
    Friend WithEvents RecommendedHardDiskSpace As DataGridViewTextBoxColumn
    Friend WithEvents RecommendedMemory As DataGridViewTextBoxColumn
    Friend WithEvents ReleaseNotes As DataGridViewTextBoxColumn
    Friend WithEvents SupportUrl As DataGridViewTextBoxColumn
    Friend WithEvents Title As DataGridViewTextBoxColumn
    Friend WithEvents Type As DataGridViewTextBoxColumn
    Friend WithEvents UninstallationNotes As DataGridViewTextBoxColumn
    Friend WithEvents btn_CoffeeWare As Button
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents btn_WindowsUpdate As Button
    ''' <summary>
    ''' The context menu exposes four entries, Item_0 through Item_3.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents Item_0 As ToolStripMenuItem
    Friend WithEvents Item_1 As ToolStripMenuItem
    Friend WithEvents Item_2 As ToolStripMenuItem
    Friend WithEvents Item_3 As ToolStripMenuItem

End Class
