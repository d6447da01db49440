<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_Summary
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.dgv_Summary = New System.Windows.Forms.DataGridView()
        Me.Summary_Col_0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Summary_Col_1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Summary_Col_2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgv_Work = New System.Windows.Forms.DataGridView()
        Me.Work_Col_0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Work_Col_1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataSet_4_Chart = New System.Data.DataSet()
        Me.dt_Count = New System.Data.DataTable()
        Me.dt_Count_年月 = New System.Data.DataColumn()
        Me.dt_Count_件数 = New System.Data.DataColumn()
        Me.dt_Size = New System.Data.DataTable()
        Me.dt_Size_年月 = New System.Data.DataColumn()
        Me.dt_Size_サイズ = New System.Data.DataColumn()
        CType(Me.dgv_Summary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_Work, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet_4_Chart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dt_Count, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dt_Size, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgv_Summary
        '
        Me.dgv_Summary.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_Summary.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Summary_Col_0, Me.Summary_Col_1, Me.Summary_Col_2})
        Me.dgv_Summary.Location = New System.Drawing.Point(31, 106)
        Me.dgv_Summary.Name = "dgv_Summary"
        Me.dgv_Summary.RowTemplate.Height = 21
        Me.dgv_Summary.Size = New System.Drawing.Size(261, 150)
        Me.dgv_Summary.TabIndex = 1
        '
        'Summary_Col_0
        '
        Me.Summary_Col_0.HeaderText = "年月"
        Me.Summary_Col_0.Name = "Summary_Col_0"
        '
        'Summary_Col_1
        '
        Me.Summary_Col_1.HeaderText = "件数"
        Me.Summary_Col_1.Name = "Summary_Col_1"
        '
        'Summary_Col_2
        '
        Me.Summary_Col_2.HeaderText = "サイズ (KB)"
        Me.Summary_Col_2.Name = "Summary_Col_2"
        '
        'dgv_Work
        '
        Me.dgv_Work.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_Work.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Work_Col_0, Me.Work_Col_1})
        Me.dgv_Work.Location = New System.Drawing.Point(12, 12)
        Me.dgv_Work.Name = "dgv_Work"
        Me.dgv_Work.RowTemplate.Height = 21
        Me.dgv_Work.Size = New System.Drawing.Size(258, 150)
        Me.dgv_Work.TabIndex = 2
        '
        'Work_Col_0
        '
        Me.Work_Col_0.HeaderText = "年月"
        Me.Work_Col_0.Name = "Work_Col_0"
        '
        'Work_Col_1
        '
        Me.Work_Col_1.HeaderText = "サイズ(Byte)"
        Me.Work_Col_1.Name = "Work_Col_1"
        '
        'DataSet_4_Chart
        '
        Me.DataSet_4_Chart.DataSetName = "DataSet_4_Chart"
        Me.DataSet_4_Chart.Tables.AddRange(New System.Data.DataTable() {Me.dt_Count, Me.dt_Size})
        '
        'dt_Count
        '
        Me.dt_Count.Columns.AddRange(New System.Data.DataColumn() {Me.dt_Count_年月, Me.dt_Count_件数})
        Me.dt_Count.TableName = "dt_Count"
        '
        'dt_Count_年月
        '
        Me.dt_Count_年月.ColumnName = "年月"
        '
        'dt_Count_件数
        '
        Me.dt_Count_件数.ColumnName = "件数"
        '
        'dt_Size
        '
        Me.dt_Size.Columns.AddRange(New System.Data.DataColumn() {Me.dt_Size_年月, Me.dt_Size_サイズ})
        Me.dt_Size.TableName = "dt_Size"
        '
        'dt_Size_年月
        '
        Me.dt_Size_年月.ColumnName = "年月"
        '
        'dt_Size_サイズ
        '
        Me.dt_Size_サイズ.ColumnName = "サイズ(MB)"
        '
        'frm_Summary
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.Salmon
        Me.ClientSize = New System.Drawing.Size(304, 300)
        Me.Controls.Add(Me.dgv_Summary)
        Me.Controls.Add(Me.dgv_Work)
        Me.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Summary"
        Me.Text = "集計"
        CType(Me.dgv_Summary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_Work, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet_4_Chart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dt_Count, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dt_Size, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents dgv_Summary As DataGridView
    Friend WithEvents rbt_Show_Chart As RadioButton
    Friend WithEvents rbt_Show_dgv As RadioButton
    Friend WithEvents dgv_Work As DataGridView
    Friend WithEvents DataSet_4_Chart As System.Data.DataSet
    Friend WithEvents dt_Count As System.Data.DataTable
    Friend WithEvents dt_Count_年月 As System.Data.DataColumn
    Friend WithEvents dt_Count_件数 As System.Data.DataColumn
    Friend WithEvents dt_Size As System.Data.DataTable
    Friend WithEvents dt_Size_年月 As System.Data.DataColumn
    Friend WithEvents dt_Size_サイズ As System.Data.DataColumn
    Friend WithEvents Summary_Col_0 As DataGridViewTextBoxColumn
    Friend WithEvents Summary_Col_1 As DataGridViewTextBoxColumn
    Friend WithEvents Summary_Col_2 As DataGridViewTextBoxColumn
    Friend WithEvents Work_Col_0 As DataGridViewTextBoxColumn
    Friend WithEvents Work_Col_1 As DataGridViewTextBoxColumn
End Class
