Imports System.Reflection

Public Class ViewTests

    <Fact>
    Public Sub TheDefenderCheckboxHidesDefenderRowsAndCountsThem()
        UI.UseHost()
        UI.Run(Sub()
                   Dim main = UI.StartMain()
                   UI.GetHistory(main)
                   ' Checking the box hides two of host.xml's nine rows, and the other seven keep
                   ' their grid order.
                   main.chk_Hidden_WinDefender.Checked = True
                   Assert.Equal({"KB890830", "KB5031356", "KB5002400", "KB5030211", "KB5029709", "KB4023057", "KB4577586"}, UI.Shown(main.dgv_WSH))
                   Assert.Equal("（2 件は非表示）", main.lbl_Top_HiddenCount.Text)
                   ' The bottom label gives the total of nine and how many of them are hidden.
                   Assert.EndsWith("（9 件。　このうち 2 件は非表示）", main.lbl_Msg_Bottom.Text)
                   main.chk_Hidden_WinDefender.Checked = False
                   Assert.Equal(9, UI.Shown(main.dgv_WSH).Length)
                   ' Unchecking shows all nine rows again and empties the top label.
                   Assert.Equal("", main.lbl_Top_HiddenCount.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub TheSummaryButtonShowsCountAndSizePerMonthAndTogglesIt()
        UI.UseHost()
        UI.Run(Sub()
                   Dim main = UI.StartMain()
                   UI.GetHistory(main)
                   ' The summary window opens without blocking, so its grid is read at once while
                   ' the button's text switches to 非表示.
                   main.btn_Show_Summary.PerformClick()
                   Dim summary = WULF3.My.Forms.frm_Summary
                   Assert.True(summary.Visible)
                   Assert.Equal("非表示", main.btn_Show_Summary.Text)
                   Assert.Equal({"2021年02月", "2022年05月", "2023年08月", "2023年09月", "2023年10月"}, UI.Column(summary.dgv_Summary, 0))
                   ' The monthly counts add up to the nine rows of the history.
                   Assert.Equal({"1", "1", "1", "2", "4"}, UI.Column(summary.dgv_Summary, 1))
                   ' Sizes show one decimal and thousands separators, with 0.0 for months whose
                   ' updates have no size.
                   Assert.Equal({"0.0", "4.0", "0.0", "793,306.3", "881,020.0"}, UI.Column(summary.dgv_Summary, 2))
                   main.btn_Show_Summary.PerformClick()
                   Assert.False(summary.Visible)
                   Assert.Equal("集計", main.btn_Show_Summary.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub OsInfoShowsTheHostsOsWithItsReleaseIdAndBuild()
        UI.UseHost()
        UI.Run(Sub()
                   Dim main = UI.StartMain()
                   Dim labels As String() = Nothing
                   ' The OS information dialog is modal, so the labels are copied inside the
                   ' handler before it closes it.
                   UI.Expect(Sub(dialog)
                                 Dim info = CType(dialog, WULF3.frm_OS_Info)
                                 labels = {info.lbl_osCaption.Text, info.lbl_osVersion.Text, info.lbl_osBuild.Text, info.lbl_osServicePack.Text, info.lbl_osInstallDate.Text, info.lbl_osDirectory.Text, info.lbl_osSerialNumber.Text}
                                 dialog.Close()
                             End Sub)
                   main.btn_OS_Info.PerformClick()
                   ' Bitness follows the caption in full-width brackets, the release ID follows
                   ' the version after two spaces, and the install date is written as yyyy/MM/dd.
                   Assert.Equal({"Microsoft Windows 10 Pro　（64-bit）", "10.0  [22H2]", "19045", "-", "2023/01/15", "C:\Windows", "00330-80000-00000-AA123"}, labels)
               End Sub)
    End Sub

    <Fact>
    Public Sub DoubleClickingARowShowsItsFields()
        UI.UseHost()
        UI.Run(Sub()
                   Dim main = UI.StartMain()
                   UI.GetHistory(main)
                   ' The current cell is set first, and the protected OnCellMouseDoubleClick is
                   ' raised through reflection with event args that name the same cell (column 4,
                   ' row 1) and a click count of 2.
                   main.dgv_WSH.CurrentCell = main.dgv_WSH(4, 1)
                   Dim messages = UI.ExpectMessages(1)
                   GetType(DataGridView).GetMethod("OnCellMouseDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main.dgv_WSH, {New DataGridViewCellMouseEventArgs(4, 1, 0, 0, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))})
                   ' The message box separates its parts with two vbCr: KB ID, date with weekday
                   ' and bulletin; severity; title; and a support link ending in the KB number.
                   Assert.Equal("KB5031356  2023/10/11 (Wed)  MS23-100" & vbCr & vbCr & "Important" & vbCr & vbCr &
                                "2023-10 x64 ベース システム用 Windows 10 Version 22H2 の累積更新プログラム (KB5031356)" & vbCr & vbCr &
                                "https://support.microsoft.com/help/5031356", messages.Single())
               End Sub)
    End Sub

End Class
