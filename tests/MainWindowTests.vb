Imports Microsoft.Win32

Public Class MainWindowTests

    ''' <summary>
    ''' Reads one value of the program's registry key, which must exist by then, as OpenSubKey
    ''' returns Nothing for a missing key; flags come back as the strings "True" and "False".
    ''' </summary>
    Private Shared Function Setting(name As String) As Object
        Using key = Registry.CurrentUser.OpenSubKey(UI.RegistryKey)
            Return key.GetValue(name)
        End Using
    End Function

    <Fact>
    Public Sub SettingsSaveWritesBothValuesAndCancelWritesNone()
        UI.UseHost()
        UI.Run(Sub()
                   Dim main = UI.StartMain()
                   ' Queued before the click, because the modal settings dialog keeps PerformClick
                   ' from returning until it closes; UI's timer hands the dialog to this handler
                   ' once it is shown.
                   UI.Expect(Sub(dialog)
                                 Dim settings = CType(dialog, WULF3.frm_Settings)
                                 settings.chk_Save_History.Checked = False
                                 settings.chk_Save_Column_Status.Checked = True
                                 settings.btn_Save.PerformClick()
                             End Sub)
                   main.btn_Settings.PerformClick()
                   ' Save stores both boxes, and the main window's is_Save_History follows the
                   ' unchecked box without a restart.
                   Assert.Equal("False", Setting("Save_History"))
                   Assert.Equal("True", Setting("Save_Column_Status"))
                   Assert.False(main.is_Save_History)

                   UI.Expect(Sub(dialog)
                                 Dim settings = CType(dialog, WULF3.frm_Settings)
                                 settings.chk_Save_History.Checked = True
                                 settings.chk_Save_Column_Status.Checked = False
                                 settings.btn_Cancel.PerformClick()
                             End Sub)
                   main.btn_Settings.PerformClick()
                   ' Cancel after flipping both boxes leaves the two values the first dialog
                   ' saved.
                   Assert.Equal("False", Setting("Save_History"))
                   Assert.Equal("True", Setting("Save_Column_Status"))
               End Sub)
    End Sub

    <Fact>
    Public Sub AColumnMenuItemTogglesItsColumnAndItsStateIsKeptOnlyWhenRememberColumnsIsOn()
        UI.UseHost()
        UI.Run(Sub()
                   Dim main = UI.StartMain()
                   ' Item_3 drives grid column 4: one click hides it and the next shows it again.
                   UI.Click(main.Item_3)
                   Assert.False(main.dgv_WSH.Columns(4).Visible)
                   UI.Click(main.Item_3)
                   Assert.True(main.dgv_WSH.Columns(4).Visible)

                   ' Remembering columns is off after a first start, so the URL column (index 6)
                   ' hidden by Item_5 is still stored as "True" and is visible at the next start.
                   UI.Click(main.Item_5)
                   main.Close()
                   Assert.Equal("True", Setting("dgv_WSH_Visible_URL"))
                   Assert.True(UI.StartMain(firstRun:=False).dgv_WSH.Columns(6).Visible)

                   ' Writing Save_Column_Status before a start with firstRun:=False turns
                   ' remembering on; the same hide is then saved as "False", while the untouched
                   ' Title column stays "True".
                   Registry.CurrentUser.OpenSubKey(UI.RegistryKey, True).SetValue("Save_Column_Status", "True")
                   main = UI.StartMain(firstRun:=False)
                   UI.Click(main.Item_5)
                   main.Close()
                   Assert.Equal("False", Setting("dgv_WSH_Visible_URL"))
                   Assert.Equal("True", Setting("dgv_WSH_Visible_Title"))
                   Assert.False(UI.StartMain(firstRun:=False).dgv_WSH.Columns(6).Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub ARowsNewHeightIsTakenByAllRowsAndKeptForTheNextStart()
        UI.UseHost()
        UI.Run(Sub()
                   Dim main = UI.StartMain()
                   UI.GetHistory(main)
                   ' Resizing one of the nine rows sets every row and My.Settings.dgv_row_height
                   ' to 50, the value the next start reads; StartMain resets it to 0 on a first
                   ' run.
                   main.dgv_WSH.Rows(2).Height = 50
                   Assert.All(main.dgv_WSH.Rows.Cast(Of DataGridViewRow)(), Sub(row) Assert.Equal(50, row.Height))
                   Assert.Equal(50, WULF3.My.Settings.dgv_row_height)

                   main.Close()
                   main = UI.StartMain(firstRun:=False)
                   ' The nine rows come from the history saved at close, as 履歴取得 is not clicked
                   ' again.
                   Assert.Equal(9, main.dgv_WSH.RowCount)
                   Assert.All(main.dgv_WSH.Rows.Cast(Of DataGridViewRow)(), Sub(row) Assert.Equal(50, row.Height))
               End Sub)
    End Sub

End Class
