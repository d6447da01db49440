' Filters a copy of the main window's grid so the user can find rows by KB ID, SB ID, keyword,
' installed-on month range or severity. On load the form restores the overwrite/append choice and
' its window bounds from the current user's registry, fills the month and severity lists, then
' copies every row of frm_Main.dgv_WSH into dgv_Search with each row hidden, so every search only
' toggles row visibility. The ID and keyword boxes filter at once on each text change, while month
' and severity choices only set Search_Col and wait for btn_Search_Click, which validates through
' prc_Input_Check and then filters, keeping earlier visible rows in append mode. Input handlers
' clear the text boxes (and, in overwrite mode, the other combo) under the shared is_Ignore_Event
' guard, and closing the form writes bounds and mode back to the registry. Option Compare Text
' makes the = and relational string operators here case-insensitive, but String.Contains in the
' incremental searches stays case-sensitive.
Option Compare Text
Public Class frm_Search
    ''' <summary>
    ''' The guard is shared by every handler that edits other controls, so the change events those
    ''' edits raise return at once; the Ctrl+V KeyDown handler also sets it so that the next
    ''' KeyPress lets a paste through and then resets it.
    ''' </summary>
    Dim is_Ignore_Event As Boolean = False    'イベントを無視するか否か（作業中に自動的に発生するイベントは無視する）、を表すフラグ
    ''' <summary>
    ''' 0 is KB ID, 1 the installed-on month range, 2 SB ID and 3 severity; btn_Search_Click acts
    ''' only on 1 and 3, because the other inputs are filtered while typing.
    ''' </summary>
    Dim Search_Col As Integer                 '検索条件である列（のIndex）
    ''' <summary>
    ''' Rows shown by the last search; btn_Search_MouseLeave reads it later to restore the count
    ''' message in the bottom label.
    ''' </summary>
    Dim hitCnt As Integer = 0                 '何件 hit したか
    ''' <summary>
    ''' Loaded by Read_Registry; only the exact text "OverWrite" selects overwrite, and any other
    ''' value, including a missing entry, selects append.
    ''' </summary>
    Dim dgv_Search_Mode As String            '上書き／追記［上書き］か［追記］
    ''' <summary>
    ''' Direction of the next left-click sort on column 7; it flips between "Asc" and "Des" after
    ''' each sort, starting ascending.
    ''' </summary>
    Dim sortOrder As String = "Asc"           '昇順／降順ソート
    ''' <summary>
    ''' Added as the last severity item; choosing it matches rows whose column 3 is DBNull or empty.
    ''' </summary>
    Dim cons_Severity_None As String = "(none)"                   '(none)
    Dim str_yyyyMM_WSH As String               '特定したい年月
    ''' <summary>
    ''' Holds "yyyy/MM" derived from the From combo text, or frm_Main.cons_Uninstalled, or an empty
    ''' string after an overwrite-mode severity choice; it is compared as text against the first
    ''' seven characters of column 1.
    ''' </summary>
    Dim str_yyyyMM_From As String              '期間開始年月
    ''' <summary>
    ''' Same form as the start month; because year and month are zero-padded with the year first,
    ''' text order equals month order.
    ''' </summary>
    Dim str_yyyyMM_To As String                '期間終了年月
    ''' <summary>
    ''' Reset to False by btn_Search_Click, set by prc_Input_Check on any rejected input, and read
    ''' right after that call.
    ''' </summary>
    Dim is_Error_Exist As Boolean             'エラーがあるか否かを表すフラグ
    ''' <summary>
    ''' Controls are cleared while the guard is raised so that emptying boxes and combos starts no
    ''' search, and the data copy runs only after the guard is lowered again.
    ''' </summary>
    Private Sub frm_Search_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Read_Registry()                                                '上書き／追記を調べる
        If dgv_Search_Mode = "OverWrite" Then '上書きが記録されていた場合、上書きにチェックを入れる
            rbt_OverWrite.Checked = True
        Else                                       '上書きでなければ、追記にチェックを入れる
            rbt_AppendWrite.Checked = True
        End If
        is_Ignore_Event = True                     'ラジオ・ボタンを切り替えている間は、CheckChangedイベントを無視する
        txt_KB_ID.Text = ""
        txt_KB_ID.BackColor = Color.White
        txt_SB_ID.Text = ""
        txt_SB_ID.BackColor = Color.White
        txt_Keyword.Text = ""
        txt_Keyword.BackColor = Color.White
        cmb_Severity.SelectedIndex = -1
        btn_Search.Enabled = True
        Call prc_Prepare_ComboBox()
        Call prc_Prepare_dgv_Search()
        ' Opened read-only; the subkey must already exist, since GetValue is called on the result
        ' with no Nothing check.
        frm_Main.regkey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(frm_Main.regSubKeyValue, False)         'レジストリを開く
        ' Only the X entry is tested; the other three are read assuming FormClosed wrote all four
        ' together.
        If Not frm_Main.regkey.GetValue("Location_Search_X") Is Nothing Then  'レジストリが存在したなら
            Me.Left = CInt(frm_Main.regkey.GetValue("Location_Search_X"))       'X座標の記録があったなら、復元する
            Me.Top = CInt(frm_Main.regkey.GetValue("Location_Search_Y"))        'Y座標の記録があったなら、復元する
            Me.Width = CInt(frm_Main.regkey.GetValue("Size_Search_W"))          '画面幅の記録があったなら、復元する
            Me.Height = CInt(frm_Main.regkey.GetValue("Size_Search_H"))         '画面高さの記録があったなら、復元する
        End If
        frm_Main.regkey.Close()                                                 'レジストリを閉じる
        is_Ignore_Event = False
        Call prc_Store_dgv_Search()
    End Sub
    Private Sub Read_Registry()
        frm_Main.regkey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(frm_Main.regSubKeyValue, False)
        ' GetValue returns Nothing when the value was never written, which leaves dgv_Search_Mode
        ' Nothing and so selects append in Load.
        dgv_Search_Mode = frm_Main.regkey.GetValue("dgv_Search_Mode")
        frm_Main.regkey.Close()
    End Sub
    ''' <summary>
    ''' Rebuilds both month lists and the severity list with the guard raised, so resetting
    ''' SelectedIndex to -1 does not reach the selection handlers.
    ''' </summary>
    Private Sub prc_Prepare_ComboBox()
        Dim tgtDate As Date
        Dim yyyyMM As String
        Dim i As Integer

        is_Ignore_Event = True

        With cmb_YYYYMM_From
            ' Count is evaluated once when the loop starts, so removing index 0 that many times
            ' empties the list; with 25 items the loop runs 0 to 24 and removes item 0 each time.
            For i = 0 To .Items.Count - 1
                .Items.RemoveAt(0)                            '全項目削除
            Next
        End With

        With cmb_YYYYMM_To
            For i = 0 To .Items.Count - 1
                .Items.RemoveAt(0)                            '全項目削除
            Next
        End With

        ' cons_Uninstalled is item 0 in both lists, ahead of all months.
        cmb_YYYYMM_From.Items.Add(frm_Main.cons_Uninstalled)
        cmb_YYYYMM_To.Items.Add(frm_Main.cons_Uninstalled)

        tgtDate = Date.Now

        ' Adds the 24 months ending with the current one, oldest first: i = 23 gives the month 23
        ' months back and i = 0 the current month, which becomes the last item.
        For i = 23 To 0 Step -1
            ' The selection handlers later cut this text at fixed positions: characters 0 to 3 are
            ' the year and 5 to 6 the month, skipping 年 at position 4.
            yyyyMM = Format(tgtDate.AddMonths(i * -1), "yyyy年MM月")
            cmb_YYYYMM_From.Items.Add(yyyyMM)
            cmb_YYYYMM_To.Items.Add(yyyyMM)
        Next

        cmb_YYYYMM_From.SelectedIndex = -1
        cmb_YYYYMM_To.SelectedIndex = -1

        With cmb_Severity
            For i = 0 To .Items.Count - 1
                .Items.RemoveAt(0)                            '全項目を削除
            Next i

            ' The items are fixed, with cons_Severity_None last at index 6; the selection is
            ' cleared so no criterion is active after a rebuild.
            With cmb_Severity
                .Items.Add("Critical")
                .Items.Add("Important")
                .Items.Add("Moderate")
                .Items.Add("Low")
                .Items.Add("Security Update")
                .Items.Add("Update")
                .Items.Add(cons_Severity_None)          '(none)
                .SelectedIndex = -1                           '未選択
            End With
        End With

        is_Ignore_Event = False
    End Sub
    ''' <summary>
    ''' Sets appearance plus fixed widths and alignments for columns 0 to 17 by index, so the grid
    ''' must already hold at least 18 columns; columns 8 to 17 are hidden but still carry data, such
    ''' as column 16, which is the sort key for column 7.
    ''' </summary>
    Private Sub prc_Prepare_dgv_Search()
        With dgv_Search
            .Visible = True
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
            .ColumnHeadersHeight = 30
            .RowHeadersVisible = False
            .MultiSelect = False
            .AllowUserToAddRows = False            '追加不可
            .AllowUserToResizeColumns = True       '列幅の変更 OK
            .BackgroundColor = Color.Gainsboro
            .AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .EnableHeadersVisualStyles = False

            .ColumnHeadersDefaultCellStyle.BackColor = Color.PaleTurquoise
            .RowHeadersDefaultCellStyle.BackColor = Color.PaleTurquoise

            .Columns(0).Width = 100
            .Columns(1).Width = 100
            .Columns(2).Width = 90
            .Columns(3).Width = 90
            .Columns(4).Width = 500
            .Columns(5).Width = 400
            .Columns(6).Width = 300
            .Columns(7).Width = 100
            .Columns(8).Width = 100
            .Columns(9).Width = 60
            .Columns(10).Width = 60
            .Columns(11).Width = 60
            .Columns(12).Width = 200
            .Columns(13).Width = 100
            .Columns(14).Width = 60
            .Columns(15).Width = 60
            .Columns(16).Width = 60
            .Columns(17).Width = 150

            For i = 0 To .Columns.Count - 1
                .Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Next

            .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft
            .Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns(8).Visible = False
            .Columns(9).Visible = False
            .Columns(10).Visible = False
            .Columns(11).Visible = False
            .Columns(12).Visible = False
            .Columns(13).Visible = False
            .Columns(14).Visible = False
            .Columns(15).Visible = False
            .Columns(16).Visible = False
            .Columns(17).Visible = False

            ' Freezing column 0 keeps the KB ID in view while the wide text columns scroll
            ' sideways.
            .Columns(0).Frozen = True
        End With
    End Sub
    ''' <summary>
    ''' Rebuilds dgv_Search as a cell-by-cell copy of frm_Main.dgv_WSH, so row i here holds the
    ''' values of row i there until the grid is sorted.
    ''' </summary>
    Private Sub prc_Store_dgv_Search()
        Dim i As Integer
        Dim j As Integer
        ' Same single-evaluation pattern as the combo clears: RowCount is read once and row 0 is
        ' removed that many times.
        For i = 0 To dgv_Search.RowCount - 1
            dgv_Search.Rows.RemoveAt(0)             '全行を削除する
        Next

        For i = 0 To frm_Main.dgv_WSH.RowCount - 1
            dgv_Search.Rows.Add()                  '行を増やす
            ' New rows start hidden, so the grid looks empty until a search makes matching rows
            ' visible.
            dgv_Search.Rows(dgv_Search.RowCount - 1).Visible = False  '新しい行を非表示にする
            ' The loop runs over the source grid's column count, so dgv_Search needs at least that
            ' many columns.
            For j = 0 To frm_Main.dgv_WSH.ColumnCount - 1               '列数 分、繰り返す
                dgv_Search(j, i).Value = frm_Main.dgv_WSH(j, i).Value      'dgv_WSHの内容をdgv_Searchに格納する
            Next
        Next
    End Sub
    ''' <summary>
    ''' Writes bounds and mode with the key opened writable, unlike the read-only opens elsewhere;
    ''' Load and Read_Registry read these entries when the form is next opened.
    ''' </summary>
    Private Sub frm_Search_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dim i As Integer

        frm_Main.btn_Search.Enabled = True
        For i = 0 To dgv_Search.RowCount - 1
            dgv_Search.Rows.RemoveAt(0)
        Next

        frm_Main.regkey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(frm_Main.regSubKeyValue, True)    'レジストリを開く
        frm_Main.regkey.SetValue("Location_Search_X", Me.Location.X)             '終了時のX座標をレジストリに記録しておく
        frm_Main.regkey.SetValue("Location_Search_Y", Me.Location.Y)             '終了時のY座標をレジストリに記録しておく
        frm_Main.regkey.SetValue("Size_Search_W", Me.Size.Width)                 '横幅をレジストリに記録しておく
        frm_Main.regkey.SetValue("Size_Search_H", Me.Size.Height)                '縦幅をレジストリに記録しておく
        ' Stored as "OverWrite" or "AppendWrite"; only the first is tested on load.
        If rbt_OverWrite.Checked Then                                         '上書き／追記を記録しておく
            frm_Main.regkey.SetValue("dgv_Search_Mode", "OverWrite")
        Else
            frm_Main.regkey.SetValue("dgv_Search_Mode", "AppendWrite")
        End If
        frm_Main.regkey.Close()                                             'レジストリ（HKEY_CURRENT_USER）を閉じる
    End Sub
    ''' <summary>
    ''' A non-empty text makes column 0 the criterion, clears every other input and filters at once;
    ''' emptying the box does nothing, so the rows from the last filter stay shown.
    ''' </summary>
    Private Sub txt_KB_ID_TextChanged(sender As Object, e As EventArgs) Handles txt_KB_ID.TextChanged
        If is_Ignore_Event Then Exit Sub                             '[その他]での作業中は、発生したイベントをすべて無視する
        If Len(txt_KB_ID.Text) > 0 Then                              '0 でなく文字数が入っていたなら、string.empty でないのであれば
            Search_Col = 0                                           '検索する列は 0（KB ID）
            btn_Search.Enabled = True
            txt_KB_ID.BackColor = Color.Yellow                       '指定された項目を立てる
            ' Without the guard, clearing the other boxes and combos would run their own change
            ' handlers, which would switch Search_Col and start their own searches.
            is_Ignore_Event = True
            txt_SB_ID.Text = ""                                      '他の検索項目を無効にする
            txt_SB_ID.BackColor = Color.White
            txt_Keyword.Text = ""
            txt_Keyword.BackColor = Color.White
            cmb_Severity.SelectedIndex = -1
            cmb_Severity.BackColor = Color.White
            cmb_YYYYMM_From.SelectedIndex = -1
            cmb_YYYYMM_To.SelectedIndex = -1
            is_Ignore_Event = False
            prc_Incremental_KB_ID()                                   '検索処理を行う
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the KB ID box, but the criterion is column 2 and the filter is
    ''' prc_Incremental_SB_ID.
    ''' </summary>
    Private Sub txt_SB_ID_TextChanged(sender As Object, e As EventArgs) Handles txt_SB_ID.TextChanged
        If is_Ignore_Event Then Exit Sub                             '[その他]での作業中は、発生したイベントをすべて無視する
        If Len(txt_SB_ID.Text) > 0 Then
            Search_Col = 2
            btn_Search.Enabled = True
            txt_SB_ID.BackColor = Color.Yellow
            is_Ignore_Event = True
            txt_KB_ID.Text = ""
            txt_KB_ID.BackColor = Color.White
            txt_Keyword.Text = ""
            txt_Keyword.BackColor = Color.White
            cmb_Severity.SelectedIndex = -1
            cmb_Severity.BackColor = Color.White
            cmb_YYYYMM_From.SelectedIndex = -1
            cmb_YYYYMM_To.SelectedIndex = -1
            is_Ignore_Event = False
            prc_Incremental_SB_ID()                                   '検索処理を行う
        End If
    End Sub
    ''' <summary>
    ''' Same flow for the keyword box, except that Search_Col and btn_Search are left as they were.
    ''' </summary>
    Private Sub txt_Keyword_TextChanged(sender As Object, e As EventArgs) Handles txt_Keyword.TextChanged
        If is_Ignore_Event Then Exit Sub                             '[その他]での作業中は、発生したイベントをすべて無視する
        If Len(txt_Keyword.Text) > 0 Then
            txt_Keyword.BackColor = Color.Yellow
            is_Ignore_Event = True
            txt_KB_ID.Text = ""
            txt_KB_ID.BackColor = Color.White
            txt_SB_ID.Text = ""
            txt_SB_ID.BackColor = Color.White
            cmb_Severity.SelectedIndex = -1
            cmb_Severity.BackColor = Color.White
            cmb_YYYYMM_From.SelectedIndex = -1
            cmb_YYYYMM_To.SelectedIndex = -1
            is_Ignore_Event = False
            prc_Incremental_Keyword()                                   '検索処理を行う
        End If
    End Sub
    ''' <summary>
    ''' Shows each row whose column 0 text contains the box text and hides the rest, always ignoring
    ''' the overwrite/append choice; typing "50" shows rows with "50" anywhere in the ID, not only
    ''' at its start.
    ''' </summary>
    Private Sub prc_Incremental_KB_ID()                        'インクリメンタル・サーチ（KB IDを探す）
        hitCnt = 0                                             '見つかった件数（hit 数）をゼロにする
        dgv_Search.SuspendLayout()
        For i = 0 To dgv_Search.RowCount - 1                 '行数だけ繰り返す（一行ずつチェックする）
            ' Value.ToString is called directly here, so every column 0 cell must hold a value.
            If dgv_Search(0, i).Value.ToString.Contains(txt_KB_ID.Text) Then
                dgv_Search.Rows(i).Visible = True
                hitCnt += 1            '[txt_KB_ID]で検索した文字列と合致したなら hit カウントを１つ増やす
            Else
                dgv_Search.Rows(i).Visible = False
            End If
        Next

        dgv_Search.ResumeLayout()
        lbl_Msg_Bottom.Text = hitCnt.ToString + " 件、" + "見つかりました。　行番号はメイン画面と同じ番号です。"
    End Sub
    ''' <summary>
    ''' Convert.ToString turns Nothing and DBNull into an empty string, so an empty SB cell never
    ''' contains the non-empty search text and its row is hidden.
    ''' </summary>
    Private Sub prc_Incremental_SB_ID()                        'インクリメンタル・サーチ（SB IDを探す）
        Try
            hitCnt = 0                                             '見つかった件数（hit 数）をゼロにする
            dgv_Search.SuspendLayout()
            For i = 0 To dgv_Search.RowCount - 1                 '行数だけ繰り返す（一行ずつチェックする）
                If Convert.ToString(dgv_Search(2, i).Value).Contains(txt_SB_ID.Text) Then
                    dgv_Search.Rows(i).Visible = True
                    hitCnt += 1            '[txt_SB_ID]で検索した文字列と合致したなら hit カウントを１つ増やす
                Else
                    dgv_Search.Rows(i).Visible = False
                End If
            Next
            dgv_Search.ResumeLayout()
            lbl_Msg_Bottom.Text = hitCnt.ToString + " 件、" + "見つかりました。　行番号はメイン画面と同じ番号です。"
        Catch ex As Exception
            MessageBox.Show("【例外発生】 開発元にメールにてエラー情報をご連絡ください。" + vbCr +
                            "エラー：" + ex.Message + vbCr &
                            "frm_Search：prc_Incremental_SB_ID" +
                            "メールアドレス：support@vendor.example")
        End Try
    End Sub
    ''' <summary>
    ''' A row matches when either column 4 or column 5 contains the text; each cell of both columns
    ''' must hold a value for ToString.
    ''' </summary>
    Private Sub prc_Incremental_Keyword()                     'インクリメンタル・サーチ（Title, Description に含まれるキーワードを探す）
        hitCnt = 0                                             '見つかった件数（hit 数）をゼロにする
        dgv_Search.SuspendLayout()
        For i = 0 To dgv_Search.RowCount - 1                 '行数だけ繰り返す（一行ずつチェックする）
            If dgv_Search(4, i).Value.ToString.Contains(txt_Keyword.Text) OrElse
               dgv_Search(5, i).Value.ToString.Contains(txt_Keyword.Text) Then
                dgv_Search.Rows(i).Visible = True
                hitCnt += 1            '[txt_Keyword]で検索した文字列と合致したなら hit カウントを１つ増やす
            Else
                dgv_Search.Rows(i).Visible = False
            End If
        Next

        dgv_Search.ResumeLayout()
        lbl_Msg_Bottom.Text = hitCnt.ToString + " 件、" + "見つかりました。　行番号はメイン画面と同じ番号です。"
    End Sub
    ''' <summary>
    ''' Runs the month-range or severity filter chosen through Search_Col, only after
    ''' prc_Input_Check has passed.
    ''' </summary>
    Private Sub btn_Search_Click(sender As Object, e As EventArgs) Handles btn_Search.Click
        is_Error_Exist = False

        Call prc_Input_Check()

        If is_Error_Exist Then Exit Sub

        dgv_Search.SuspendLayout()                                         '再描画を一時停止する

        hitCnt = 0                                                         '見つかった行数（検索条件に合致した行数）

        ' Only cases 1 and 3 exist; any other Search_Col leaves all rows untouched, so hitCnt
        ' stays 0 and the not-found message is shown.
        Select Case Search_Col
            Case 1 '期間指定の場合
                ' Each row is either a match, shown and counted, or a non-match, whose handling
                ' depends on the overwrite/append choice.
                For i = 0 To dgv_Search.RowCount - 1                     '行数分 繰り返す（一行ずつチェックする）
                    ' In Uninstalled mode a row matches only when column 1 equals
                    ' cons_Uninstalled; the late-bound = compares text case-insensitively under
                    ' Option Compare Text.
                    If str_yyyyMM_From = frm_Main.cons_Uninstalled Then
                        '開始年月がUninstalled である場合
                        If dgv_Search(1, i).Value = frm_Main.cons_Uninstalled Then
                            hitCnt += 1
                            dgv_Search.Rows(i).Visible = True
                        Else
                            '検索に合致しない時
                            '追記にチェックが入っていて、まだ非表示になっておらず、追記指定前から非表示になっていない行であれば
                            If rbt_AppendWrite.Checked AndAlso                          '[追記] であり
                                dgv_Search.Rows(i).Visible = True Then                  '見えているままであれば
                                ' In append mode a non-matching row that an earlier search left
                                ' visible stays visible and is counted, so hitCnt covers the
                                ' union; 5 rows left from a severity search plus 3 new month
                                ' matches give 8.
                                hitCnt += 1                                             '見えている行と見えない行を足し合わせた行数を加算する
                            Else
                                ' In overwrite mode every non-matching row is hidden; in append
                                ' mode this also re-hides rows that were already hidden.
                                dgv_Search.Rows(i).Visible = False                      '非表示にする
                            End If
                        End If
                    Else
                        'From 年月の当月分が合致してれば
                        If dgv_Search(1, i).Value.ToString.Substring(0, 7) >= str_yyyyMM_From AndAlso
                           dgv_Search(1, i).Value.ToString.Substring(0, 7) <= str_yyyyMM_To Then
                            ' Reached when the first seven characters of column 1 lie between the
                            ' two bounds inclusively, compared as text; a cell starting "yyyy/05"
                            ' matches From "yyyy/03" and To "yyyy/06" of the same year, and each
                            ' cell needs at least seven characters for Substring.
                            hitCnt += 1            '[From At]～[To AT]の期間に合致したなら hit カウントを１つ増やす
                            dgv_Search.Rows(i).Visible = True
                        Else
                            '検索に合致しない時
                            If rbt_AppendWrite.Checked AndAlso                          '[追記] であり
                                dgv_Search.Rows(i).Visible = True Then                  '見えているままであれば
                                hitCnt += 1                                             '見えている行と見えない行を足し合わせた行数を加算する
                            Else
                                dgv_Search.Rows(i).Visible = False                      '非表示にする
                            End If
                        End If
                    End If
                Next
            Case 3 'Severity 指定の場合
                For i = 0 To dgv_Search.RowCount - 1                     '行数分 繰り返す（一行ずつチェックする）
                    ' "(none)" matches rows whose Severity is DBNull or empty; with late-bound =,
                    ' a Nothing value also equals "". Rows that do have a severity follow the same
                    ' append rule as below.
                    If cmb_Severity.Text = cons_Severity_None Then
                        '"(none)" が選択された場合
                        If IsDBNull(dgv_Search(3, i).Value) OrElse
                           dgv_Search(3, i).Value = "" Then

                            hitCnt += 1
                            dgv_Search.Rows(i).Visible = True
                        ElseIf rbt_AppendWrite.Checked AndAlso dgv_Search.Rows(i).Visible = True Then
                            hitCnt += 1
                        Else
                            dgv_Search.Rows(i).Visible = False
                        End If
                    Else
                        '"(none)" 以外が選択された場合
                        '検索に合致するとき
                        If Not IsDBNull(dgv_Search(3, i).Value) AndAlso dgv_Search(3, i).Value = cmb_Severity.Text Then    '選択されたSeverityと一致するなら
                            ' A match needs a non-DBNull value equal to the combo text; the
                            ' comparison is late-bound, so under Option Compare Text "critical"
                            ' equals "Critical".
                            hitCnt += 1                                       'いくつヒットしたか、カウントする
                            dgv_Search.Rows(i).Visible = True          '表示する
                        Else
                            If rbt_AppendWrite.Checked AndAlso                    '[追記] であり
                                    dgv_Search.Rows(i).Visible = True Then            '見えているままであれば
                                hitCnt += 1                                       '見えている行と見えない行を足し合わせた行数を加算する
                            Else
                                dgv_Search.Rows(i).Visible = False          '非表示にする
                            End If
                        End If
                    End If
                Next
        End Select

        ' hitCnt here includes rows kept by append mode, so a zero means nothing is visible at
        ' all.
        If hitCnt = 0 Then           'hit する行数がゼロ件だったため、見つかりませんでした
            lbl_Msg_Bottom.Text = "該当する履歴は見つかりませんでした。"
            lbl_Msg_Bottom.BackColor = Color.Yellow
        Else
            lbl_Msg_Bottom.Text = CStr(hitCnt) & " 件、見つかりました。"
            lbl_Msg_Bottom.BackColor = Color.GreenYellow
            ' ClearSelection removes the highlighted row so that the shown results are not marked
            ' as selected.
            dgv_Search.ClearSelection()
        End If

        Call prc_End_of_Search()                     '入力枠の背景色を整える
        dgv_Search.ResumeLayout()                    '再描画を再開する
    End Sub
    ''' <summary>
    ''' A missing month passes as long as a severity is chosen, since the first test rejects only
    ''' input that lacks both; the later checks require Uninstalled on both sides or neither, and
    ''' From no later than To.
    ''' </summary>
    Private Sub prc_Input_Check()  '入力チェック
        '年月が指定されていないか、あるいはSeverityが指定されていない場合
        If (cmb_YYYYMM_From.Text = "" OrElse cmb_YYYYMM_To.Text = "") AndAlso
            cmb_Severity.SelectedIndex = -1 Then

            MessageBox.Show("検索条件を入力してください。", "WULF3")
            is_Error_Exist = True
        Else
            '開始と終了年月の少なくとも一方に Uninstalled が選択された場合
            If str_yyyyMM_From = frm_Main.cons_Uninstalled Then
                If str_yyyyMM_To <> frm_Main.cons_Uninstalled Then
                    MessageBox.Show("Uninstalled で検索する場合は、" + vbCr +
                                    "両方に Uninstalled を指定してください。", "WULF3")
                    is_Error_Exist = True
                    Exit Sub
                End If
            End If

            If str_yyyyMM_To = frm_Main.cons_Uninstalled Then
                If str_yyyyMM_From <> frm_Main.cons_Uninstalled Then
                    MessageBox.Show("Uninstalled で検索する場合は、" + vbCr +
                                    "両方に Uninstalled を指定してください。", "WULF3")
                    is_Error_Exist = True
                    Exit Sub
                End If
            End If

            ' The text comparison follows month order because the year comes first; a December
            ' start with a January end of the following year passes, and after an overwrite-mode
            ' severity choice both strings are empty and pass too.
            If str_yyyyMM_From > str_yyyyMM_To Then
                MessageBox.Show("年月の大小関係が間違っています。", "WULF3")
                is_Error_Exist = True
            Else

            End If
        End If

    End Sub
    ''' <summary>
    ''' The tests run in order, so a later non-empty input overrides the colours set by an earlier
    ''' one, and a chosen severity leaves every input white.
    ''' </summary>
    Private Sub prc_End_of_Search()
        If txt_KB_ID.Text <> "" Then
            txt_KB_ID.BackColor = Color.GreenYellow
            txt_SB_ID.BackColor = Color.White
            txt_Keyword.BackColor = Color.White
            cmb_Severity.BackColor = Color.White
        End If

        If txt_SB_ID.Text <> "" Then
            txt_KB_ID.BackColor = Color.White
            txt_SB_ID.BackColor = Color.GreenYellow
            txt_Keyword.BackColor = Color.White
            cmb_Severity.BackColor = Color.White
        End If

        If txt_Keyword.Text <> "" Then
            txt_KB_ID.BackColor = Color.White
            txt_SB_ID.BackColor = Color.White
            txt_Keyword.BackColor = Color.GreenYellow
            cmb_Severity.BackColor = Color.White
        End If

        If cmb_Severity.Text <> "" Then
            txt_KB_ID.BackColor = Color.White
            txt_SB_ID.BackColor = Color.White
            txt_Keyword.BackColor = Color.White
            cmb_Severity.BackColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' Any real month or Uninstalled choice makes the date range the criterion and clears the text
    ''' boxes; the search itself waits for btn_Search.
    ''' </summary>
    Private Sub cmb_YYYYMM_From_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_YYYYMM_From.SelectedIndexChanged
        If is_Ignore_Event Then Exit Sub                                            '[その他]での作業中は、発生したイベントをすべて無視する
        If cmb_YYYYMM_From.SelectedIndex > -1 Then                           '選択肢の項目であれば
            is_Ignore_Event = True
            Search_Col = 1                                                        '検索する列（項目）を列 1 （INSTALLED_ON）とする
            btn_Search.Enabled = True
            txt_KB_ID.Text = ""                                                  '可能な入力を、すべて空白もしくはゼロにする
            txt_KB_ID.BackColor = Color.White
            txt_SB_ID.Text = ""                                                  '可能な入力を、すべて空白もしくはゼロにする
            txt_SB_ID.BackColor = Color.White
            txt_Keyword.Text = ""                                                  '可能な入力を、すべて空白もしくはゼロにする
            txt_Keyword.BackColor = Color.White
            ' Append mode keeps a chosen severity so that the two searches can be combined;
            ' overwrite mode clears it.
            If rbt_OverWrite.Checked Then
                cmb_Severity.SelectedIndex = -1
                cmb_Severity.BackColor = Color.White
            End If
            ' Choosing Uninstalled copies it to the To box while the guard is raised, so the To
            ' handler does not run and both strings are set here.
            If cmb_YYYYMM_From.Text = frm_Main.cons_Uninstalled Then
                cmb_YYYYMM_To.Text = frm_Main.cons_Uninstalled
                str_yyyyMM_From = frm_Main.cons_Uninstalled
                str_yyyyMM_To = frm_Main.cons_Uninstalled
            Else
                ' Turns "yyyy年MM月" into "yyyy/MM" by taking characters 0 to 3 and 5 to 6.
                str_yyyyMM_From = cmb_YYYYMM_From.Text.Substring(0, 4) + "/" + cmb_YYYYMM_From.Text.Substring(5, 2)
            End If

            is_Ignore_Event = False

            ' This runs after the guard is lowered, so a selection change it causes in the To box
            ' reaches that box's handler, which derives str_yyyyMM_To.
            If cmb_YYYYMM_To.Text.Length = 0 Then
                cmb_YYYYMM_To.Text = cmb_YYYYMM_From.Text
            End If
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the From handler's clearing, derives str_yyyyMM_To from the chosen item, then puts
    ''' the mouse pointer on the centre of btn_Search.
    ''' </summary>
    Private Sub cmb_YYYYMM_To_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_YYYYMM_To.SelectedIndexChanged
        If is_Ignore_Event Then Exit Sub
        If cmb_YYYYMM_To.SelectedIndex > -1 Then
            is_Ignore_Event = True

            Search_Col = 1                                                        '検索する列（項目）を列 1 （INSTALLED_ON）とする
            btn_Search.Enabled = True
            txt_KB_ID.Text = ""                                               '可能な入力を、すべて空白もしくはゼロにする
            txt_KB_ID.BackColor = Color.White
            txt_SB_ID.Text = ""                                                  '可能な入力を、すべて空白もしくはゼロにする
            txt_SB_ID.BackColor = Color.White
            txt_Keyword.Text = ""                                                  '可能な入力を、すべて空白もしくはゼロにする
            txt_Keyword.BackColor = Color.White
            If rbt_OverWrite.Checked Then
                cmb_Severity.SelectedIndex = -1
                cmb_Severity.BackColor = Color.White
            End If
            If cmb_YYYYMM_To.Text = frm_Main.cons_Uninstalled Then
                str_yyyyMM_To = frm_Main.cons_Uninstalled
            Else
                str_yyyyMM_To = cmb_YYYYMM_To.Text.Substring(0, 4) + "/" + cmb_YYYYMM_To.Text.Substring(5, 2)
            End If
            Dim pos As Point
            ' Integer division; a 75-pixel-wide button gives 37.
            pos.X = btn_Search.Width \ 2
            pos.Y = btn_Search.Height \ 2
            Cursor.Position = btn_Search.PointToScreen(pos)

            is_Ignore_Event = False

        End If
    End Sub
    ''' <summary>
    ''' Copies both the text and the derived string while the guard is raised, so the To handler
    ''' does not run again and move the pointer a second time.
    ''' </summary>
    Private Sub btn_Same_as_yyyyMM_From_Click(sender As Object, e As EventArgs) Handles btn_Same_as_yyyyMM_From.Click
        is_Ignore_Event = True
        cmb_YYYYMM_To.Text = cmb_YYYYMM_From.Text
        str_yyyyMM_To = str_yyyyMM_From

        Dim pos As Point
        pos.X = btn_Search.Width \ 2
        pos.Y = btn_Search.Height \ 2
        Cursor.Position = btn_Search.PointToScreen(pos)

        is_Ignore_Event = False
    End Sub
    ''' <summary>
    ''' Makes column 3 the criterion; the search itself runs only when btn_Search is clicked.
    ''' </summary>
    Private Sub cmb_Severity_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Severity.SelectedIndexChanged
        If is_Ignore_Event Then Exit Sub                             '[その他]での作業中は、発生したイベントをすべて無視する
        If cmb_Severity.SelectedIndex > -1 Then                ' cmb_Severity が選択項目の範囲内にあれば
            is_Ignore_Event = True
            Search_Col = 3                                           '検索する列（項目）を列 3 （Severity）とする
            btn_Search.Enabled = True
            cmb_Severity.BackColor = Color.White
            txt_KB_ID.Text = ""                                      '可能な入力を、すべて空白もしくはゼロにする
            txt_KB_ID.BackColor = Color.White
            txt_SB_ID.Text = ""
            txt_SB_ID.BackColor = Color.White
            txt_Keyword.Text = ""
            txt_Keyword.BackColor = Color.White
            ' Overwrite mode clears the month range, including the derived strings; append mode
            ' keeps them, though btn_Search_Click then filters only by severity because Search_Col
            ' is 3.
            If rbt_OverWrite.Checked Then
                cmb_YYYYMM_From.SelectedIndex = -1
                cmb_YYYYMM_To.SelectedIndex = -1
                str_yyyyMM_From = ""
                str_yyyyMM_To = ""
            End If
            Dim pos As Point
            pos.X = btn_Search.Width \ 2
            pos.Y = btn_Search.Height \ 2
            Cursor.Position = btn_Search.PointToScreen(pos)

            is_Ignore_Event = False

        End If
    End Sub
    ''' <summary>
    ''' The row comes from CurrentCell rather than from the event arguments; the dialog shows
    ''' columns 0 to 4 and 6, and its title repeats column 0.
    ''' </summary>
    Private Sub dgv_Search_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv_Search.CellMouseDoubleClick
        With dgv_Search
            Dim r As Integer = .CurrentCell.RowIndex          '現在アクティブなセルの行番号
            Dim c As Integer = .CurrentCell.ColumnIndex       '現在アクティブなセルの列番号
            .Item(c, r).Selected = True                           'セルを選択状態とする
            MessageBox.Show(.Item(0, r).Value & "  " & .Item(1, r).Value & "  " & .Item(2, r).Value & vbCr & vbCr &
                            .Item(3, r).Value & vbCr & vbCr &
                            .Item(4, r).Value & vbCr & vbCr &
                            .Item(6, r).Value, "[WULF3]  " & dgv_Search(0, r).Value)
        End With
    End Sub

    ''' <summary>
    ''' A right-click on a cell treats column 6 as a URI and shows it modally in frm_WebBrowser; an
    ''' empty cell opens nothing.
    ''' </summary>
    Private Sub dgv_Search_MouseDown(sender As Object, e As MouseEventArgs) Handles dgv_Search.MouseDown
        If e.Button = MouseButtons.Right Then
            Dim ht As DataGridView.HitTestInfo = dgv_Search.HitTest(e.X, e.Y)
            If ht.Type = DataGridViewHitTestType.Cell Then
                Dim r As Integer = ht.RowIndex        '行番号（右クリックで指定された行番号）
                Dim c As Integer = ht.ColumnIndex     '列番号（右クリックで指定された列番号）
                dgv_Search(c, r).Selected = True
                frm_Main.myURI = dgv_Search(6, r).Value
                If frm_Main.myURI <> "" Then
                    frm_WebBrowser.WebBrowser1.Navigate(New Uri(frm_Main.myURI))
                    frm_WebBrowser.lbl_URI.Text = frm_Main.myURI
                    frm_WebBrowser.ShowDialog()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A right-click on any header opens the menu from cls_ContextMenu at the pointer; a left-click
    ''' on column 7 sorts by hidden column 16, alternating direction and starting ascending.
    ''' </summary>
    Private Sub dgv_Search_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv_Search.ColumnHeaderMouseClick
        Dim column As DataGridViewColumn = dgv_Search.Columns(e.ColumnIndex)
        If e.Button = MouseButtons.Right Then
            Dim pos As Point = Cursor.Position
            With pos
                Call cls_ContextMenu.prc_Display_ContextMenu_Search(.X, .Y)
            End With
        Else
            If column.Index = 7 Then
                If sortOrder = "Asc" Then
                    dgv_Search.Sort(dgv_Search.Columns(16), System.ComponentModel.ListSortDirection.Ascending)
                    sortOrder = "Des"
                Else
                    dgv_Search.Sort(dgv_Search.Columns(16), System.ComponentModel.ListSortDirection.Descending)
                    sortOrder = "Asc"
                End If

            End If
        End If
    End Sub

    Private Sub ContextMenuStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked
        ' Only the clicked item's Name is passed on; cls_ContextMenu decides what it does.
        Call cls_ContextMenu.prc_Clicked_ContextMenu_Search(e.ClickedItem.Name)
    End Sub

    ''' <summary>
    ''' Ctrl+V raises the shared guard; the KeyPress raised for that key sees it, clears it and
    ''' skips the character filter, so the paste is not cancelled and the pasted text reaches the
    ''' box as is.
    ''' </summary>
    Private Sub txt_ID_KeyDown(sender As Object, e As KeyEventArgs) Handles txt_SB_ID.KeyDown, txt_KB_ID.KeyDown
        If e.Control AndAlso e.KeyCode = Keys.V Then
            is_Ignore_Event = True
        End If
    End Sub
    ''' <summary>
    ''' Only digits and Backspace are accepted, unless the guard is up from a Ctrl+V KeyDown, in
    ''' which case this press is let through and the guard is cleared.
    ''' </summary>
    Private Sub txt_KB_ID_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_KB_ID.KeyPress
        If is_Ignore_Event Then
            is_Ignore_Event = False
        Else
            If ((e.KeyChar < "0"c OrElse e.KeyChar > "9"c) AndAlso e.KeyChar <> vbBack) Then '数字とバックスペース以外の時は、イベントをキャンセル
                e.Handled = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Same rule as the KB ID box, with the hyphen also accepted.
    ''' </summary>
    Private Sub txt_SB_ID_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_SB_ID.KeyPress
        If is_Ignore_Event Then
            is_Ignore_Event = False
        Else
            If ((e.KeyChar < "0"c OrElse e.KeyChar > "9"c) AndAlso
                (e.KeyChar <> vbBack) AndAlso
                (e.KeyChar <> "-")
            ) Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Emptying both ID boxes raises their TextChanged with empty text, which starts no search, and
    ''' the keyword itself is left for the button.
    ''' </summary>
    Private Sub txt_Keyword_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_Keyword.KeyPress '521 TextBox に入力し Enterキーを押したら、ボタンの位置にカーソルを動かす
        If e.KeyChar = vbCr Then
            txt_KB_ID.Text = ""
            txt_SB_ID.Text = ""
            Call prc_Move_Cursor_onto_Button()
        End If
    End Sub
    ''' <summary>
    ''' Enter only moves the pointer; all selections and criteria stay as they are.
    ''' </summary>
    Private Sub cmb_Severity_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmb_Severity.KeyPress
        If e.KeyChar = vbCr Then
            '521 cmb_severity に入力して Enterキーで上検索ボタンの位置にカーソルを動かす
            Call prc_Move_Cursor_onto_Button()
        End If
    End Sub
    ''' <summary>
    ''' The / division gives a Double that is rounded when stored in the Integer fields, with halves
    ''' rounded to even: a 75-pixel width gives 37.5 and so 38, where the \ used elsewhere gives 37.
    ''' </summary>
    Private Sub prc_Move_Cursor_onto_Button()

        Dim pos As Point

        pos.X = btn_Search.Width / 2
        pos.Y = btn_Search.Height / 2
        Cursor.Position = btn_Search.PointToScreen(pos)

    End Sub
    ''' <summary>
    ''' Mirrors the control's tooltip in the bottom label; leaving resets the box to white, which
    ''' also replaces any highlight set by a search or by prc_End_of_Search.
    ''' </summary>
    Private Sub txt_KB_ID_MouseEnter(sender As Object, e As EventArgs) Handles txt_KB_ID.MouseEnter
        lbl_Msg_Bottom.Text = ToolTip1.GetToolTip(txt_KB_ID)
        lbl_Msg_Bottom.BackColor = Color.Yellow
        txt_KB_ID.BackColor = Color.Yellow
    End Sub
    Private Sub txt_KB_ID_MouseLeave(sender As Object, e As EventArgs) Handles txt_KB_ID.MouseLeave
        txt_KB_ID.BackColor = Color.White
        lbl_Msg_Bottom.Text = ""
    End Sub
    Private Sub txt_SB_ID_MouseEnter(sender As Object, e As EventArgs) Handles txt_SB_ID.MouseEnter
        lbl_Msg_Bottom.Text = ToolTip1.GetToolTip(txt_SB_ID)
        lbl_Msg_Bottom.BackColor = Color.Yellow
        txt_SB_ID.BackColor = Color.Yellow
    End Sub
    Private Sub txt_SB_ID_MouseLeave(sender As Object, e As EventArgs) Handles txt_SB_ID.MouseLeave
        txt_SB_ID.BackColor = Color.White
        lbl_Msg_Bottom.Text = ""
    End Sub
    Private Sub txt_Keyword_MouseEnter(sender As Object, e As EventArgs) Handles txt_Keyword.MouseEnter
        lbl_Msg_Bottom.Text = ToolTip1.GetToolTip(txt_Keyword)
        lbl_Msg_Bottom.BackColor = Color.Yellow
        txt_Keyword.BackColor = Color.Yellow
    End Sub
    Private Sub txt_Keyword_MouseLeave(sender As Object, e As EventArgs) Handles txt_Keyword.MouseLeave
        txt_Keyword.BackColor = Color.White
        lbl_Msg_Bottom.Text = ""
    End Sub
    ''' <summary>
    ''' The radio buttons change only the bottom label, not their own colour.
    ''' </summary>
    Private Sub rbt_OverWrite_MouseEnter(sender As Object, e As EventArgs) Handles rbt_OverWrite.MouseEnter
        lbl_Msg_Bottom.Text = ToolTip1.GetToolTip(rbt_OverWrite)
    End Sub
    Private Sub rbt_OverWrite_MouseLeave(sender As Object, e As EventArgs) Handles rbt_OverWrite.MouseLeave
        lbl_Msg_Bottom.Text = ""
    End Sub
    Private Sub rbt_AppendWrite_MouseEnter(sender As Object, e As EventArgs) Handles rbt_AppendWrite.MouseEnter
        lbl_Msg_Bottom.Text = ToolTip1.GetToolTip(rbt_AppendWrite)
    End Sub
    Private Sub rbt_AppendWrite_MouseLeave(sender As Object, e As EventArgs) Handles rbt_AppendWrite.MouseLeave
        lbl_Msg_Bottom.Text = ""
    End Sub
    Private Sub cmb_YYYYMM_From_MouseEnter(sender As Object, e As EventArgs) Handles cmb_YYYYMM_From.MouseEnter
        lbl_Msg_Bottom.Text = ToolTip1.GetToolTip(cmb_YYYYMM_From)
        lbl_Msg_Bottom.BackColor = Color.Yellow
    End Sub
    Private Sub cmb_YYYYMM_From_MouseLeave(sender As Object, e As EventArgs) Handles cmb_YYYYMM_From.MouseLeave
        lbl_Msg_Bottom.Text = ""
    End Sub
    Private Sub cmb_YYYYMM_To_MouseEnter(sender As Object, e As EventArgs) Handles cmb_YYYYMM_To.MouseEnter
        lbl_Msg_Bottom.Text = ToolTip1.GetToolTip(cmb_YYYYMM_To)
        lbl_Msg_Bottom.BackColor = Color.Yellow
    End Sub
    Private Sub cmb_YYYYMM_To_MouseLeave(sender As Object, e As EventArgs) Handles cmb_YYYYMM_To.MouseLeave
        lbl_Msg_Bottom.Text = ""
    End Sub
    Private Sub btn_Same_as_yyyyMM_From_MouseEnter(sender As Object, e As EventArgs) Handles btn_Same_as_yyyyMM_From.MouseEnter
        ' Fixed text is used here instead of the tooltip.
        lbl_Msg_Bottom.Text = "「終了年月（まで）」を「開始年月（から）」と同じにします。"
        btn_Same_as_yyyyMM_From.BackColor = Color.Yellow
    End Sub
    Private Sub btn_Same_as_yyyyMM_From_MouseLeave(sender As Object, e As EventArgs) Handles btn_Same_as_yyyyMM_From.MouseLeave
        lbl_Msg_Bottom.Text = ""
        btn_Same_as_yyyyMM_From.BackColor = Color.WhiteSmoke
    End Sub
    Private Sub cmb_Severity_MouseEnter(sender As Object, e As EventArgs) Handles cmb_Severity.MouseEnter
        lbl_Msg_Bottom.Text = ToolTip1.GetToolTip(cmb_Severity)
        lbl_Msg_Bottom.BackColor = Color.Yellow
    End Sub
    Private Sub cmb_Severity_MouseLeave(sender As Object, e As EventArgs) Handles cmb_Severity.MouseLeave
        lbl_Msg_Bottom.Text = ""
    End Sub
    Private Sub btn_Search_MouseEnter(sender As Object, e As EventArgs) Handles btn_Search.MouseEnter
        lbl_Msg_Bottom.Text = ToolTip1.GetToolTip(btn_Search)
        lbl_Msg_Bottom.BackColor = Color.Yellow
        btn_Search.BackColor = Color.Yellow
    End Sub
    ''' <summary>
    ''' Puts back the count from hitCnt, which was replaced by the tooltip text on entering, and
    ''' keeps the label empty when the last search found nothing.
    ''' </summary>
    Private Sub btn_Search_MouseLeave(sender As Object, e As EventArgs) Handles btn_Search.MouseLeave
        btn_Search.BackColor = Color.PaleGreen
        If hitCnt = 0 Then
            lbl_Msg_Bottom.Text = ""
        Else
            lbl_Msg_Bottom.Text = hitCnt.ToString + " 件を表示しています。"
        End If
    End Sub
    Private Sub dgv_Search_MouseEnter(sender As Object, e As EventArgs) Handles dgv_Search.MouseEnter
        ' This hint refers to the context menu opened by the right-click header handler.
        lbl_Msg_Bottom.Text = "列見出しを［右］クリックすると、列の表示／非表示を設定することができます。"
    End Sub
    Private Sub dgv_Search_MouseLeave(sender As Object, e As EventArgs) Handles dgv_Search.MouseLeave
        lbl_Msg_Bottom.Text = ""
    End Sub
End Class
