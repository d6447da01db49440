' Builds a per-month summary of the rows in frm_Main.dgv_WSH. Load first styles the grids, then
' copies each dated row into the hidden dgv_Work as a year-month label plus a plain byte count. It
' then sorts that grid by label and walks it as a control break, adding one dgv_Summary row per
' month with the row count and size in KB. The fields wk年月, totalSize and totalCount carry the
' running group between iterations and prc_Break_Process, so dgv_Work must be filled before the
' summary pass.
Option Compare Text

Public Class frm_Summary
    Dim wk年月 As String = ""
    Dim read年月 As String
    Dim totalSize As Long = 0
    Dim totalCount As Integer = 0
    Dim summaryRow As Integer = 0


    Private Sub frm_Summary_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' ユーザーデータの表出力
        Call prc_Prepare_DGV()
        ' Must run before the summary pass, which reads only dgv_Work.
        Call prc_Store_dgv_Work()
        Call prc_Store_dgv_Summary()
        Call frm_Main.prc_Adjust_frm_Summary()
        ' データグリッドビューの確定
        With dgv_Work
            .VirtualMode = False
        End With

        With dgv_Summary
            .Visible = True
            .Dock = DockStyle.Fill
            ' サマリー一番上の行をクリア
            .ClearSelection()
        End With

    End Sub
    Private Sub prc_Prepare_DGV()

        With dgv_Work
            .Visible = False
            .RowHeadersVisible = False
            .AllowUserToAddRows = False
        End With

        With dgv_Summary
            .Visible = True
            .ColumnHeadersHeight = 30
            .RowHeadersVisible = False
            .MultiSelect = False
            .AllowUserToAddRows = False
            .AllowUserToResizeColumns = True
            .BackgroundColor = Color.Gainsboro
            .AlternatingRowsDefaultCellStyle.BackColor = Color.AntiqueWhite
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .EnableHeadersVisualStyles = False
            .ColumnHeadersDefaultCellStyle.BackColor = Color.NavajoWhite
            .RowHeadersDefaultCellStyle.BackColor = Color.NavajoWhite
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            ' With Fill mode, these weights split the width 100:60:140 across the three columns.
            .Columns(0).FillWeight = 100
            .Columns(1).FillWeight = 60
            .Columns(2).FillWeight = 140
            For column As Integer = 0 To .Columns.Count - 1 Step 1
                .Columns(column).HeaderCell.Style.Alignment =
                    DataGridViewContentAlignment.MiddleCenter
            Next
            .Columns(0).DefaultCellStyle.Alignment =
                DataGridViewContentAlignment.MiddleCenter
            .Columns(1).DefaultCellStyle.Alignment =
                DataGridViewContentAlignment.MiddleRight
            .Columns(2).DefaultCellStyle.Alignment =
                DataGridViewContentAlignment.MiddleRight
        End With


    End Sub

    Private Sub prc_Store_dgv_Work()

        ' This local hides the field of the same name, so the field is set only by
        ' prc_Break_Process.
        Dim summaryRow As Integer
        ' Removing index 0 RowCount times empties the grid, whatever its size.
        For Row As Integer = 0 To dgv_Work.RowCount - 1 Step 1
            dgv_Work.Rows.RemoveAt(0)
        Next

        summaryRow = 0
        For Row As Integer = 0 To frm_Main.dgv_WSH.RowCount - 1 Step 1
            ' 登録年月 / 登録年月あり
            If frm_Main.dgv_WSH(1, Row).Value.ToString.Length > 0 Then
                dgv_Work.Rows.Add()
                ' 登録年月
                dgv_Work(0, summaryRow).Value =
                    frm_Main.dgv_WSH(1, Row).Value.ToString.Substring(0, 4) & "年" &
                    frm_Main.dgv_WSH(1, Row).Value.ToString.Substring(5, 2) & "月"
                ' An empty size becomes "0" so the later CLng still parses it.
                If frm_Main.dgv_WSH(7, Row).Value.ToString.Length = 0 Then
                    'ファイルサイズなし
                    dgv_Work(1, summaryRow).Value = "0"
                Else
                    'ファイルサイズあり
                    dgv_Work(1, summaryRow).Value =
                        frm_Main.dgv_WSH(7, Row).Value.ToString.Replace(",", "")
                End If
                summaryRow += 1
            End If
        Next

    End Sub

    Private Sub prc_Store_dgv_Summary()
        ' 年月順に並び替え
        dgv_Work.Sort(dgv_Work.Columns(0), System.ComponentModel.ListSortDirection.Ascending)

        For Row As Integer = 0 To dgv_Work.RowCount - 1 Step 1

            ' 年月のブレーク設定
            read年月 = CStr(dgv_Work(0, Row).Value)
            ' 年月ブレーク
            If read年月 <> wk年月 Then
                ' 年月なし以外
                If wk年月 <> "" Then
                    Call prc_Break_Process()
                    totalSize = 0
                    totalCount = 0
                End If
            End If
            wk年月 = read年月
            totalSize += CLng(dgv_Work(1, Row).Value)
            totalCount += 1
        Next
        ' Emits the last month's group, which no later break would flush; with no month, none.
        If wk年月 <> "" Then Call prc_Break_Process()

    End Sub
    Private Sub prc_Break_Process()

        dgv_Summary.Rows.Add()
        ' Points at the row just added, which is always the last one.
        summaryRow = dgv_Summary.RowCount - 1
        dgv_Summary(0, summaryRow).Value = wk年月
        dgv_Summary(1, summaryRow).Value = totalCount
        ' Bytes shown in KB: 1234567 shows as "1,205.6".
        dgv_Summary(2, summaryRow).Value = Format(totalSize / 1024, "#,##0.0")

    End Sub

End Class
