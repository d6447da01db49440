Imports Microsoft.Win32

Public Class StartTests

    <Fact>
    Public Sub FirstStartCreatesTheKeyWithItsDefaultsAndShowsTheVersion()
        UI.UseHost()
        UI.Run(Sub()
                   Dim main = UI.StartMain()
                   Using key = Registry.CurrentUser.OpenSubKey(UI.RegistryKey)
                       Assert.Equal("True", key.GetValue("Save_History"))
                       Assert.Equal("OverWrite", key.GetValue("dgv_Search_Mode"))
                       Assert.Equal(940, key.GetValue("Size_Main_W"))
                       Assert.Equal(600, key.GetValue("Size_Main_H"))
                       Assert.Equal("True", key.GetValue("dgv_WSH_Visible_Title"))
                   End Using
                   Assert.Matches("Ver\. \d+\.\d+\.\d+  \(\d{4}\)$", main.Text)
               End Sub)
    End Sub

End Class
