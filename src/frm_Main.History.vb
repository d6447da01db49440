' Main form logic for startup, window layout, shutdown, and collecting the history of installed
' updates. On load it restores settings and window geometry from a per-user registry key, and
' reloads saved history when enabled. Clicking the fetch button locks the UI and reads hotfixes
' through WMI into dgv_WMI. It then runs a Windows Update Agent search on BackgroundWorker1 while
' the UI thread polls is_BGWorker_Running, copies the results into dgv_WUA, and runs ordered merge
' steps into dgv_WSH. Geometry, History_Date, Save_History and ElapseTime are written to the key
' named by regSubKeyValue and read back on the next start; Option Compare Text makes string
' comparisons here case-insensitive.
Option Compare Text

Imports Microsoft.Win32

Partial Public Class frm_Main
    Inherits Form

#Region "Global or Common Variables"

    ''' <summary>
    ''' Raised just before RunWorkerAsync and lowered in the worker's Finally block; the fetch
    ''' handler spins on it, and FormClosing reads it to decide whether to ask before quitting.
    ''' </summary>
    Public is_BGWorker_Running As Boolean = False
    ''' <summary>
    ''' Set at the start of FormClosing so the fetch handler's message-pumping wait loop returns
    ''' instead of going on to fill grids; reset when the user declines to quit.
    ''' </summary>
    Public is_formClosing As Boolean = False
    Public ColName As String = ""
    Public sortOrder As String = "Asc"
    Public cons_Uninstalled As String = "Uninstalled"
    ''' <summary>
    ''' Late-bound Windows Update Agent session created with the form; the searcher on the next line
    ''' comes from it and is reused by every background search.
    ''' </summary>
    Public UpdateSession As Object = CreateObject("Microsoft.Update.Session")
    Public UpdateSearcher As Object = UpdateSession.CreateUpdateSearcher
    ''' <summary>
    ''' Path under HKEY_CURRENT_USER that holds window geometry, History_Date, Save_History and
    ''' ElapseTime.
    ''' </summary>
    Public regSubKeyValue As String = "Software\Microsoft\JaltazoWlf3"
    ''' <summary>
    ''' Controls both loading saved history at startup and writing it on close;
    ''' prc_GetValue_Registry replaces this default with the registry value.
    ''' </summary>
    Public is_Save_History As Boolean = True
    Public colorEnter As Color = Color.Yellow
    Public colorLeave As Color = Color.White
    Public is_Balanced_Display As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Order matters: prc_GetValue_Registry must run before the is_Save_History test, because it
    ''' sets that field from the registry.
    ''' </summary>
    Private Sub frm_Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        frm_LiveUpdate.prc_Initialize_Variables()
        prc_Initialize_Controls()
        cls_Settings.prc_Settings_Restore()
        cls_DGV.prc_Prepare_DataGridView()
        frm_Settings.prc_Check_Desktop_Shortcut()
        prc_GetValue_Registry()
        If is_Save_History = True Then
            frm_Settings.prc_Get_Privious_History()
            dgv_WSH.ClearSelection()
            ' The count uses thousands separators, e.g. 1234 rows shows "1,234 件".
            lbl_Top_WSHCount.Text = Format(dgv_WSH.RowCount, "#,##0") & " 件"
            lbl_Top_HiddenCount.Text = ""
        End If
        cls_ContextMenu.prc_Create_Visible_Key()
        cls_ContextMenu.prc_Get_Registry_Column_Status()
        frm_OS_Info.prc_Get_OS_Info()
        prc_Read_Registry_ElapseTime()
    End Sub

    Private Sub frm_Main_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' ★デバッグ用　「FALSE」でコンパイル
        If is_Balanced_Display = True Then
            cls_Debug.prc_DGV_BalancedDisplay()
        End If
    End Sub

    ''' <summary>
    ''' 2021/11/21
    ''' </summary>
    Private Sub prc_Initialize_Controls()
        btn_CoffeeWare.Visible = True

        btn_Get_History.Enabled = True
        btn_Get_History.BackColor = Color.White

        btn_Search.Enabled = False
        btn_Export.Enabled = False
        ProgressBar1.Visible = False

        Dim ver As FileVersionInfo = FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location)
        Dim verText As String
        ' Splits ProductVersion at its last dot and shows exactly four characters after it in
        ' parentheses, e.g. 1.2.3.4567 becomes "1.2.3  (4567)".
        Dim dotPosition As Integer = ver.ProductVersion.ToString().LastIndexOf(".")
        verText = ver.ProductVersion.Substring(0, dotPosition)
        verText = verText & "  (" & ver.ProductVersion.Substring(dotPosition + 1, 4) & ")"
        Me.Text = "WULF3 (Windows Update List & File：ウルフ３)     Ver. " & verText

        lbl_Msg_Top.Text = "［履歴取得］をクリックしてください。"

        With lbl_Msg_Bottom
            .Location = New Point(20, 10)
            .Text = "長く使われているＰＣでは履歴の取得に時間がかかります。お茶でも飲みながらお待ちください。"
        End With
    End Sub

    ''' <summary>
    ''' Called on every resize; SuspendLayout and ResumeLayout batch the moves into one layout pass.
    ''' </summary>
    Private Sub prc_Adjust_Control_Location()
        ' When minimized, you can't access previous window location and width
        ' Return without executing code below.
        If Me.WindowState = FormWindowState.Minimized Then Return

        Me.SuspendLayout()

        ' The top message starts 10 pixels to the right of the Windows Update button.
        lbl_Msg_Top.Location = New Point(btn_WindowsUpdate.Left + btn_WindowsUpdate.Width + 10, 16)
        btn_Bravelor.Location = New Point(Me.Width - btn_Bravelor.Width - 40, 2)
        btn_CoffeeWare.Location = New Point(btn_Bravelor.Left - btn_CoffeeWare.Width - 10, 2)
        ' The buttons are chained leftward from the right edge: each is placed at the left of the
        ' button to its right, minus that neighbour's width and a 10-pixel gap. With a 940-wide
        ' form and 80-wide buttons, btn_SendMail sits at 940-80-50=810 and btn_Manual at
        ' 810-80-10=720.
        btn_SendMail.Location = New Point(Me.Width - btn_SendMail.Width - 50, 6)
        btn_Manual.Location = New Point(btn_SendMail.Left - btn_SendMail.Width - 10, 6)
        btn_Settings.Location = New Point(btn_Manual.Left - btn_Manual.Width - 10, 6)
        btn_OS_Info.Location = New Point(btn_Settings.Left - btn_Settings.Width - 10, 6)
        btn_LiveUpdate.Location = New Point(btn_OS_Info.Left - btn_OS_Info.Width - 10, 6)

        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' 2022/05/04
    ''' </summary>
    Private Sub prc_GetValue_Registry()
        ' Opened writable because Save_History is written below when it is absent.
        regkey = Registry.CurrentUser.OpenSubKey(regSubKeyValue, True)

        ' Values are stored as strings after a minimized close and as integers otherwise; both
        ' forms are converted here.
        ' Mono centres the form after Load, which would undo the restored place.
        Me.StartPosition = FormStartPosition.Manual
        ' GetValue returns Object; late binding converts the stored string or integer to the
        ' Integer property.
        Me.Left = regkey.GetValue("Location_Main_X")
        Me.Top = regkey.GetValue("Location_Main_Y")
        Me.Width = regkey.GetValue("Size_Main_W")
        Me.Height = regkey.GetValue("Size_Main_H")

        ' When History_Date is absent, today's date in eight-digit yyyyMMdd form is used.
        If regkey.GetValue("History_Date") = Nothing Then
            History_Date = Format(DateTime.Now, "yyyyMMdd")
        Else
            History_Date = regkey.GetValue("History_Date")
        End If

        ' 履歴保存が設定されているかを判定する
        If regkey.GetValue("Save_History") = Nothing Then regkey.SetValue("Save_History", "True")
        ' Under Option Compare Text this also matches "true" or "TRUE"; any other value turns
        ' saving off. Either way the checkbox on frm_Settings is set to match the registry.
        If regkey.GetValue("Save_History") = "True" Then
            is_Save_History = True
            frm_Settings.chk_Save_History.Checked = True
        Else
            is_Save_History = False
            frm_Settings.chk_Save_History.Checked = False
        End If

        regkey.Close()
    End Sub

#End Region

#Region "Form Closing - MAIN"
    Private Sub frm_Main_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Set before any prompt, so a fetch loop sitting in DoEvents sees it and returns.
        is_formClosing = True

        ' IsBusy comes from the component, while the flag also covers the gap until DoWork's
        ' Finally lowers it.
        If BackgroundWorker1.IsBusy Or is_BGWorker_Running Then
            If MessageBox.Show("履歴を取得中ですが、WULF3 を終了しますか？",
                               "中断確認",
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                               MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                ' Cancellation is only requested; the half-second sleep gives the worker a chance
                ' to stop before the component is disposed.
                BackgroundWorker1.CancelAsync()
                Threading.Thread.Sleep(500)
                BackgroundWorker1.Dispose()
                is_Save_History = False

                Try
                    e.Cancel = False
                    ' Environment.Exit ends the process here, so the geometry, history and
                    ' settings saves below are not reached on this path.
                    Environment.Exit(0)
                Catch ex As Exception
                    MessageBox.Show("［frm_Main］frm_Main_FormClosing" & vbCr & ex.Message)
                End Try
            Else
                ' Declining vetoes the close and lowers is_formClosing so the fetch loop keeps
                ' waiting; execution still continues into the save steps below.
                e.Cancel = True
                is_formClosing = False
            End If
        End If

        Call prc_FormLocation_Save()

        If is_Save_History = True Then
            frm_Settings.prc_Output_History()
        End If

        ' The shared regkey field is opened before the column-visibility calls and closed after
        ' them.
        regkey = Registry.CurrentUser.OpenSubKey(regSubKeyValue, True)
        ' Per-column visibility is kept only when the settings form asks for it; otherwise the
        ' all-columns routine runs.
        If frm_Settings.is_Save_Column_Status = True Then
            cls_ContextMenu.prc_Set_Visible_Each()
        Else
            cls_ContextMenu.prc_Set_Visible_All()
        End If

        regkey.Close()

        cls_Settings.prc_Settings_Save()

    End Sub

    ''' <summary>
    '''  Windows Formの座標とサイズをレジストリに保存する
    ''' </summary>
    Private Sub prc_FormLocation_Save()
        ' Creates the key when missing, so the first close on a fresh profile still records
        ' geometry.
        regkey = Registry.CurrentUser.OpenSubKey(regSubKeyValue, True)
        If regkey Is Nothing Then
            regkey = Registry.CurrentUser.CreateSubKey(regSubKeyValue)
        End If
        ' A minimized window's position and size are not its restored ones, so fixed defaults
        ' (100,100 and 940x600) are written instead. These go in as strings, while the Integer
        ' values in the other branch are stored as DWORDs.
        If Me.WindowState = FormWindowState.Minimized Then
            regkey.SetValue("Location_Main_X", "100")
            regkey.SetValue("Location_Main_Y", "100")
            regkey.SetValue("Size_Main_W", "940")
            regkey.SetValue("Size_Main_H", "600")
        Else
            regkey.SetValue("Location_Main_X", Me.Location.X)
            regkey.SetValue("Location_Main_Y", Me.Location.Y)
            regkey.SetValue("Size_Main_W", Me.Size.Width)
            regkey.SetValue("Size_Main_H", Me.Size.Height)
        End If
        regkey.Close()
    End Sub
