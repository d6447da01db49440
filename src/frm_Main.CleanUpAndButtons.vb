' Option Compare Text makes every = and <> string comparison in this file case-insensitive, but it
' does not affect .Contains, which stays case-sensitive. The grid's history rows go through a
' fixed pipeline: the first clean-up drops unwanted rows, the next step colours uninstalled rows
' and normalises install dates, then a combined key is built and sorted, and the second clean-up
' drops adjacent duplicate keys. The two clean-ups record their removal counts in int_remove_Cnt_1
' and int_remove_Cnt_2. The rest handles clicks, hover feedback and the Defender filter on the
' same grid, and opens the other forms.
Option Compare Text

Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filters the grid in two backward passes and adds every removed row, from both passes, to
    ''' int_remove_Cnt_1. Any exception ends the whole process.
    ''' </summary>
    Private Sub prc_CleanUp_dgv_WSH_1()
        Try
            int_remove_Cnt_1 = 0
            ' Walking from the last row to the first means RemoveAt(i) shifts only rows that have
            ' already been visited, so no row is skipped.
            For i As Integer = dgv_WSH.RowCount - 1 To 0 Step -1
                ' In a late-bound VB comparison, Nothing equals "", so cells with no value are
                ' removed here as well as blank ones.
                If dgv_WSH.Item(0, i).Value = "" Then
                    '「更新プログラム」欄 が空白の行を、処理から排除
                    '（ポイントとサポートは残す）／メッセージは表示しない
                    dgv_WSH.Rows.RemoveAt(i)
                    int_remove_Cnt_1 += 1
                ElseIf dgv_WSH.Item(0, i).Value.substring(0, 2) <> "KB" Then
                    '「更新プログラム」欄 が 'KB‘ で始まらない場合、処理から排除
                    '（ドライバー更新やシステムイメージリカバリー等を無視）／メッセージは表示しない
                    dgv_WSH.Rows.RemoveAt(i)
                    int_remove_Cnt_1 += 1
                ElseIf dgv_WSH.Item(4, i).Value = "" AndAlso dgv_WSH.Item(5, i).Value = "" Then
                    '「更新プログラム」欄 に 'KB‘ の記載があるのに製品と説明が空白の場合、処理から排除
                    '（プレビュー版を無視している）
                    dgv_WSH.Rows.RemoveAt(i)
                    int_remove_Cnt_1 += 1
                Else
                    '処理なし
                End If
            Next
            ' The second pass sees only the rows that survived the first pass. Its Contains checks
            ' are ordinal, so "office" in lower case would not match "Office".
            For i As Integer = dgv_WSH.RowCount - 1 To 0 Step -1
                '該当する更新プログラムは排除
                If (dgv_WSH.Item(4, i).Value.contains("辞書") AndAlso dgv_WSH.Item(5, i).Value.contains("IME")) Then
                    dgv_WSH.Rows.RemoveAt(i)
                    int_remove_Cnt_1 += 1
                ElseIf dgv_WSH.Item(4, i).Value.contains("Office") OrElse
                        dgv_WSH.Item(4, i).Value.contains("Access") OrElse
                        dgv_WSH.Item(4, i).Value.contains("Excel") OrElse
                        dgv_WSH.Item(4, i).Value.contains("OneDrive") OrElse
                        dgv_WSH.Item(4, i).Value.contains("OneNote") OrElse
                        dgv_WSH.Item(4, i).Value.contains("Outlook") OrElse
                        dgv_WSH.Item(4, i).Value.contains("PowerPoint") OrElse
                        dgv_WSH.Item(4, i).Value.contains("Project") OrElse
                        dgv_WSH.Item(4, i).Value.contains("Publisher") OrElse
                        dgv_WSH.Item(4, i).Value.contains("SharePoint") OrElse
                        dgv_WSH.Item(4, i).Value.contains("Silverlight") OrElse
                        dgv_WSH.Item(4, i).Value.contains("Skype") OrElse
                        dgv_WSH.Item(4, i).Value.contains("Word") Then
                Else
                    ' Rows whose product names an Office-family item reach the empty Then branch
                    ' above and are always kept. Other rows are dropped when both the status
                    ' column and column 7 are blank. Len returns 0 for Nothing.
                    If Len(dgv_WSH.Item(1, i).Value) = 0 AndAlso Len(dgv_WSH.Item(7, i).Value) = 0 Then
                        '「インストール済み」も「最終更新日時」も空白の更新プログラムは排除
                        dgv_WSH.Rows.RemoveAt(i)
                        int_remove_Cnt_1 += 1
                    Else
                        '処理なし
                    End If
                End If
            Next
        Catch ex As Exception
            ' The message carries the procedure tag and the exception text, so the failing step
            ' can be identified from the dialog alone.
            MessageBox.Show("エラーが発生しました。青葉工房にご連絡ください。" & vbCr &
                    "WULF3 version=" & frm_LiveUpdate.AppVersionPC & vbCr &
                    "［frm_Main］④ prc_CleanUp_dgv_WSH" & vbCr &
                    ex.Message)
            ' Environment.Exit ends the whole process with code 0. Nothing after this clean-up in
            ' the pipeline runs.
            Environment.Exit(0)
        End Try
    End Sub

    ''' <summary>
    ''' Walks every row once. Rows whose status equals cons_Uninstalled are only recoloured. For
    ''' every other row, a blank status is filled in and then reformatted when it parses as a date.
    ''' </summary>
    Private Sub prc_Adjust_Fill_Date()
        Try
            'Set Color of '(Status)'
            For i As Integer = 0 To dgv_WSH.RowCount - 1
                If dgv_WSH.Item(1, i).Value = cons_Uninstalled Then
                    ' The status cell gets red text, and then the loop below paints every cell of
                    ' the row pink, so uninstalled rows stand out across the full width.
                    dgv_WSH.Item(1, i).Style.ForeColor = Color.Red
                    For j As Integer = 0 To dgv_WSH.ColumnCount - 1
                        dgv_WSH.Item(j, i).Style.BackColor = Color.Pink
                    Next
                Else
                    If dgv_WSH.Item(1, i).Value = "" Then
                        ' A blank status takes the value from column 8, so the date check below
                        ' can still reformat it.
                        dgv_WSH.Item(1, i).Value = dgv_WSH.Item(8, i).Value
                    End If
                    '[Install Date]は標準形式の日付だけ、細工する
                    Dim dt As DateTime
                    ' TryParse follows the current culture. Text that does not parse stays exactly
                    ' as it was.
                    If (DateTime.TryParse(dgv_WSH.Item(1, i).Value, dt)) Then
                        ' The custom format gives a four-digit year, a two-digit month and day,
                        ' and the abbreviated day name of the current culture in brackets. The "/"
                        ' is the culture's date separator.
                        dgv_WSH.Item(1, i).Value = Format(dt, "yyyy/MM/dd (ddd)")
                    End If
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。青葉工房にご連絡ください。" & vbCr &
                    "WULF3 version=" & frm_LiveUpdate.AppVersionPC & vbCr &
                    "［frm_Main］⑤ prc_Adjust_Fill_Date" & vbCr &
                    ex.Message)
            Environment.Exit(0)
        End Try
    End Sub

    ''' <summary>
    ''' Column 17 receives the update column, a space and the status column. It must run after
    ''' prc_Adjust_Fill_Date so that the keys use the reformatted dates.
    ''' </summary>
    Private Sub prc_Combine_Keys4Sort()
        For i As Integer = 0 To dgv_WSH.RowCount - 1
            dgv_WSH.Item(17, i).Value = dgv_WSH.Item(0, i).Value & " " & dgv_WSH.Item(1, i).Value
        Next
        ' Sorting ascending by the key puts identical keys next to each other, which the duplicate
        ' removal that follows relies on.
        dgv_WSH.Sort(dgv_WSH.Columns(17), System.ComponentModel.ListSortDirection.Ascending)
    End Sub
    ''' <summary>
    ''' Works only on a grid that has been sorted by column 17. Only adjacent rows are compared, so
    ''' duplicates that are not next to each other would survive.
    ''' </summary>
    Private Sub prc_CleanUp_dgv_WSH_2()
        '仮想列(17)を使って重複を排除
        Dim wkStr As String = "xxxxxxxxxx"
        int_remove_Cnt_2 = 0
        For i As Integer = dgv_WSH.RowCount - 1 To 0 Step -1
            ' For example, sorted keys A, A, B visited from the bottom: B is kept, the A at index
            ' 1 is kept, and the A at index 0 is removed, so the count is 1. The textual compare
            ' also treats keys that differ only in case as duplicates.
            If wkStr = dgv_WSH.Item(17, i).Value Then
                dgv_WSH.Rows.RemoveAt(i)
                int_remove_Cnt_2 += 1
            Else
                wkStr = dgv_WSH.Item(17, i).Value
            End If
        Next
    End Sub

    Public Sub prc_Display_RowNumber()
        For i As Integer = 0 To dgv_WSH.Rows.Count - 1
            ' Header numbers are 1-based and follow the current row order, so they must be set
            ' again after any sort or removal.
            dgv_WSH.Rows.Item(i).HeaderCell.Value = (i + 1).ToString()
        Next
        ' Column widths are resized only when there are rows. With an empty grid the headers keep
        ' their width.
        If dgv_WSH.Rows.Count > 0 Then dgv_WSH.AutoResizeRowHeadersWidth(DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders)
        dgv_WSH.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
    End Sub

    ''' <summary>
    ''' Puts the form into its "no history" state. Buttons that need history are disabled, and the
    ''' OS information, settings, manual and mail buttons are enabled and highlighted.
    ''' </summary>
    Private Sub prc_History_NotFound()
        Try
            ProgressBar1.Visible = False
            ' The three counters are shown so the user can see that every source returned nothing.
            MessageBox.Show("Windows Update の履歴はありません。" & vbCr & vbCr &
                                       "  WMI_Count=" & WMI_Count.ToString & vbCr &
                                       "  WUA_Count=" & WUA_Count.ToString & vbCr &
                                       "  WSH_Count=" & WSH_Count.ToString, "WULF3")
            btn_Get_History.Enabled = False
            btn_Search.Enabled = False
            btn_Export.Enabled = False
            btn_WindowsUpdate.Enabled = True
            btn_OS_Info.Enabled = True
            btn_Settings.Enabled = True
            btn_Manual.Enabled = True
            btn_SendMail.Enabled = True
            btn_OS_Info.BackColor = Color.YellowGreen
            btn_Settings.BackColor = Color.YellowGreen
            btn_Manual.BackColor = Color.YellowGreen
            btn_SendMail.BackColor = Color.YellowGreen
            '念のため、dgv_WSHの中身も空にする
            If dgv_WSH.RowCount > 0 Then
                ' The loop bound is read once at the start, so removing row 0 that many times
                ' empties the grid.
                For i As Integer = 0 To dgv_WSH.RowCount - 1
                    dgv_WSH.Rows.RemoveAt(0)
                Next
            End If
            lbl_Msg_Bottom.Location = New Point(20, 8)
            lbl_Msg_Bottom.Text = "Windows Update の履歴はありません。"
            savedMsg = "Windows Update の履歴はありません。"
        Catch ex As Exception
            ' Unlike the other procedures, a failure here is only written to debug output, and the
            ' form stays open.
            Debug.WriteLine("prc_History_NotFound: error=" & ex.Message)
        End Try
    End Sub

    Private Sub dgv_WSH_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv_WSH.ColumnHeaderMouseClick
        Dim column = dgv_WSH.Columns(e.ColumnIndex)
        'Rt Clickでcontext メニュー
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' get cur position
            Dim pointOnScreen As Point = Cursor.Position

            ' Display context menu
            cls_ContextMenu.prc_Display_ContextMenu_WSH(pointOnScreen.X, pointOnScreen.Y)
        Else
            ' A left click sorts only when the column 7 header is clicked. The sort uses column 16
            ' rather than column 7's own values.
            If column.Index = 7 Then
                'Click at "Fixed"
                If sortOrder = "Asc" Then
                    ' sortOrder holds the direction for the next click: "Asc" sorts ascending and
                    ' switches to "Des", and the other branch switches back.
                    Me.dgv_WSH.Sort(Me.dgv_WSH.Columns(16), System.ComponentModel.ListSortDirection.Ascending)
                    sortOrder = "Des"
                Else
                    Me.dgv_WSH.Sort(Me.dgv_WSH.Columns(16), System.ComponentModel.ListSortDirection.Descending)
                    sortOrder = "Asc"
                End If
            End If
        End If
    End Sub
    Private Sub ContextMenuStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked
        ' The clicked item's Name is passed on, so the menu logic depends on the item names set in
        ' the designer.
        cls_ContextMenu.prc_Clicked_ContextMenu_WSH(e.ClickedItem.Name)
    End Sub
    Private Sub btn_Search_Click(sender As Object, e As EventArgs) Handles btn_Search.Click
        ' The button is disabled before the search form opens, so a second click cannot open it
        ' again. This handler never re-enables it.
        btn_Search.Enabled = False
        frm_Search.Show()
    End Sub
    Private Sub btn_Show_Summary_Click(sender As Object, e As EventArgs) Handles btn_Show_Summary.Click
        ' The summary is repositioned next to the main form before each show, so it follows the
        ' form after the form has been moved.
        prc_Adjust_frm_Summary()
        frm_Summary.Show()
        frm_Summary.TopMost = True
        ' The caption acts as the state. "集計" means hidden, so this click shows the summary; any
        ' other caption hides it again.
        If btn_Show_Summary.Text = "集計" Then
            btn_Show_Summary.Text = "非表示"
            btn_Show_Summary.ForeColor = Color.Red
            ToolTip1.SetToolTip(btn_Show_Summary, "月ごとの集計を非表示にします。")
            frm_Summary.Visible = True
        Else
            btn_Show_Summary.Text = "集計"
            btn_Show_Summary.ForeColor = Color.Black
            ToolTip1.SetToolTip(btn_Show_Summary, "月ごとの集計（件数、サイズ）を表示します。")
            frm_Summary.Visible = False
        End If
    End Sub
    Public Sub prc_Adjust_frm_Summary()
        ' The summary's right edge is aligned 26 px inside the main form's right edge and 104 px
        ' below its top. For example, main X=100, width 800 and summary width 300 give X = 100 +
        ' 800 - 300 - 26 = 574.
        frm_Summary.Location = New Point(Me.Location.X + Me.Width - frm_Summary.Width - 26, Me.Location.Y + 104)
    End Sub
    Private Sub btn_Export_Click(sender As Object, e As EventArgs) Handles btn_Export.Click
        btn_Export.BackColor = Color.Gainsboro
        frm_Export.ShowDialog()
    End Sub
    Private Sub btn_WinUpd_Click(sender As Object, e As EventArgs) Handles btn_WindowsUpdate.Click
        '旧バージョンＯＳならwuapp、そうでなければms-setting
        If frm_OS_Info.osBuild <= "9600" Then
            Process.Start("wuapp.exe")
        Else
            Process.Start("ms-settings:windowsupdate")
        End If
    End Sub
    Private Sub btn_LiveUpdate_Click(sender As Object, e As EventArgs) Handles btn_LiveUpdate.Click
        ' The calls must run in order: connection check, then version comparison, then the dialog.
        ' Each step runs only if the previous one left IsConnectedYes set and IsExistError clear.
        frm_LiveUpdate.prc_Check_Connection()

        If frm_LiveUpdate.IsConnectedYes Then
            frm_LiveUpdate.prc_Compare_Version()
            If frm_LiveUpdate.IsExistError Then
                'NOP
            Else
                frm_LiveUpdate.ShowDialog()
                If frm_LiveUpdate.IsRestart Then
                    ' The main form is closed first, and after a one-second pause the application
                    ' is restarted. A failed restart only shows a message telling the user to
                    ' start it by hand.
                    Me.Close()
                    Try
                        System.Threading.Thread.Sleep(1000)
                        System.Windows.Forms.Application.Restart()
                    Catch ex As Exception
                        MessageBox.Show("WULF3 の再起動ができません。" & vbCr &
                                        "いったん WULF3 を終了してから" & vbCr &
                                        "起動してください。")
                    End Try
                End If
            End If
        End If
    End Sub
    Private Sub btn_CoffeeWare_Click(sender As Object, e As EventArgs) Handles btn_CoffeeWare.Click
        frm_CoffeeWare.ShowDialog()
    End Sub
    Private Sub btn_OS_Info_Click(sender As Object, e As EventArgs) Handles btn_OS_Info.Click
        frm_OS_Info.ShowDialog()
    End Sub
    Private Sub btn_Settings_Click(sender As Object, e As EventArgs) Handles btn_Settings.Click
        frm_Settings.ShowDialog()
    End Sub

    Private Sub btn_Manual_Click(sender As Object, e As EventArgs) Handles btn_Manual.Click
        ' Ignored while the background worker runs, so the browser form is not driven during a
        ' fetch.
        If is_BGWorker_Running Then
            Exit Sub
        End If
        myURI = "http://bravelor.example/software/manual/WULF3/00_manual_WULF3.html"
        ' Navigating to a blank page first clears the previous page before the manual loads.
        frm_WebBrowser.WebBrowser1.Navigate("about:blank")

        frm_WebBrowser.WebBrowser1.Navigate(New Uri(myURI))

        frm_WebBrowser.lbl_URI.Text = myURI
        frm_WebBrowser.Show()
    End Sub

    Private Sub btn_SendMail_Click(sender As Object, e As EventArgs) Handles btn_SendMail.Click
        frm_SendMail.ShowDialog()
    End Sub

    Private Sub chk_Hidden_WinDefender_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Hidden_WinDefender.CheckedChanged
        Dim int_HiddenCount As Integer = 0
        For i As Integer = dgv_WSH.RowCount - 1 To 0 Step -1
            ' When the box is checked, matching rows are hidden and counted. When it is unchecked,
            ' every row is made visible again.
            If chk_Hidden_WinDefender.Checked Then
                ' Or evaluates both Contains calls. Either product name hides the row.
                If dgv_WSH.Item(4, i).Value.ToString.Contains("Windows Defender") Or dgv_WSH.Item(4, i).Value.ToString.Contains("Microsoft Defender") Then
                    dgv_WSH.Rows(i).Visible = False
                    int_HiddenCount += 1
                End If
            Else
                dgv_WSH.Rows(i).Visible = True
            End If
        Next
        ' History_Date must be at least 8 characters. Characters 1–4, 5–6 and 7–8 become the year,
        ' month and day of the message.
        Dim wk_Msg = History_Date.Substring(0, 4) & "年" & History_Date.Substring(4, 2) & "月" & History_Date.Substring(6, 2) & "日"
        If chk_Hidden_WinDefender.Checked Then
            ' RowCount includes hidden rows, so the total still contains the hidden rows that are
            ' counted separately.
            lbl_Msg_Bottom.Text = wk_Msg & " に取得された履歴です［所要時間：" & ElapseTime & "］" & "（" & dgv_WSH.RowCount.ToString & " 件。　" & "このうち " & int_HiddenCount.ToString & " 件は非表示）"
            lbl_Top_HiddenCount.Text = "（" & int_HiddenCount.ToString & " 件は非表示）"
        Else
            lbl_Msg_Bottom.Text = wk_Msg & " に取得された履歴です［所要時間：" & ElapseTime & "］" & "（" & dgv_WSH.RowCount.ToString & " 件）"
            lbl_Top_HiddenCount.Text = ""
        End If
    End Sub

    Private Sub dgv_WSH_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv_WSH.CellMouseDoubleClick
        If is_BGWorker_Running Then
            Exit Sub
        End If
        With dgv_WSH
            ' The indices come from CurrentCell, not from the event arguments.
            Dim rowIdx As Integer = .CurrentCell.RowIndex
            Dim colIdx As Integer = .CurrentCell.ColumnIndex
            .Item(colIdx, rowIdx).Selected = True
            ' Shows columns 0 to 4 and 6, with the update column in the title as well. Column 5 is
            ' not shown.
            MessageBox.Show(.Item(0, rowIdx).Value & "  " & .Item(1, rowIdx).Value & "  " & .Item(2, rowIdx).Value & vbCr & vbCr &
                    .Item(3, rowIdx).Value & vbCr & vbCr & .Item(4, rowIdx).Value & vbCr & vbCr & .Item(6, rowIdx).Value,
                    "[WULF3]  " & dgv_WSH(0, rowIdx).Value)
        End With
    End Sub

    Private Sub dgv_WSH_MouseDown(sender As Object, e As MouseEventArgs) Handles dgv_WSH.MouseDown
        If is_BGWorker_Running Then
            Exit Sub
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' A right click first blanks the embedded browser, then opens the clicked row's link
            ' externally.
            frm_WebBrowser.WebBrowser1.Navigate("about:blank")
            ' get coor of selected cell
            Dim sel As DataGridView.HitTestInfo = dgv_WSH.HitTest(e.X, e.Y)
            'if cell under mouse is not a header cell
            If sel.Type = DataGridViewHitTestType.Cell Then
                Dim rowIdx As Integer = sel.RowIndex
                Dim colIdx As Integer = sel.ColumnIndex
                dgv_WSH.Item(colIdx, rowIdx).Selected = True
                ' Uses the row's own link in column 6 when there is one. Otherwise it builds a
                ' support article address from column 0 with "KB" removed. Replace is
                ' case-sensitive.
                If dgv_WSH.Item(6, rowIdx).Value = "" Then
                    myURI = "https://support.microsoft.com/kb/" & dgv_WSH.Item(0, rowIdx).Value.ToString.Replace("KB", "")
                Else
                    myURI = dgv_WSH.Item(6, rowIdx).Value
                End If
                Process.Start(myURI)
            End If
        End If

    End Sub

    Private Sub btn_Get_History_MouseEnter(sender As Object, e As EventArgs) Handles btn_Get_History.MouseEnter
        ' Each top-row button repeats this pattern: on enter, the hover colour is set and the
        ' button's tooltip is copied to lbl_Msg_Top. On leave, the colour is restored and the
        ' label is cleared.
        btn_Get_History.BackColor = colorEnter
        lbl_Msg_Top.Text = ToolTip1.GetToolTip(btn_Get_History)
    End Sub
    Private Sub btn_Get_History_MouseLeave(sender As Object, e As EventArgs) Handles btn_Get_History.MouseLeave
        btn_Get_History.BackColor = colorLeave
        lbl_Msg_Top.Text = ""
    End Sub
    Private Sub btn_Search_MouseEnter(sender As Object, e As EventArgs) Handles btn_Search.MouseEnter
        btn_Search.BackColor = colorEnter
        lbl_Msg_Top.Text = ToolTip1.GetToolTip(btn_Search)
    End Sub
    Private Sub btn_Search_MouseLeave(sender As Object, e As EventArgs) Handles btn_Search.MouseLeave
        btn_Search.BackColor = colorLeave
        lbl_Msg_Top.Text = ""
    End Sub
    Private Sub btn_Show_Summary_MouseEnter(sender As Object, e As EventArgs) Handles btn_Show_Summary.MouseEnter
        btn_Show_Summary.BackColor = colorEnter
        lbl_Msg_Top.Text = ToolTip1.GetToolTip(btn_Show_Summary)
    End Sub
    Private Sub btn_Show_Summary_MouseLeave(sender As Object, e As EventArgs) Handles btn_Show_Summary.MouseLeave
        btn_Show_Summary.BackColor = colorLeave
        lbl_Msg_Top.Text = ""
    End Sub
    Private Sub btn_Export_MouseEnter(sender As Object, e As EventArgs) Handles btn_Export.MouseEnter
        btn_Export.BackColor = colorEnter
        lbl_Msg_Top.Text = ToolTip1.GetToolTip(btn_Export)
    End Sub
    Private Sub btn_Export_MouseLeave(sender As Object, e As EventArgs) Handles btn_Export.MouseLeave
        btn_Export.BackColor = colorLeave
        lbl_Msg_Top.Text = ""
    End Sub
    Private Sub btn_WindowsUpdate_MouseEnter(sender As Object, e As EventArgs) Handles btn_WindowsUpdate.MouseEnter
        btn_WindowsUpdate.BackColor = colorEnter
        lbl_Msg_Top.Text = ToolTip1.GetToolTip(btn_WindowsUpdate)
    End Sub
    Private Sub btn_WindowsUpdate_MouseLeave(sender As Object, e As EventArgs) Handles btn_WindowsUpdate.MouseLeave
        btn_WindowsUpdate.BackColor = colorLeave
        lbl_Msg_Top.Text = ""
    End Sub
    Private Sub btn_CoffeeWare_MouseEnter(sender As Object, e As EventArgs) Handles btn_CoffeeWare.MouseEnter
        btn_CoffeeWare.BackColor = colorEnter
        lbl_Msg_Top.Text = ToolTip1.GetToolTip(btn_CoffeeWare)
    End Sub
    Private Sub btn_CoffeeWare_MouseLeave(sender As Object, e As EventArgs) Handles btn_CoffeeWare.MouseLeave
        ' The resting colours of CoffeeWare and Bravelor differ from colorLeave.
        btn_CoffeeWare.BackColor = Color.SaddleBrown
        lbl_Msg_Top.Text = ""
    End Sub
    Private Sub btn_Bravelor_MouseEnter(sender As Object, e As EventArgs) Handles btn_Bravelor.MouseEnter
        btn_Bravelor.BackColor = colorEnter
        lbl_Msg_Top.Text = ToolTip1.GetToolTip(btn_Bravelor)
    End Sub
    Private Sub btn_Bravelor_MouseLeave(sender As Object, e As EventArgs) Handles btn_Bravelor.MouseLeave
        btn_Bravelor.BackColor = Color.Transparent
        lbl_Msg_Top.Text = ""
    End Sub
    Private Sub btn_OS_Info_MouseEnter(sender As Object, e As EventArgs) Handles btn_OS_Info.MouseEnter
        btn_OS_Info.BackColor = colorEnter
        ' These lower buttons show their tooltip on lbl_Msg_Bottom with a yellow background
        ' instead of on the top label.
        lbl_Msg_Bottom.Text = ToolTip1.GetToolTip(btn_OS_Info)
        lbl_Msg_Bottom.BackColor = Color.Yellow
    End Sub
    Private Sub btn_OS_Info_MouseLeave(sender As Object, e As EventArgs) Handles btn_OS_Info.MouseLeave
        btn_OS_Info.BackColor = Color.White
        lbl_Msg_Bottom.BackColor = Nothing
        ' On leave, the bottom label is rebuilt from the grid rather than restored from savedMsg.
        prc_Display_Msg_Bottom()
    End Sub
    Private Sub btn_Settings_MouseEnter(sender As Object, e As EventArgs) Handles btn_Settings.MouseEnter
        btn_Settings.BackColor = colorEnter
        lbl_Msg_Bottom.Text = ToolTip1.GetToolTip(btn_Settings)
        lbl_Msg_Bottom.BackColor = Color.Yellow
    End Sub
    Private Sub btn_Settings_MouseLeave(sender As Object, e As EventArgs) Handles btn_Settings.MouseLeave
        btn_Settings.BackColor = Color.White
        lbl_Msg_Bottom.BackColor = Nothing
        prc_Display_Msg_Bottom()
    End Sub

    Private Sub btn_Manual_MouseEnter(sender As Object, e As EventArgs) Handles btn_Manual.MouseEnter
        btn_Manual.BackColor = colorEnter
        lbl_Msg_Bottom.Text = ToolTip1.GetToolTip(btn_Manual)
        lbl_Msg_Bottom.BackColor = Color.Yellow
    End Sub
    Private Sub btn_Manual_MouseLeave(sender As Object, e As EventArgs) Handles btn_Manual.MouseLeave
        btn_Manual.BackColor = Color.White
        lbl_Msg_Bottom.BackColor = Nothing
        prc_Display_Msg_Bottom()
    End Sub

    Private Sub btn_SendMail_MouseEnter(sender As Object, e As EventArgs) Handles btn_SendMail.MouseEnter
        btn_SendMail.BackColor = colorEnter
        lbl_Msg_Bottom.Text = ToolTip1.GetToolTip(btn_SendMail)
        lbl_Msg_Bottom.BackColor = Color.Yellow
    End Sub
    Private Sub btn_SendMail_MouseLeave(sender As Object, e As EventArgs) Handles btn_SendMail.MouseLeave
        btn_SendMail.BackColor = Color.White
        lbl_Msg_Bottom.BackColor = Nothing
        prc_Display_Msg_Bottom()
    End Sub
    ''' <summary>
    ''' Shows the row count together with text formatted from DateTime.Now, that is, the date when
    ''' the message is built and not the date the history was fetched. An empty grid shows a fixed
    ''' no-history message.
    ''' </summary>
    Private Sub prc_Display_Msg_Bottom()
        If dgv_WSH.RowCount > 0 Then
            lbl_Msg_Bottom.Text = dgv_WSH.RowCount & " 件の履歴を表示しています。" & vbCrLf & "（取得日：" & Format(DateTime.Now, "yyyy年MM月dd日　　前回所要時間： " & ElapseTime & "）")
        Else
            lbl_Msg_Bottom.Text = "取得された履歴はありません。"
        End If
    End Sub

End Class
