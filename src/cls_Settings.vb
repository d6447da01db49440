''' <summary>
''' Keeps the dgv_WSH row height in application settings. Restoring treats a stored 0 as unset, uses
''' 36, and applies the value to the header height. Saving stores the first row's height, or 36 when
''' there are no rows.
''' </summary>
Public Class cls_Settings
    Inherits WULF3.frm_Main

    Public Sub prc_Settings_Restore()
        If My.Settings.dgv_row_height = 0 Then
            My.Settings.dgv_row_height = 36
        End If
        frm_Main.dgv_WSH.ColumnHeadersHeight = My.Settings.dgv_row_height
    End Sub

    Public Sub prc_Settings_Save()
        If frm_Main.dgv_WSH.Rows.Count > 0 Then
            '///
            '/// 設定を保存します(行の高さ　※SHメニュー：表示上の都合で行サイズの変更可能に)
            '///
            My.Settings.dgv_row_height = frm_Main.dgv_WSH.Rows(0).Height
        Else
            My.Settings.dgv_row_height = 36
        End If
        My.Settings.Save()
    End Sub

End Class