#End Region

    ''' <summary>
    ''' Main Formのサイズが変更された
    ''' </summary>
    Private Sub frm_Main_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' A resize both relays out the header controls and adjusts the summary form; a move does
        ' only the latter.
        Call prc_Adjust_Control_Location()
        Call prc_Adjust_frm_Summary()
    End Sub

    ''' <summary>
    ''' Main Formの位置が変更された
    ''' </summary>
    Private Sub frm_Main_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        Call prc_Adjust_frm_Summary()
    End Sub

    ''' <summary>
    ''' メインとサブのDGV（dgv_WSH）の行の高さをシンクロさせる
    ''' </summary>
    Private Sub dgv_WSH_RowHeightChanged(sender As Object, e As DataGridViewRowEventArgs) Handles dgv_WSH.RowHeightChanged
        ' IgnoreEvent is lowered for the duration of the row resize and raised again afterwards.
        IgnoreEvent = False

        Me.SuspendLayout()
        ' Gives every row the height of the row the user resized, then stores that height in
        ' My.Settings.
        For i = 0 To dgv_WSH.Rows.Count - 1
            dgv_WSH.Rows(i).Height = e.Row.Height
        Next
        My.Settings.dgv_row_height = e.Row.Height
        My.Settings.Save()
        Me.ResumeLayout()

        IgnoreEvent = True
    End Sub

#Region "Get History >> 2022/10/26"

    ''' <summary>
    ''' Everything runs on the UI thread except the update search: WMI hotfixes, then the background
    ''' search, then WUA rows, then WSH rows, then the merge steps. If any of the three source grids
    ''' ends up empty, the chain stops through prc_History_NotFound. Any exception shows a message
    ''' and terminates the process.
    ''' </summary>
    Private Sub btn_Get_Histroy_Click(sender As Object, e As EventArgs) Handles btn_Get_History.Click
        Try

            lbl_Msg_Top.Text = "・・・"

            Call prc_History_Before()
            Call prc_Store_WMI()

            ' No KB article is installed.　/ KBはひとつもインストールされていない
            If dgv_WMI.RowCount = 0 Then
                WMI_Count = 0
                Call prc_History_NotFound()
                Return
            End If

            ' Orders the WMI rows by column 0, the HotFixID, before the later steps read them.
            dgv_WMI.Sort(dgv_WMI.Columns(0), System.ComponentModel.ListSortDirection.Ascending)

            ' A BackgroundWorker1 is required to use UpdateSearcher method.
            ' UpdateSearcher メソッドを使うために BackgroundWorker1 が必要
            BackgroundWorker1.WorkerSupportsCancellation = True
            ' The flag must be raised before the worker starts. If it were raised afterwards, a
            ' quick search could clear it first, and the loop below would never end.
            is_BGWorker_Running = True
            BackgroundWorker1.RunWorkerAsync()
            Me.ResumeLayout()

            ' Polls every 20 ms; DoEvents keeps the window painting and lets a close request reach
            ' FormClosing. The loop ends when DoWork's Finally lowers the flag.
            While is_BGWorker_Running = True
                Threading.Thread.Sleep(20)
                My.Application.DoEvents()
                ' Leaving on close avoids filling grids on a form that is being torn down.
                If is_formClosing Then Return
            End While
            Me.SuspendLayout()

            Call prc_Store_WUA()

            ' No Windows Updates are installed. / Windows Updateがひとつもインストールされていない
            If dgv_WUA.RowCount = 0 Then
                WUA_Count = 0
                Call prc_History_NotFound()
                Return
            End If

            Call prc_Store_WSH()

            ' No history is found / 履歴が見つからなかった
            If dgv_WSH.RowCount = 0 Then
                WSH_Count = 0
                Call prc_History_NotFound()
                Return
            End If

            ' These steps run in this fixed order; afterwards dgv_WSH is sorted on its second
            ' column, descending, and then numbered.
            Call prc_Get_from_WUA()
            Call prc_Get_from_WMI()
            Call prc_Add_WSH_from_WMI()
            Call prc_CleanUp_dgv_WSH_1()
            Call prc_Adjust_Fill_Date()
            Call prc_Combine_Keys4Sort()
            Call prc_CleanUp_dgv_WSH_2()
            dgv_WSH.Sort(dgv_WSH.Columns(1), System.ComponentModel.ListSortDirection.Descending)
            Call prc_Display_RowNumber()
            Call prc_History_After()
            dgv_WSH.ClearSelection()
            Me.ResumeLayout()
        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。サンプル工房にご連絡ください。" & vbCr & "WULF3 version=" & frm_LiveUpdate.AppVersionPC & vbCr & "［frm_Main］btn_Get_Histroy_Click" & vbCr & "エラーコード" & vbCr & vbCr & ex.Message, "WULF3")
            ' After the error message the process ends, so no half-filled grids stay on screen.
            Environment.Exit(0)
        End Try
    End Sub

    ''' <summary>
    ''' Disables the actions that could start work or change settings while the grids are filling,
    ''' and greys the fetch button to show it is locked.
    ''' </summary>
    Private Sub prc_History_Before()
        btn_Get_History.Enabled = False
        btn_Get_History.BackColor = Color.Gainsboro
        btn_Search.Enabled = False
        btn_Show_Summary.Enabled = False
        btn_Export.Enabled = False
        btn_WindowsUpdate.Enabled = False
        chk_Hidden_WinDefender.Enabled = False
        btn_OS_Info.Enabled = False
        btn_Settings.Enabled = False
        btn_Manual.Enabled = False
        btn_SendMail.Enabled = False

        btn_OS_Info.BackColor = Color.White
        btn_Settings.BackColor = Color.White
        btn_Manual.BackColor = Color.White
        btn_SendMail.BackColor = Color.White

        ' Loads the previous run's duration for the message below; StartTime pairs with the
        ' EndTime taken in prc_History_After.
        Call prc_Read_Registry_ElapseTime()

        StartTime = Now
        ProgressBar1.Style = ProgressBarStyle.Marquee
        ProgressBar1.MarqueeAnimationSpeed = 20
        ProgressBar1.Visible = True
        ' When no duration was recorded, as on a first run, the message omits the previous time.
        If ElapseTime = "" Then
            lbl_Msg_Bottom.Text = "履歴を取得中・・・"
        Else
            lbl_Msg_Bottom.Text = "履歴を取得中・・・（前回所要時間： " & ElapseTime & "）"
        End If
        ' The bar was just made visible, so the label is placed to its right: a 200-pixel bar puts
        ' it at x=240.
        If ProgressBar1.Visible = False Then
            lbl_Msg_Bottom.Location = New Point(20, 8)
        Else
            lbl_Msg_Bottom.Location = New Point(ProgressBar1.Width + 40, 8)
        End If
        ' Forces a repaint now, because the WMI query that follows runs on the UI thread and
        ' blocks painting until it returns.
        Me.Refresh()
    End Sub

    Private Sub prc_History_After()
        btn_Search.Enabled = True
        btn_Show_Summary.Enabled = True
        btn_Export.Enabled = True
        btn_WindowsUpdate.Enabled = True
        chk_Hidden_WinDefender.Enabled = True
        btn_OS_Info.Enabled = True
        btn_Settings.Enabled = True
        btn_Manual.Enabled = True
        btn_SendMail.Enabled = True

        ' The YellowGreen highlight returns on the four buttons prc_History_Before turned white.
        btn_OS_Info.BackColor = Color.YellowGreen
        btn_Settings.BackColor = Color.YellowGreen
        btn_Manual.BackColor = Color.YellowGreen
        btn_SendMail.BackColor = Color.YellowGreen

        btn_CoffeeWare.Focus()

        ' EndTime is captured before prc_Write_Registry_ElapseTime runs, pairing with StartTime
        ' from prc_History_Before.
        EndTime = Now
        Call prc_Write_Registry_ElapseTime()

        lbl_Msg_Bottom.Location = New Point(20, 8)

        lbl_Msg_Top.Text = "ダブルクリックで詳細表示" & vbCrLf &
                           "［右］クリックでブラウザ起動"

        lbl_Msg_Bottom.Text = dgv_WSH.RowCount & " 件の履歴を表示しています。（取得日：" & Format(DateTime.Now, "yyyy年MM月dd日") & "　所要時間 " & ElapseTime & " ）"
        lbl_Top_WSHCount.Text = Format(dgv_WSH.RowCount, "#,##0") & " 件"
        savedMsg = lbl_Msg_Bottom.Text
        ProgressBar1.Visible = False

        regkey = Registry.CurrentUser.OpenSubKey(regSubKeyValue, True)
        ' Today's date stamped here is read back as History_Date by prc_GetValue_Registry on the
        ' next start.
        regkey.SetValue("History_Date", Format(DateTime.Now, "yyyyMMdd"))
        regkey.Close()

    End Sub

    ''' <summary>
    ''' Queries every Win32_QuickFixEngineering instance through the WMI scripting locator;
    ''' ConnectServer with no arguments targets the local machine. Each hotfix becomes one
    ''' seven-column row.
    ''' </summary>
    Private Sub prc_Store_WMI()
        Dim installedDate As DateTime
        Dim updQFE As Object
        Dim WMI As Object
        Dim WmiServices As Object
        Dim updQFEs As Object

        WMI = CreateObject("WbemScripting.SWbemLocator")
        WmiServices = WMI.ConnectServer()
        updQFEs = WmiServices.ExecQuery("Select * From Win32_QuickFixEngineering")

        ' WMI_Row indexes the row just added, which assumes dgv_WMI starts empty.
        WMI_Row = 0
        For Each updQFE In updQFEs
            dgv_WMI.Rows.Add()
            dgv_WMI.Item(0, WMI_Row).Value = updQFE.HotFixID
            dgv_WMI.Item(1, WMI_Row).Value = updQFE.Caption
            dgv_WMI.Item(2, WMI_Row).Value = updQFE.Description
            dgv_WMI.Item(3, WMI_Row).Value = updQFE.ServicePackInEffect
            ' InstalledOn text that parses as a date is reformatted to yyyy/MM/dd hh:mm; any other
            ' text is stored unchanged.
            If DateTime.TryParse(updQFE.InstalledOn.ToString, installedDate) Then
                installedDate = DateTime.Parse(updQFE.InstalledOn)
                dgv_WMI.Item(4, WMI_Row).Value = Format(installedDate, "yyyy/MM/dd hh:mm")
            Else
                dgv_WMI.Item(4, WMI_Row).Value = updQFE.InstalledOn.ToString
            End If
            dgv_WMI.Item(5, WMI_Row).Value = updQFE.InstalledBy
            dgv_WMI.Item(6, WMI_Row).Value = updQFE.Status

            WMI_Row += 1
        Next

        ' Drops the late-bound COM references once the rows are copied.
        updQFEs = Nothing
        updQFE = Nothing
        WmiServices = Nothing
        WMI = Nothing
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and searches for updates that are installed and not hidden. On
    ''' failure it shows a message and hides the bar through Invoke, because the control belongs to
    ''' the UI thread, then exits. Finally lowers the flag in every case, which ends the click
    ''' handler's wait loop.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        UpdateSession.ClientApplicationID = "WULF3 Script"
        Try
            UpdateSearchResult = UpdateSearcher.Search("IsInstalled=1 and IsHidden=0")   ' ★★★
        Catch ex As Exception
            MessageBox.Show("［frm_Main］BackgroundWorker1_Dowork " & vbCr & ex.Message)
            Me.Invoke(Sub() ProgressBar1.Visible = False)
            Environment.Exit(0)
        Finally
            is_BGWorker_Running = False
        End Try
    End Sub

    ''' <summary>
    ''' Copies each search result into one dgv_WUA row of 37 columns. Updates without KB IDs are
    ''' skipped, so WUA_Row counts only stored rows and always indexes the row just added.
    ''' </summary>
    Private Sub prc_Store_WUA()
        WUA_Row = 0
        Dim iUpdate As WUApiLib.IUpdate
        For Each iUpdate In UpdateSearchResult.Updates
            Try
                ' KBArticleIDsがゼロ件なら処理しない（KB250790）
                If iUpdate.KBArticleIDs.Count = 0 Then
                    Continue For
                End If

                dgv_WUA.Rows.Add()

                ' updItemName records which field is being read, so the error message can name the
                ' one that failed.
                updItemName = "0. KBArticleIDs"
                dgv_WUA.Item(0, WUA_Row).Value = "KB" & iUpdate.KBArticleIDs(0)

                updItemName = "1. SecurityBulletinIDs"
                Dim obj As Object
                ' Each non-empty bulletin ID overwrites column 1, so the last one wins.
                For Each obj In iUpdate.SecurityBulletinIDs
                    If Not obj = Nothing AndAlso obj.ToString <> "" Then
                        dgv_WUA.Item(1, WUA_Row).Value = obj
                    End If
                Next

                updItemName = "2. MsrcSeverity"
                dgv_WUA.Item(2, WUA_Row).Value = iUpdate.MsrcSeverity

                updItemName = "3. Title"
                dgv_WUA.Item(3, WUA_Row).Value = iUpdate.Title

                updItemName = "4. Description"
                dgv_WUA.Item(4, WUA_Row).Value = iUpdate.Description

                updItemName = "5. MaxDownloadSize"
                dgv_WUA.Item(5, WUA_Row).Value = iUpdate.MaxDownloadSize

                updItemName = "6. MoreInfoUrls"
                ' Column 6 keeps only the first URL, or an empty string when there is none.
                If iUpdate.MoreInfoUrls.Count > 0 Then
                    dgv_WUA.Item(6, WUA_Row).Value = iUpdate.MoreInfoUrls(0)
                Else
                    dgv_WUA.Item(6, WUA_Row).Value = ""
                End If

                updItemName = "7. AutoSelectOnWebSites"
                dgv_WUA.Item(7, WUA_Row).Value = iUpdate.AutoSelectOnWebSites

                updItemName = "8. CanRequireSource"
                dgv_WUA.Item(8, WUA_Row).Value = iUpdate.CanRequireSource

                updItemName = "9. Deadline"
                dgv_WUA.Item(9, WUA_Row).Value = iUpdate.Deadline

                updItemName = "10. DeploymentAction"
                dgv_WUA.Item(10, WUA_Row).Value = iUpdate.DeploymentAction

                updItemName = "11. Description"
                dgv_WUA.Item(11, WUA_Row).Value = iUpdate.Description

                updItemName = "12. DownloadPriority"
                dgv_WUA.Item(12, WUA_Row).Value = iUpdate.DownloadPriority

                updItemName = "13. EulaText"
                dgv_WUA.Item(13, WUA_Row).Value = iUpdate.EulaText

                updItemName = "14. HandlerID"
                dgv_WUA.Item(14, WUA_Row).Value = iUpdate.HandlerID

                updItemName = "15. RebootBehavior"
                dgv_WUA.Item(15, WUA_Row).Value = iUpdate.InstallationBehavior.RebootBehavior

                updItemName = "16. IsBeta"
                dgv_WUA.Item(16, WUA_Row).Value = iUpdate.IsBeta

                updItemName = "17. IsDownloaded"
                dgv_WUA.Item(17, WUA_Row).Value = iUpdate.IsDownloaded

                updItemName = "18. IsHidden"
                dgv_WUA.Item(18, WUA_Row).Value = iUpdate.IsHidden

                updItemName = "19. IsInstalled"
                dgv_WUA.Item(19, WUA_Row).Value = iUpdate.IsInstalled

                updItemName = "20. IsMandatory"
                dgv_WUA.Item(20, WUA_Row).Value = iUpdate.IsMandatory

                updItemName = "21. IsUninstallable"
                dgv_WUA.Item(21, WUA_Row).Value = iUpdate.IsUninstallable

                updItemName = "22. KBArticleIDs"
                ' Columns 22, 23 and 27 receive the COM collection objects themselves rather than
                ' text.
                dgv_WUA.Item(22, WUA_Row).Value = iUpdate.KBArticleIDs
                updItemName = "23. Languages"
                dgv_WUA.Item(23, WUA_Row).Value = iUpdate.Languages
                updItemName = "24. LastDeploymentChangeTime"
                dgv_WUA.Item(24, WUA_Row).Value = iUpdate.LastDeploymentChangeTime
                updItemName = "25. MaxDownloadSize"
                dgv_WUA.Item(25, WUA_Row).Value = iUpdate.MaxDownloadSize
                updItemName = "26. MinDownloadSize"
                dgv_WUA.Item(26, WUA_Row).Value = iUpdate.MinDownloadSize
                updItemName = "27. MoreInfoUrls"
                dgv_WUA.Item(27, WUA_Row).Value = iUpdate.MoreInfoUrls
                updItemName = "28. MsrcSeverity"
                dgv_WUA.Item(28, WUA_Row).Value = iUpdate.MsrcSeverity
                updItemName = "29. RecommendedCpuSpeed"
                dgv_WUA.Item(29, WUA_Row).Value = iUpdate.RecommendedCpuSpeed
                updItemName = "30. RecommendedHardDiskSpace"
                dgv_WUA.Item(30, WUA_Row).Value = iUpdate.RecommendedHardDiskSpace
                updItemName = "31. RecommendedMemory"
                dgv_WUA.Item(31, WUA_Row).Value = iUpdate.RecommendedMemory
                updItemName = "32. ReleaseNotes"
                dgv_WUA.Item(32, WUA_Row).Value = iUpdate.ReleaseNotes
                updItemName = "33. SupportUrl"
                dgv_WUA.Item(33, WUA_Row).Value = iUpdate.SupportUrl
                updItemName = "34. Title"
                dgv_WUA.Item(34, WUA_Row).Value = iUpdate.Title
                updItemName = "35. Type"
                dgv_WUA.Item(35, WUA_Row).Value = iUpdate.Type
                updItemName = "36. UninstallationNotes"
                dgv_WUA.Item(36, WUA_Row).Value = iUpdate.UninstallationNotes

                WUA_Row += 1
            Catch ex As Exception
                ' The reported row is RowCount-1, the row just added for the failing update.
                MessageBox.Show("■【例外発生】［frm_Main］prc_Store_WUA：" & vbCr & vbCr & "Row=" & dgv_WUA.RowCount - 1 & "、 Item=" & updItemName & "：" & vbCr & vbCr & ex.Message & vbCr & "お手数ですが、上記をサンプル工房までお知らせください。" & vbCr & "from_user@vendor.example")
                is_BGWorker_Running = False
                ProgressBar1.Visible = False
                Environment.Exit(0)
            End Try
        Next

        is_BGWorker_Running = False
        ' WUA_Count equals the number of updates that had at least one KB ID.
        WUA_Count = dgv_WUA.RowCount

        dgv_WUA.Sort(dgv_WUA.Columns(0), System.ComponentModel.ListSortDirection.Ascending)

    End Sub

    ''' <summary>
    ''' Called at load and before each fetch. On first use it creates the key with an empty
    ''' ElapseTime so the read below finds a value. Any registry exception shows a message and ends
    ''' the process.
    ''' </summary>
    Public Sub prc_Read_Registry_ElapseTime()

        Try
            regkey = Registry.CurrentUser.OpenSubKey(regSubKeyValue, True)

            If regkey Is Nothing Then
                regkey = Registry.CurrentUser.CreateSubKey(regSubKeyValue)
                regkey.SetValue("ElapseTime", "")
            End If

            ElapseTime = regkey.GetValue("ElapseTime")
            regkey.Close()
        Catch ex As Exception
            MessageBox.Show("例外が発生しました。サンプル工房にご連絡ください。" & vbCr & "WULF3 version=" & frm_LiveUpdate.AppVersionPC & vbCr & "［frm_Main］prc_Read_Registry_ElapseTime" & vbCr & ex.Message)
            Environment.Exit(0)
        End Try

    End Sub

#End Region

End Class
