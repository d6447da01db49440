' Shows hints in the form's two message labels while the mouse is over the grid or the Defender
' checkbox, and removes them when it leaves. Grid enter saves the bottom label's text in savedMsg;
' grid leave puts it back and clears the field. Both grid handlers skip their work while
' is_BGWorker_Running is set. Dispose releases components before the base form.
Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form

#Region "Data Displays"

    Private Sub dgv_WSH_MouseEnter(sender As Object, e As EventArgs) Handles dgv_WSH.MouseEnter
        ' With no rows or with background work running, nothing changes here, so leave has nothing
        ' saved to put back.
        If Not is_BGWorker_Running AndAlso dgv_WSH.RowCount > 0 Then
            lbl_Msg_Top.Text = "列見出しの［右］クリックで、列の表示／非表示を選択できます。" _
                    & vbCrLf & "［設定］ボタンで状態を保存することができます。"
            ' The bottom label's current text is saved before the hint replaces it.
            savedMsg = lbl_Msg_Bottom.Text
            lbl_Msg_Bottom.Text = "行のダブルクリックで詳細表示。行の［右］クリックでブラウザーによる URL 表示。" _
                    & vbCrLf & "左端の番号行で行の高さを変更できます。"
        End If
    End Sub

    Private Sub dgv_WSH_MouseLeave(sender As Object, e As EventArgs) Handles dgv_WSH.MouseLeave
        ' While background work runs, both labels are left as they are. Only a text that enter
        ' saved is put back, and only once.
        If Not is_BGWorker_Running AndAlso savedMsg IsNot Nothing Then
            lbl_Msg_Top.Text = ""
            lbl_Msg_Bottom.Text = savedMsg
            savedMsg = Nothing
        End If
    End Sub

    Private Sub chk_Hidden_WinDefender_MouseEnter(sender As Object, e As EventArgs) _
    Handles chk_Hidden_WinDefender.MouseEnter
        ' The top label reuses the checkbox's tooltip text, so editing the tooltip changes this
        ' hint.
        lbl_Msg_Top.Text = ToolTip1.GetToolTip(chk_Hidden_WinDefender)
        chk_Hidden_WinDefender.BackColor = Color.Yellow
    End Sub

    Private Sub chk_Hidden_WinDefender_MouseLeave(sender As Object, e As EventArgs) _
    Handles chk_Hidden_WinDefender.MouseLeave
        lbl_Msg_Top.Text = ""
        chk_Hidden_WinDefender.BackColor = Color.Transparent
    End Sub

#End Region


    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The base Dispose in Finally runs even if this call throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub


End Class
