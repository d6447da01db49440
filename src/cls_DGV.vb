''' <summary>
''' Sets up the three grids on the main form (dgv_WMI, dgv_WUA and dgv_WSH), fixing their colours,
''' selection rules, column widths and alignment. It then leaves only dgv_WSH on screen, filling its
''' container. Each prepare method reaches the grids through frm_Main rather than through its own
''' inherited controls. Columns are indexed by position, so they must already exist when
''' prc_Prepare_DataGridView runs: 7 for dgv_WMI and dgv_WUA, and 18 for dgv_WSH, or an
''' ArgumentOutOfRangeException is thrown.
''' </summary>
Public Class cls_DGV
    Inherits WULF3.frm_Main

    ''' <summary>
    ''' Runs the three grid setups, then picks the single-grid layout. prc_DGV_BalancedDisplay in
    ''' cls_Debug can later undo the hiding and docking set here.
    ''' </summary>
    Public Sub prc_Prepare_DataGridView()
        '///
        '/// dgv_WMI ：　システム・WU・Shutdownサービス状態
        '///
        prc_Prepare_WMI()
        '///
        '/// dgv_WUA ：　接続しているWUAの一覧
        '///
        prc_Prepare_WUA()
        '///
        '/// dgv_WSH ：　実体を現したシェル
        '///
        prc_Prepare_WSH()
        With frm_Main
            ' The two hidden grids are undocked so they cannot compete with dgv_WSH for the Fill
            ' area. Dock must also be None before prc_DGV_BalancedDisplay can place them by
            ' Location and size.
            .dgv_WMI.Dock = DockStyle.None
            .dgv_WUA.Dock = DockStyle.None
            .dgv_WSH.Dock = DockStyle.Fill
            .dgv_WMI.Visible = False
            .dgv_WUA.Visible = False
            .dgv_WSH.Visible = True
        End With
    End Sub

    Private Sub prc_Prepare_WMI()
        With frm_Main.dgv_WMI
            ' With auto-sizing off, the fixed pixel widths below are kept as given instead of
            ' being recomputed from cell content.
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            .RowHeadersVisible = False
            .MultiSelect = False
            .AllowUserToAddRows = False
            .AllowUserToResizeColumns = True
            .AlternatingRowsDefaultCellStyle.BackColor = Color.SeaShell
            .BackgroundColor = Color.SeaShell
            .Columns.Item(0).Width = 120
            .Columns.Item(1).Width = 360
            .Columns.Item(2).Width = 140
            .Columns.Item(3).Width = 140
            .Columns.Item(4).Width = 140
            .Columns.Item(5).Width = 140
            .Columns.Item(6).Width = 100
            For intCol As Integer = 0 To .Columns.Count - 1
                .Columns.Item(intCol).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Next
            .Columns.Item(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns.Item(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns.Item(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns.Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns.Item(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns.Item(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns.Item(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            ' Freezing column 0 keeps it in view while the user scrolls the wider columns
            ' sideways.
            .Columns.Item(0).Frozen = True
        End With
    End Sub

    Private Sub prc_Prepare_WUA()
        With frm_Main.dgv_WUA
            ' Same pattern as prc_Prepare_WMI with a different colour. The widths below sum to
            ' 1580 pixels, so a grid narrower than that scrolls horizontally.
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            .RowHeadersVisible = False
            .MultiSelect = False
            .AllowUserToAddRows = False
            .AllowUserToResizeColumns = True
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LemonChiffon
            .BackgroundColor = Color.LemonChiffon
            .Columns.Item(0).Width = 120
            .Columns.Item(1).Width = 120
            .Columns.Item(2).Width = 120
            .Columns.Item(3).Width = 300
            .Columns.Item(4).Width = 400
            .Columns.Item(5).Width = 120
            .Columns.Item(6).Width = 400
            For intCol As Integer = 0 To .Columns.Count - 1
                .Columns.Item(intCol).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Next
            .Columns.Item(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns.Item(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns.Item(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns.Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns.Item(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns.Item(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns.Item(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns.Item(0).Frozen = True
        End With
    End Sub

    ''' <summary>
    ''' Prepares the grid shown by default, with full-row selection, a row height taken from the
    ''' saved settings, and proportional widths over the first eight columns.
    ''' </summary>
    Private Sub prc_Prepare_WSH()
        '///
        '///　シェルの表示準備
        '///
        With frm_Main.dgv_WSH
            .Visible = True
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            ' EnableResizing lets the fixed header height of 40 on the next line take effect
            ' instead of being auto-sized from the header text.
            .ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.EnableResizing
            .ColumnHeadersHeight = 40
            ' RowTemplate only affects rows added afterwards. cls_Settings.prc_Settings_Restore
            ' replaces a stored 0 with 36; if it runs after this method, it also overwrites the
            ' header height of 40 with that value.
            .RowTemplate.Height = My.Settings.dgv_row_height
            .RowHeadersVisible = True
            .MultiSelect = False
            .AllowUserToAddRows = False
            .AllowUserToResizeColumns = True
            .BackgroundColor = Color.Gainsboro
            .AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            ' Header visual styles are turned off because otherwise the Gainsboro header back
            ' colours on the next two lines are not drawn.
            .EnableHeadersVisualStyles = False
            .ColumnHeadersDefaultCellStyle.BackColor = Color.Gainsboro
            .RowHeadersDefaultCellStyle.BackColor = Color.Gainsboro
            '///
            '///　DataGridView の列幅を割合(％)で設定
            '///
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            ' Fill weights are relative, not percentages: the eight visible weights total 101, so
            ' column 4 gets 31/101 of the width, about 307 pixels of a 1000-pixel client area.
            .Columns.Item(0).FillWeight = 10
            .Columns.Item(1).FillWeight = 14
            .Columns.Item(2).FillWeight = 5
            .Columns.Item(3).FillWeight = 8
            .Columns.Item(4).FillWeight = 31
            .Columns.Item(5).FillWeight = 15
            .Columns.Item(6).FillWeight = 8
            .Columns.Item(7).FillWeight = 10
            For intCol As Integer = 0 To .Columns.Count - 1
                .Columns.Item(intCol).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Next
            .Columns.Item(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns.Item(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns.Item(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns.Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns.Item(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns.Item(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns.Item(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns.Item(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            ' Columns 8 to 17 keep their data in the grid but are not shown, so they take no share
            ' of the filled width.
            .Columns.Item(8).Visible = False
            .Columns.Item(9).Visible = False
            .Columns.Item(10).Visible = False
            .Columns.Item(11).Visible = False
            .Columns.Item(12).Visible = False
            .Columns.Item(13).Visible = False
            .Columns.Item(14).Visible = False
            .Columns.Item(15).Visible = False
            .Columns.Item(16).Visible = False
            .Columns.Item(17).Visible = False
            ' Freezing columns 0 and 1 keeps both at the left edge during horizontal scrolling.
            .Columns.Item(0).Frozen = True
            .Columns.Item(1).Frozen = True
        End With
    End Sub
End Class
