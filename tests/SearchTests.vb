''' <summary>
''' Tests the 検索 window on a host built by UseRecentHost: three updates in the history, dated the
''' first of this month, one month ago and two months ago, plus an older installed update that the
''' history lacks. OpenSearch runs the order every test needs: write the host, start with a fresh
''' registry key, get the history, then open the window. Results are read through UI.Shown as the KB
''' IDs of visible rows, so both hidden rows and appended rows show up there. Each message box a
''' search raises is answered by UI.ExpectMessages, queued before the click that opens it.
''' </summary>
Public Class SearchTests

    ''' <summary>
    ''' Three updates installed this month, one month ago and two months ago; the first has a
    ''' bulletin, the last no severity. An older update that the history lacks has no WMI description (null).
    ''' </summary>
    Private Shared Sub UseRecentHost()
        Dim host As String = ""
        ' Each tuple is (months ago, KB number, MsrcSeverity, SecurityBulletinID), and the KB
        ' number doubles as MaxDownloadSize; (1, "5040002", "Important", "") gives KB5040002 with
        ' no bulletin, dated the first of last month.
        For Each update In {(0, "5040001", "Critical", "MS24-001"), (1, "5040002", "Important", ""), (2, "5040003", "", "")}
            ' Pinning the day to 01 keeps each date inside the calendar month n back; AddMonths on
            ' a 31st would clamp the day but keep that month.
            Dim day = Date.Today.AddMonths(-update.Item1).ToString("yyyy-MM-01T10:00:00")
            host &= $"<Win32_QuickFixEngineering HotFixID=""KB{update.Item2}"" Caption="""" Description=""Security Update"" InstalledOn="""" />
                      <Update Title=""更新プログラム (KB{update.Item2})"" Description=""更新"" IsInstalled=""1"" IsHidden=""0"" MsrcSeverity=""{update.Item3}"" MaxDownloadSize=""{update.Item2}""><KBArticleID>{update.Item2}</KBArticleID><SecurityBulletinID>{update.Item4}</SecurityBulletinID></Update>
                      <UpdateHistoryEntry Title=""更新プログラム (KB{update.Item2})"" Description=""更新"" Date=""{day}"" Operation=""1"" ResultCode=""2"" />"
        Next
        ' KB4000001 has no UpdateHistoryEntry, no Description on its QFE element and no
        ' MsrcSeverity, yet it can still be found, as the "(none)" severity search shows.
        UI.WriteHost(host & "<Win32_QuickFixEngineering HotFixID=""KB4000001"" Caption="""" InstalledOn=""1/15/2020"" />
                            <Update Title=""古い更新プログラム (KB4000001)"" IsInstalled=""1"" IsHidden=""0"" MaxDownloadSize=""1""><KBArticleID>4000001</KBArticleID></Update>")
    End Sub

    ''' <summary>Starts the program on the recent host, gets the history and opens 検索.</summary>
    Private Shared Function OpenSearch() As WULF3.frm_Search
        UseRecentHost()
        Dim main = UI.StartMain()
        UI.GetHistory(main)
        ' The window is not modal: PerformClick returns with it open, so no Expect is queued for
        ' it.
        main.btn_Search.PerformClick()
        Return WULF3.My.Forms.frm_Search
    End Function

    <Fact>
    Public Sub SearchFindsByKbIdAndByMonthRangeInOverwriteAndAppendMode()
        UI.Run(Sub()
                   Dim search = OpenSearch()
                   Dim main = WULF3.My.Forms.frm_Main
                   Assert.True(search.Visible)
                   Assert.Empty(UI.Shown(search.dgv_Search))

                   ' With no condition filled in, 検索 raises a message box instead of searching.
                   Dim messages = UI.ExpectMessages(1)
                   search.btn_Search.PerformClick()
                   Assert.Equal("検索条件を入力してください。", messages.Single())

                   ' Typing filters at once, with no click: "504000" is contained in all three
                   ' recent KB IDs but not in KB4000001, and the full ID leaves one row.
                   search.txt_KB_ID.Text = "504000"
                   Assert.Equal(3, UI.Shown(search.dgv_Search).Length)
                   search.txt_KB_ID.Text = "5040002"
                   Assert.Equal({"KB5040002"}, UI.Shown(search.dgv_Search))

                   ' Months: item 24 is this month, item 23 one month ago, item 22 two months ago.
                   search.cmb_YYYYMM_From.SelectedIndex = 23
                   search.cmb_YYYYMM_To.SelectedIndex = 24
                   ' Index 23 to 24 covers last month and this month, so KB5040001 and KB5040002
                   ' show, in grid order.
                   search.btn_Search.PerformClick()
                   Assert.Equal({"KB5040001", "KB5040002"}, UI.Shown(search.dgv_Search))

                   ' In overwrite mode the new range replaces the earlier result, leaving only
                   ' KB5040003.
                   search.cmb_YYYYMM_From.SelectedIndex = 22
                   search.cmb_YYYYMM_To.SelectedIndex = 22
                   search.btn_Search.PerformClick()
                   Assert.Equal({"KB5040003"}, UI.Shown(search.dgv_Search))

                   ' Append mode keeps KB5040003 from the last search and adds this month's
                   ' KB5040001; the rows show in grid order and the label counts both.
                   search.rbt_AppendWrite.Checked = True
                   search.cmb_YYYYMM_From.SelectedIndex = 24
                   search.cmb_YYYYMM_To.SelectedIndex = 24
                   search.btn_Search.PerformClick()
                   Assert.Equal({"KB5040001", "KB5040003"}, UI.Shown(search.dgv_Search))
                   Assert.Equal("2 件、見つかりました。", search.lbl_Msg_Bottom.Text)

                   ' Close re-enables the main button, and My.Forms then makes a new window that
                   ' takes back these bounds and the append choice.
                   search.Bounds = New Drawing.Rectangle(20, 30, 800, 500)
                   search.Close()
                   Assert.True(main.btn_Search.Enabled)
                   main.btn_Search.PerformClick()
                   Assert.NotSame(search, WULF3.My.Forms.frm_Search)
                   search = WULF3.My.Forms.frm_Search
                   Assert.Equal(New Drawing.Rectangle(20, 30, 800, 500), search.Bounds)
                   Assert.True(search.rbt_AppendWrite.Checked)
               End Sub)
    End Sub

    <Fact>
    Public Sub SbIdSearchStraightAfterGettingTheHistoryShowsOnlyTheBulletinsUpdate()
        UI.Run(Sub()
                   Dim search = OpenSearch()
                   search.txt_KB_ID.Text = "504000"
                   ' Adding a bulletin ID to the KB text leaves KB5040001, the one update with a
                   ' bulletin.
                   search.txt_SB_ID.Text = "MS24"
                   Assert.Equal({"KB5040001"}, UI.Shown(search.dgv_Search))
                   Assert.StartsWith("1 件、見つかりました。", search.lbl_Msg_Bottom.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub SeveritySearchRunsAfterAReversedMonthRangeWasRefusedAndOverwritesTheShownRows()
        UI.Run(Sub()
                   Dim search = OpenSearch()
                   search.cmb_YYYYMM_From.SelectedIndex = 24
                   search.cmb_YYYYMM_To.SelectedIndex = 22
                   ' A From month later than To is refused with a message box and no search.
                   Dim messages = UI.ExpectMessages(1)
                   search.btn_Search.PerformClick()
                   Assert.Equal("年月の大小関係が間違っています。", messages.Single())

                   ' The severity search still runs with the reversed months left selected.
                   search.cmb_Severity.Text = "Critical"
                   search.btn_Search.PerformClick()
                   Assert.Equal({"KB5040001"}, UI.Shown(search.dgv_Search))

                   ' Overwrite: the shown row gives way to the rows with no severity.
                   search.cmb_Severity.Text = "(none)"
                   search.btn_Search.PerformClick()
                   Assert.Equal({"KB5040003", "KB4000001"}, UI.Shown(search.dgv_Search))
                   Assert.Equal("2 件、見つかりました。", search.lbl_Msg_Bottom.Text)
               End Sub)
    End Sub

End Class
