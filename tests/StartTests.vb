Imports Microsoft.Win32

Public Class StartTests

    <Fact>
    Public Sub FirstStartCreatesTheKeyWithItsDefaultsAndShowsTheVersion()
        UI.UseHost()
        UI.Run(Sub()
                   ' The first start writes defaults into the fresh key: strings for flags and
                   ' modes, integers for the main window's size.
                   Dim main = UI.StartMain()
                   Using key = Registry.CurrentUser.OpenSubKey(UI.RegistryKey)
                       Assert.Equal("True", key.GetValue("Save_History"))
                       Assert.Equal("OverWrite", key.GetValue("dgv_Search_Mode"))
                       Assert.Equal(940, key.GetValue("Size_Main_W"))
                       Assert.Equal(600, key.GetValue("Size_Main_H"))
                       Assert.Equal("True", key.GetValue("dgv_WSH_Visible_Title"))
                   End Using
                   ' Two spaces separate the version from the four-digit number in brackets.
                   Assert.Matches("Ver\. \d+\.\d+\.\d+  \(\d{4}\)$", main.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub TheNextStartRestoresTheWindowAndTheHistorySavedAtClose()
        UI.UseHost()
        UI.Run(Sub()
                   Dim main = UI.StartMain()
                   UI.GetHistory(main)
                   main.Bounds = New Drawing.Rectangle(30, 40, 1000, 700)
                   ' Each of the first eight columns' texts is taken row by row, to compare with
                   ' what the next start restores.
                   Dim rows = Enumerable.Range(0, 8).Select(Function(column) UI.Column(main.dgv_WSH, column)).ToList()
                   main.Close()

                   main = UI.StartMain(firstRun:=False)
                   Assert.Equal(New Drawing.Rectangle(30, 40, 1000, 700), main.Bounds)
                   Assert.Equal(rows, Enumerable.Range(0, 8).Select(Function(column) UI.Column(main.dgv_WSH, column)).ToList())
                   Assert.Equal("9 件", main.lbl_Top_WSHCount.Text)
                   ' The restored history gives today as the day it was fetched, a time of 0分00秒
                   ' and its nine rows.
                   Assert.Equal(Format(Date.Today, "yyyy年MM月dd日") & " に取得された履歴です［所要時間：0分00秒］（9 件）", main.lbl_Msg_Bottom.Text)
               End Sub)
    End Sub

End Class
