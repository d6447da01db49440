''' <summary>
''' Loads the history from host files and checks the grid column by column: which updates remain,
''' their newest-first order and the derived cells. A host without hotfixes must instead end with
''' the no-history message and an empty grid.
''' </summary>
Public Class HistoryTests

    <Fact>
    Public Sub GetHistoryMergesCleansSortsAndNumbersTheHostsUpdates()
        UI.UseHost()
        UI.Run(Sub()
                   Dim main = UI.StartMain()
                   UI.GetHistory(main)
                   Dim grid = main.dgv_WSH
                   ' No non-KB title, IME dictionary, preview (no title), uninstalled, hidden or
                   ' duplicate row; the Office row stays though neither WMI nor the agent knows it.
                   Assert.Equal({"KB890830", "KB5031356", "KB2267602", "KB2267602", "KB5002400", "KB5030211", "KB5029709", "KB4023057", "KB4577586"}, UI.Column(grid, 0))
                   ' Dates descend, so rows are sorted newest first; the two KB2267602 rows differ
                   ' in date (10 and 1 October) and both stay.
                   Assert.Equal({"2023/10/12 (Thu)", "2023/10/11 (Wed)", "2023/10/10 (Tue)", "2023/10/01 (Sun)", "2023/09/20 (Wed)", "2023/09/13 (Wed)", "2023/08/24 (Thu)", "2022/05/01 (Sun)", "2021/02/10 (Wed)"}, UI.Column(grid, 1))
                   Assert.Equal({"", "MS23-100", "", "", "", "", "", "", ""}, UI.Column(grid, 2))
                   Assert.Equal({"", "Important", "", "", "", "Critical", "Update", "Moderate", ""}, UI.Column(grid, 3))
                   Assert.Equal("2023-08 Windows 10 Version 22H2 の累積更新プログラムのプレビュー (KB5029709)", grid(4, 6).Value)
                   Assert.Equal("https://support.microsoft.com/help/5031356", grid(6, 1).Value)
                   Assert.Equal("https://support.microsoft.com/kb/5002400", grid(6, 4).Value)
                   Assert.Equal("https://support.microsoft.com/help/4023057", grid(6, 7).Value)
                   Assert.Equal({"63,457,280", "834,512,896", "2,097,152", "2,097,152", "", "812,345,678", "", "4,096", ""}, UI.Column(grid, 7))
                   ' Column 16 holds the size zero-padded to 15 digits so that text order matches
                   ' numeric order, e.g. 834512896 becomes 000000834512896.
                   Assert.Equal("000000834512896", grid(16, 1).Value)
                   ' Row headers number the rows 1 to 9 in their sorted order.
                   Assert.Equal({"1", "2", "3", "4", "5", "6", "7", "8", "9"}, grid.Rows.Cast(Of DataGridViewRow)().Select(Function(row) CStr(row.HeaderCell.Value)))
                   Assert.Equal("9 件", main.lbl_Top_WSHCount.Text)
                   Assert.StartsWith("9 件の履歴を表示しています。（取得日：", main.lbl_Msg_Bottom.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub AHostWithNoHotfixGivesTheNoHistoryMessage()
        UI.UseHost("host-without-hotfix.xml")
        UI.Run(Sub()
                   Dim main = UI.StartMain()
                   Dim messages = UI.ExpectMessages(1)
                   UI.GetHistory(main)
                   ' Only the message's start is fixed, but the bottom label must hold exactly
                   ' that first sentence.
                   Assert.StartsWith("Windows Update の履歴はありません。", messages.Single())
                   Assert.Equal(0, main.dgv_WSH.RowCount)
                   Assert.Equal("Windows Update の履歴はありません。", main.lbl_Msg_Bottom.Text)
               End Sub)
    End Sub

End Class
