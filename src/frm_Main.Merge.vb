' Builds the Windows Update history table dgv_WSH and fills it in from the dgv_WMI and dgv_WUA
' grids; a separate routine stores the run's elapsed time in the current user's registry.
' prc_Store_WSH clears dgv_WSH, adds one row per history entry whose title contains KB, and calls
' prc_WSH_Extract_KB_ID on each new row, which in turn calls prc_Get_KB_Numeric. These three pass
' myTitle, lastPos, startPos, kbNumeric, KB_ID and WSH_Row through shared form fields rather than
' parameters. The remaining routines match rows across grids by the KB ID in column 0:
' prc_Get_from_WMI and prc_Get_from_WUA copy data into existing dgv_WSH rows, and
' prc_Add_WSH_from_WMI appends rows for IDs that dgv_WMI has and dgv_WSH lacks. Option Compare
' Text makes the =, <, > and >= string comparisons here ignore case, while String.Contains and
' IndexOf stay case-sensitive.
Option Compare Text

Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form


    ' ============================================================================================================================
    Private Sub prc_Write_Registry_ElapseTime()
        ' CreateSubKey opens the key under HKEY_CURRENT_USER or creates it when absent, so the
        ' write below also works on a first run.
        regkey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(regSubKeyValue)

        ' StartTime and EndTime must both be set before this is called; only the Hours, Minutes
        ' and Seconds components are used, so whole days in the span are not shown.
        myTimeSpan = EndTime.Subtract(StartTime)
        If myTimeSpan.Hours > 0 Then
            ' For example 1 h 5 min 7 s gives 1時間5分07秒: seconds are always two digits, minutes are
            ' not padded.
            ElapseTime = Format(myTimeSpan.Hours, "##0") + "時間" + Format(myTimeSpan.Minutes, "0") + "分" + Format(myTimeSpan.Seconds, "00") + "秒"
        Else
            ' Under an hour the hours part is left out, so 3 min 4 s gives 3分04秒.
            ElapseTime = Format(myTimeSpan.Minutes, "0") + "分" + Format(myTimeSpan.Seconds, "00") + "秒"
        End If

        regkey.SetValue("ElapseTime", ElapseTime)
        regkey.Close()
    End Sub



    ' ============================================================================================================================
    Private Sub prc_Store_WSH()
        ' Declared without a type, these are Object and every call on them is late bound.
        Dim TotalHist, UpdateHistory, wshOneUpdate

        Dim row_cnt As Integer

        '----------------------------------------------------------------------------------------------------------------------
        ' ＰＣのＷＳＨを調べ、dgv_WSH に保存
        If dgv_WSH.RowCount > 0 Then
            ' The count is fixed when the loop starts and row 0 is removed each time, so all
            ' existing rows go without shifting indices mattering.
            For row_cnt = 0 To dgv_WSH.RowCount - 1
                dgv_WSH.Rows.RemoveAt(0)
            Next row_cnt
        End If
        ' WSH_Row is the index of the next row to fill; it matches the row count because the grid
        ' is empty here and it rises by one per Rows.Add.
        WSH_Row = 0

        ' 更新履歴の数を調べる
        If UpdateSearcher.GetTotalHistoryCount = 0 Then Exit Sub
        ' With no history the grid stays empty and WSH_Count keeps its earlier value, since the
        ' exit comes before it is set.
        TotalHist = UpdateSearcher.GetTotalHistoryCount()

        ' Windows Update 履歴情報の取得
        UpdateHistory = UpdateSearcher.QueryHistory(0, TotalHist)

        Try
            ' Read update history
            For Each wshOneUpdate In UpdateHistory

                ' A Nothing entry lands in this empty branch and falls through to Next, so it is
                ' skipped like the cases below.
                If (wshOneUpdate Is Nothing) Then

                ElseIf wshOneUpdate.title Is Nothing Then
                    Continue For
                Else

                    ' KB番号が含まれない更新は実装せず
                    myTitle = wshOneUpdate.Title.ToString
                    ' String.Contains ignores Option Compare Text, so only an upper-case KB keeps
                    ' the entry.
                    If myTitle.Contains("KB") = True Then
                    Else
                        Continue For
                    End If
                    If myTitle = "" Then Continue For

                    ' タイトルの後ろよりスペースを除く
                    For row_cnt = Len(myTitle) - 1 To 0 Step -1
                        ' Trailing spaces are cut one at a time from the end until a non-space is
                        ' met; the title holds KB, so it never shrinks to empty.
                        If myTitle.Substring(row_cnt, 1) = " " Then
                            myTitle = myTitle.Substring(0, row_cnt)
                        Else
                            Exit For
                        End If
                    Next row_cnt

                    ' -------------------------------------------------------------------------------------------------------------
                    ' WSH 履歴情報を dgv_WSH に保存する
                    dgv_WSH.Rows.Add()

                    ' Column 0 receives the KB ID from prc_WSH_Extract_KB_ID; columns 1 to 3 stay
                    ' blank unless a later merge finds a matching row.
                    dgv_WSH(0, WSH_Row).Value = ""
                    dgv_WSH(1, WSH_Row).Value = ""
                    dgv_WSH(2, WSH_Row).Value = ""
                    dgv_WSH(3, WSH_Row).Value = ""
                    ' prc_WSH_Extract_KB_ID reads the title back from column 4, so it must be
                    ' written before that call.
                    dgv_WSH(4, WSH_Row).Value = myTitle

                    If wshOneUpdate.Description Is Nothing Then
                        dgv_WSH(5, WSH_Row).Value = ""
                    Else
                        dgv_WSH(5, WSH_Row).Value = wshOneUpdate.Description
                    End If

                    dgv_WSH(7, WSH_Row).Value = ""

                    If wshOneUpdate.Date Is Nothing Then
                        dgv_WSH(8, WSH_Row).Value = ""
                    Else
                        dgv_WSH(8, WSH_Row).Value = wshOneUpdate.Date
                    End If

                    If wshOneUpdate.Operation Is Nothing Then
                        dgv_WSH(9, WSH_Row).Value = ""
                    Else
                        dgv_WSH(9, WSH_Row).Value = wshOneUpdate.Operation
                    End If

                    If wshOneUpdate.ResultCode Is Nothing Then
                        dgv_WSH(10, WSH_Row).Value = ""
                    Else
                        dgv_WSH(10, WSH_Row).Value = wshOneUpdate.ResultCode
                    End If

                    If wshOneUpdate.ServerSelection Is Nothing Then
                        dgv_WSH(11, WSH_Row).Value = ""
                    Else
                        dgv_WSH(11, WSH_Row).Value = wshOneUpdate.ServerSelection
                    End If

                    If wshOneUpdate.UninstallationNotes Is Nothing Then
                        dgv_WSH(12, WSH_Row).Value = ""
                    Else
                        dgv_WSH(12, WSH_Row).Value = wshOneUpdate.UninstallationNotes
                    End If

                    If wshOneUpdate.ClientApplicationID Is Nothing Then
                        dgv_WSH(13, WSH_Row).Value = ""
                    Else
                        dgv_WSH(13, WSH_Row).Value = wshOneUpdate.ClientApplicationID
                    End If

                    If wshOneUpdate.ServiceID Is Nothing Then
                        dgv_WSH(14, WSH_Row).Value = ""
                    Else
                        dgv_WSH(14, WSH_Row).Value = wshOneUpdate.ServiceID
                    End If

                    ' Cell 15 starts as Nothing and each non-null step is appended to it with no
                    ' separator.
                    For Each UninstallSteps In wshOneUpdate.UninstallationSteps
                        If Not UninstallSteps Is Nothing Then
                            dgv_WSH(15, WSH_Row).Value += UninstallSteps.ToString
                        End If
                    Next

                    ' Column 16 gets the zero-padded download size only when prc_Get_from_WUA
                    ' finds a matching row.
                    dgv_WSH(16, WSH_Row).Value = ""
                    dgv_WSH(17, WSH_Row).Value = ""

                    ' KB ID の抽出
                    Call prc_WSH_Extract_KB_ID()

                    ' 参考サイトのアドレス
                    dgv_WSH(6, WSH_Row).Value = "https://support.microsoft.com/kb/" + dgv_WSH(0, WSH_Row).Value.ToString.Replace("KB", "")


                    ' The default support address is built from column 0 with KB removed, so a row
                    ' whose ID could not be extracted gets the bare address; WSH_Row rises only
                    ' for rows actually added.
                    WSH_Row += 1

                End If

            Next

            WSH_Count = dgv_WSH.RowCount

            ' Column 0 is sorted as text, so KB999999 comes after KB5000000.
            dgv_WSH.Sort(dgv_WSH.Columns(0), System.ComponentModel.ListSortDirection.Ascending)


        Catch ex As Exception
            ' On failure the count is reset and the process ends, so no later step runs.
            WSH_Count = 0
            MessageBox.Show("エラーが発生しました。北窓舎にご連絡ください。" + vbCr + "WULF3 version=" + My.Forms.frm_LiveUpdate.AppVersionPC + vbCr + "［frm_Main］prc_Store_WSH  ③" + vbCr + "エラー：" + vbCr + vbCr + ex.Message + vbCr & ex.HResult, "WULF3")
            Environment.Exit(0)
        End Try
    End Sub


    ' ============================================================================================================================
    Private Sub prc_WSH_Extract_KB_ID()

        Try
            ' Works on the row at WSH_Row, which the caller has just added; an empty title leaves
            ' column 0 blank.
            If dgv_WSH(4, WSH_Row).Value.ToString.Length = 0 Then Exit Sub

            ' myTitle and lastPos are shared fields that prc_Get_KB_Numeric reads afterwards.
            myTitle = dgv_WSH(4, WSH_Row).Value

            ' 後ろに、更新用のKB番号 (KB4100000) がある場合
            lastPos = myTitle.Length - 1
            ' First rule: a title ending in ')' whose six characters before it are numeric, as in
            ' 'Update (KB5034441)', takes everything between the last '(' and the ')' as the ID,
            ' here KB5034441.
            If myTitle.Substring(lastPos, 1) = ")" Then
                If IsNumeric(myTitle.Substring(lastPos - 6, 6)) = True Then
                    ' IsNumeric also accepts text such as 1.2345, so this test keeps a bracketed
                    ' version number from passing as an ID.
                    If myTitle.Substring(lastPos - 6, 6).Contains(".") = False Then
                        For i = lastPos To 0 Step -1
                            If myTitle.Substring(i, 1) = "(" Then
                                KB_ID = myTitle.Substring(i + 1, lastPos - i - 1)
                                dgv_WSH(0, WSH_Row).Value = KB_ID
                                Exit For
                            End If
                        Next i
                        ' This rule ends the routine even when no '(' is found, and then column 0
                        ' stays blank.
                        Exit Sub
                    End If
                End If
            End If


            ' 特殊な更新 WSH ID [KB name] の抽出
            If myTitle.Contains(": KB") Then
                ' startPos points just past the first KB anywhere in the title, and
                ' prc_Get_KB_Numeric reads digits from there; 'Update: KB4023057' gives KB4023057.
                startPos = myTitle.IndexOf("KB") + 2
                Call prc_Get_KB_Numeric()
                ' If no digit follows the KB, the ID is just KB.
                KB_ID = "KB" + kbNumeric
                dgv_WSH(0, WSH_Row).Value = KB_ID
                Exit Sub
            End If

            ' These rules are tried in order and the first match wins; each takes its digits after
            ' the first KB in the title.
            If myTitle.Contains(" (KB") = True Then
                startPos = myTitle.IndexOf("KB") + 2
                Call prc_Get_KB_Numeric()
                KB_ID = "KB" + kbNumeric
                dgv_WSH(0, WSH_Row).Value = KB_ID
                Exit Sub

            ElseIf myTitle.Contains("- KB") = True Then
                startPos = myTitle.IndexOf("KB") + 2
                Call prc_Get_KB_Numeric()
                KB_ID = "KB" + kbNumeric
                dgv_WSH(0, WSH_Row).Value = KB_ID
                Exit Sub

            ElseIf myTitle.Contains(" KB") = True Then
                Dim kbPos As Integer
                kbPos = myTitle.IndexOf(" KB")
                ' A bare ' KB' counts only when the title is long enough to hold six characters
                ' after it and those are numeric, so 'Tool KB890830' gives KB890830; otherwise the
                ' 'KB ' rule below is still tried.
                If myTitle.Length >= kbPos + 9 AndAlso IsNumeric(myTitle.Substring(kbPos + 3, 6)) = True Then
                    startPos = myTitle.IndexOf(" KB") + 3
                    Call prc_Get_KB_Numeric()
                    KB_ID = "KB" + kbNumeric
                    dgv_WSH(0, WSH_Row).Value = KB_ID
                    Exit Sub
                End If
            End If

            If myTitle.Contains("KB ") = True Then
                Dim kbPos As Integer
                kbPos = myTitle.IndexOf("KB ")
                If myTitle.Length >= kbPos + 9 AndAlso IsNumeric(myTitle.Substring(kbPos + 3, 6)) = True Then
                    ' Skipping three characters drops the space, so 'KB 123456' becomes KB123456.
                    startPos = myTitle.IndexOf("KB ") + 3
                    Call prc_Get_KB_Numeric()
                    KB_ID = "KB" + kbNumeric
                    dgv_WSH(0, WSH_Row).Value = KB_ID
                    Exit Sub
                End If
            End If

            ' No rule matched, so column 0 stays blank and only a debug trace is written.
            Debug.WriteLine("［frm_Main］prc_WSH_Extract_KB_ID： ［KB_ID 抽出できず］Title = " + myTitle)

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。北窓舎にご連絡ください。" + vbCr + "WULF3 version=" + My.Forms.frm_LiveUpdate.AppVersionPC + vbCr + "［frm_Main］prc_WSH_Extract_KB_ID" + vbCr + ex.Message)
            Environment.Exit(0)
        End Try
    End Sub


    ' ============================================================================================================================
    Private Sub prc_Get_KB_Numeric()
        Try
            Dim digitCount As Integer
            digitCount = 0
            ' kbNumeric is rebuilt on each call from the digits of myTitle starting at startPos.
            kbNumeric = ""
            ' The range spans eight positions, but the count check stops after seven digits and
            ' the first non-digit stops it sooner, so '4023057)' yields 4023057.
            For i = startPos To startPos + 7
                If digitCount = 7 Then Exit Sub

                ' On the title's last character a digit is appended and reading stops; a non-digit
                ' there falls through and ends the loop below.
                If i = lastPos Then
                    If IsNumeric(myTitle.Substring(i, 1)) = True Then
                        kbNumeric += myTitle.Substring(i, 1)
                        Exit Sub
                    End If
                End If

                If myTitle.Substring(i, 1) >= "0" Then
                    If myTitle.Substring(i, 1) <= "9" Then
                        kbNumeric += myTitle.Substring(i, 1)
                        digitCount += 1
                    Else
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            Next i

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。北窓舎にご連絡ください。" + vbCr + "WULF3 version=" + My.Forms.frm_LiveUpdate.AppVersionPC + vbCr + "［frm_Main］prc_Get_KB_Numeric" + vbCr + ex.Message)
            Environment.Exit(0)
        End Try
    End Sub


    ' ============================================================================================================================
    Private Sub prc_Get_from_WMI()
        Try
            ' WSH_Row and WMI_Row are shared fields used as loop counters here, so their values
            ' change for any later reader.
            For WSH_Row = 0 To dgv_WSH.RowCount - 1

                For WMI_Row = 0 To dgv_WMI.RowCount - 1

                    ' Rows match on column 0 without regard to case, and only the first matching
                    ' WMI row is used.
                    If dgv_WSH(0, WSH_Row).Value = dgv_WMI(0, WMI_Row).Value Then

                        ' 更新日時を求める
                        Dim d As DateTime
                        ' When the history date in column 8 parses, column 1 shows it as
                        ' year/month/day followed by the short weekday name; otherwise the raw WMI
                        ' date is copied.
                        If DateTime.TryParse(dgv_WSH(8, WSH_Row).Value, d) = True Then
                            dgv_WSH(1, WSH_Row).Value = Format(dgv_WSH(8, WSH_Row).Value, "yyyy/MM/dd (ddd)")
                        Else
                            dgv_WSH(1, WSH_Row).Value = dgv_WMI(4, WMI_Row).Value    ' prc_Adjust_Fill_Date formats it
                        End If


                        ' 参考サイト
                        If dgv_WMI(1, WMI_Row).Value <> "" Then
                            ' A non-empty WMI address replaces the default support address set in
                            ' prc_Store_WSH.
                            dgv_WSH(6, WSH_Row).Value = dgv_WMI(1, WMI_Row).Value
                        End If

                        Exit For
                    End If
                Next
            Next

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。北窓舎にご連絡ください。" + vbCr + "WULF3 version=" + My.Forms.frm_LiveUpdate.AppVersionPC + vbCr + "［frm_Main］prc_Get_from_WMI" + vbCr + ex.Message)
            Environment.Exit(0)
        End Try
    End Sub


    ' ============================================================================================================================
    Private Sub prc_Add_WSH_from_WMI()
        Try
            ' Counts the rows this routine appends.
            int_WMI_Add_Cnt = 0

            For WMI_Row = 0 To dgv_WMI.RowCount - 1
                Dim l_Add_flg As Boolean = False
                ' RowCount is read each time this inner loop starts, so rows appended for earlier
                ' WMI rows are checked too and an ID repeated in dgv_WMI is appended once.
                For WSH_Row = 0 To dgv_WSH.RowCount - 1
                    If dgv_WMI(0, WMI_Row).Value = dgv_WSH(0, WSH_Row).Value Then
                        ' The flag is True when dgv_WSH already holds this KB ID, and then nothing
                        ' is added.
                        l_Add_flg = True
                        Exit For
                    End If
                Next
                If l_Add_flg = False Then
                    dgv_WSH.Rows.Add()
                    ' Rows are appended at the end without re-sorting the grid.
                    Dim next_row As Integer = dgv_WSH.Rows.Count - 1
                    dgv_WSH(0, next_row).Value = dgv_WMI(0, WMI_Row).Value
                    ' The raw WMI date is copied, as in prc_Get_from_WMI; prc_Adjust_Fill_Date
                    ' formats it.
                    dgv_WSH(1, next_row).Value = dgv_WMI(4, WMI_Row).Value
                    dgv_WSH(2, next_row).Value = ""
                    ' Column 3 takes WMI column 2 and column 6 takes WMI column 1; columns 9 to 17
                    ' are left unset on these rows.
                    dgv_WSH(3, next_row).Value = dgv_WMI(2, WMI_Row).Value
                    dgv_WSH(4, next_row).Value = ""
                    dgv_WSH(5, next_row).Value = ""
                    dgv_WSH(6, next_row).Value = dgv_WMI(1, WMI_Row).Value
                    dgv_WSH(7, next_row).Value = ""
                    dgv_WSH(8, next_row).Value = ""

                    ' タイトルを求める
                    For WUA_Row = 0 To dgv_WUA.RowCount - 1
                        ' There is no Exit For, so when several WUA rows share the ID the last one
                        ' supplies the title and description.
                        If dgv_WSH(0, next_row).Value = dgv_WUA(0, WUA_Row).Value Then
                            dgv_WSH(4, next_row).Value = dgv_WUA(3, WUA_Row).Value
                            dgv_WSH(5, next_row).Value = dgv_WUA(4, WUA_Row).Value
                        End If
                    Next
                    int_WMI_Add_Cnt += 1
                End If
            Next

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。北窓舎にご連絡ください。" + vbCr + "WULF3 version=" + My.Forms.frm_LiveUpdate.AppVersionPC + vbCr + "［frm_Main］prc_Add_WSH_from_WMI" + vbCr + ex.Message)
            Environment.Exit(0)
        End Try
    End Sub


    ' ============================================================================================================================
    Private Sub prc_Get_from_WUA()

        Try
            For WSH_Row = 0 To dgv_WSH.RowCount - 1

                For WUA_Row = 0 To dgv_WUA.RowCount - 1

                    ' Only the first WUA row with the same KB ID is used, matched without regard
                    ' to case.
                    If dgv_WSH(0, WSH_Row).Value = dgv_WUA(0, WUA_Row).Value Then

                        ' WUA にあれば書き込む
                        dgv_WSH(2, WSH_Row).Value = dgv_WUA(1, WUA_Row).Value    ' Actions_Req
                        dgv_WSH(3, WSH_Row).Value = dgv_WUA(2, WUA_Row).Value    ' Severity
                        ' A blank WUA address keeps whatever column 6 already holds.
                        If dgv_WUA(6, WUA_Row).Value <> "" Then
                            dgv_WSH(6, WSH_Row).Value = dgv_WUA(6, WUA_Row).Value    ' 参考サイトのURL
                        End If
                        ' The '#,0' pattern adds group separators, so 1234567 becomes 1,234,567.
                        dgv_WSH(7, WSH_Row).Value = Format(dgv_WUA(5, WUA_Row).Value, "#,0")    ' Size

                        ' Num （PCのデータ管理）
                        If dgv_WUA(5, WUA_Row).Value Is Nothing OrElse dgv_WUA(5, WUA_Row).Value.ToString = "" Then
                            ' Column 16 holds the size as 15 digits, so 1234567 becomes
                            ' 000000001234567 and comparing the text orders rows by size; a blank
                            ' or non-integer size becomes all zeros.
                            dgv_WSH(16, WSH_Row).Value = "000000000000000"
                        Else
                            Dim downloadSize As Int64
                            If Int64.TryParse(dgv_WUA(5, WUA_Row).Value.ToString, downloadSize) = True Then
                                dgv_WSH(16, WSH_Row).Value = Format(downloadSize, "000000000000000")
                            Else
                                dgv_WSH(16, WSH_Row).Value = "000000000000000"
                            End If
                        End If

                        ' Result 更新履歴が見つからない場合
                        If dgv_WUA(19, WUA_Row).Value = "False" Then
                            ' The comparison ignores case, and this replaces any date already in
                            ' column 1.
                            dgv_WSH(1, WSH_Row).Value = cons_Uninstalled
                        End If

                        Exit For

                    Else
                    End If
                Next
            Next

        Catch ex As Exception
            MessageBox.Show("エラーが発生しました。北窓舎にご連絡ください。" + vbCr + "WULF3 version=" + My.Forms.frm_LiveUpdate.AppVersionPC + vbCr + "［frm_Main］③ prc_Get_from_WUA" + vbCr + ex.Message)
            Environment.Exit(0)
        End Try
    End Sub

End Class
