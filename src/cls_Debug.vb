' Holds debugging helpers for the main form's grids and update search results. One lays out all
' three grids stacked in equal thirds of their panel. Another writes each found update's
' properties to the debug output, and a third saves dgv_WUA as a comma-separated file in a folder
' the user picks. All of them read frm_Main, and the export keeps its file name, writer and line
' buffer in fields of frm_Export. Option Compare Text makes string comparisons in this file
' case-insensitive.
Option Compare Text

Public Class cls_Debug
    Inherits WULF3.frm_Main

    ''' <summary>
    ''' Dock is cleared on each grid because Location and size are ignored while a control is
    ''' docked. For example, a panel 600 pixels high gives each grid 200 pixels, with tops at 0, 200
    ''' and 400.
    ''' </summary>
    Public Sub prc_DGV_BalancedDisplay()
        Try
            Dim int_Pnl_H As Integer = frm_Main.pnl_DataGridView.Height
            Dim int_Pnl_W As Integer = frm_Main.pnl_DataGridView.Width
            With frm_Main.dgv_WMI
                .Visible = True
                .Dock = DockStyle.None
                .Location = New Point(0, 0)
                .Height = CInt(int_Pnl_H / 3)
                .Width = int_Pnl_W
            End With
            With frm_Main.dgv_WUA
                .Visible = True
                .Dock = DockStyle.None
                .Location = New Point(0, CInt(int_Pnl_H / 3))
                .Height = CInt(int_Pnl_H / 3)
                .Width = int_Pnl_W
            End With
            With frm_Main.dgv_WSH
                .Visible = True
                .Dock = DockStyle.None
                .Location = New Point(0, CInt(int_Pnl_H / 3 * 2))
                .Height = CInt(int_Pnl_H / 3)
                .Width = int_Pnl_W
            End With
        Catch ex As Exception
            ' Any exception is shown in a message box and not rethrown, so the caller carries on
            ' with whatever layout was applied up to that point.
            MessageBox.Show("prc_DGV_BalancedDisplay" & vbCr & "excepton" & vbCr & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Walks frm_Main.UpdateSearchResult.Updates and writes one block per update, separated by
    ''' dashed lines. Debug.WriteLine output appears only in builds with DEBUG defined.
    ''' </summary>
    Public Sub prc_Get_All_properties_WUA()
        For Each oUpdate As WUApiLib.IUpdate In frm_Main.UpdateSearchResult.Updates
            Debug.WriteLine("--------------------------")
            Debug.WriteLine("AutoSelectOnWebSites = " & oUpdate.AutoSelectOnWebSites)
            Debug.WriteLine("CanRequireSource = " & oUpdate.CanRequireSource)
            Debug.WriteLine("Deadline = " & oUpdate.Deadline)
            Debug.WriteLine("DeploymentAction = " & oUpdate.DeploymentAction)
            Debug.WriteLine("Description = " & oUpdate.Description)
            Debug.WriteLine("DownloadPriority = " & oUpdate.DownloadPriority)
            Debug.WriteLine("EulaText = " & oUpdate.EulaText)
            Debug.WriteLine("HandlerID = " & oUpdate.HandlerID)
            Debug.WriteLine("InstallationBehavior.RebootBehavior = " & oUpdate.InstallationBehavior.RebootBehavior)
            Debug.WriteLine("IsBeta = " & oUpdate.IsBeta)
            Debug.WriteLine("IsDownloaded = " & oUpdate.IsDownloaded)
            Debug.WriteLine("IsHidden = " & oUpdate.IsHidden)
            Debug.WriteLine("IsInstalled = " & oUpdate.IsInstalled)
            Debug.WriteLine("IsMandatory = " & oUpdate.IsMandatory)
            Debug.WriteLine("IsUninstallable = " & oUpdate.IsUninstallable)
            ' Only the first KB article ID is written here, and only the first info URL below, each
            ' only when there is one.
            If oUpdate.KBArticleIDs.Count > 0 Then Debug.WriteLine("KBArticleIDs = " & oUpdate.KBArticleIDs(0))
            ' Languages and SecurityBulletinIDs are written in full, one line per entry, unlike
            ' the first-only KB and URL fields.
            For Each language As Object In oUpdate.Languages
                Debug.WriteLine("Languages = " & language)
            Next
            Debug.WriteLine("LastDeploymentChangeTime = " & oUpdate.LastDeploymentChangeTime)
            Debug.WriteLine("MaxDownloadSize = " & oUpdate.MaxDownloadSize)
            Debug.WriteLine("MinDownloadSize = " & oUpdate.MinDownloadSize)
            If oUpdate.MoreInfoUrls.Count > 0 Then Debug.WriteLine("MoreInfoUrls = " & oUpdate.MoreInfoUrls(0))
            Debug.WriteLine("MsrcSeverity = " & oUpdate.MsrcSeverity)
            Debug.WriteLine("RecommendedCpuSpeed = " & oUpdate.RecommendedCpuSpeed)
            Debug.WriteLine("RecommendedHardDiskSpace = " & oUpdate.RecommendedHardDiskSpace)
            Debug.WriteLine("RecommendedMemory = " & oUpdate.RecommendedMemory)
            Debug.WriteLine("ReleaseNotes = " & oUpdate.ReleaseNotes)
            For Each securityBulletin As Object In oUpdate.SecurityBulletinIDs
                Debug.WriteLine("SecurityBulletinIDs = " & securityBulletin)
            Next

            Debug.WriteLine("SupportUrl = " & oUpdate.SupportUrl)
            Debug.WriteLine("Title = " & oUpdate.Title)
            Debug.WriteLine("Type = " & oUpdate.Type)
            Debug.WriteLine("UninstallationNotes = " & oUpdate.UninstallationNotes)
        Next
        Debug.WriteLine("--------------------------")
    End Sub

    ''' <summary>
    ''' Writes dgv_WUA to degug_WUA.csv in the chosen folder as UTF-16 text, replacing any file of
    ''' that name; a cancelled dialog writes nothing. The first line holds column Names rather than
    ''' header text, and each later line holds one grid row.
    ''' </summary>
    Public Sub prc_Export_WUA_to_CSV()
        '//
        '//　デバッグ用、ファイル名：degug_WUA.csv　※禁止語にて保存したい時に使う
        '//
        With frm_Export
            Dim intData As Integer
            ' intCol and intData record the column and row being processed, so both catch blocks
            ' can name where the failure happened.
            Dim intCol As Integer
            '///
            '///　日本語エクスポート
            '///
            Dim paramResultOfDlg As DialogResult = .FolderBrowserDialog1.ShowDialog()
            If paramResultOfDlg = DialogResult.OK Then
                .ExportFileName = .FolderBrowserDialog1.SelectedPath & "\degug_WUA.csv"
                .TextFile = New System.IO.StreamWriter(.ExportFileName, False, System.Text.Encoding.Unicode)
                .TextLine = ""
                Try
                    '///
                    '///　１行目：カラム名
                    '///
                    For intC As Integer = 0 To frm_Main.dgv_WUA.ColumnCount - 1
                        intCol = intC
                        ' The last column gets no trailing comma, so three columns a, b and c give
                        ' the line a,b,c.
                        If intC = (frm_Main.dgv_WUA.ColumnCount - 1) Then
                            .TextLine &= frm_Main.dgv_WUA.Columns(intC).Name
                        Else
                            .TextLine &= frm_Main.dgv_WUA.Columns(intC).Name & ","
                        End If
                    Next
                    .TextFile.WriteLine(.TextLine)
                Catch ex As Exception
                    ' A failure in the header line is only reported, and the data rows are still
                    ' attempted.
                    MessageBox.Show("① ■■ 例外発生：デバッグ用" & vbCr &
                                    "［frm_Export］prc_Export_WUA_to_CSV：" & vbCr _
                                  & "列名=" & frm_Main.dgv_WUA.Columns(intCol).Name & "：" & vbCr _
                                  & ex.Message)
                End Try
                '//
                '//　テスト用、デバッグ出力
                '//
                Debug.WriteLine("■■ デバッグ用 ［frm_Export］：prc_Export_WUA_to_CSV：dgv_WUA 行数=" & CStr(frm_Main.dgv_WUA.RowCount) & ", 列数=" & CStr(frm_Main.dgv_WUA.ColumnCount))
                Try
                    '///
                    '///　２行目～：データ行
                    '///
                    For intR As Integer = 0 To frm_Main.dgv_WUA.RowCount - 1
                        .TextLine = ""
                        intData = intR
                        For intC As Integer = 0 To frm_Main.dgv_WUA.ColumnCount - 1
                            intCol = intC
                            ' A DBNull or empty cell becomes an empty field.
                            If IsDBNull(frm_Main.dgv_WUA.Item(intC, intR).Value) Then
                                .cellData = ""
                            Else
                                .cellData = Convert.ToString(frm_Main.dgv_WUA.Item(intC, intR).Value)
                            End If
                            ' Fields are not quoted, so commas are removed to keep each row's
                            ' field count fixed; a value of 1,024 is written as 1024.
                            .cellData = Replace(.cellData, ",", "")
                            Select Case intC
                                Case (frm_Main.dgv_WUA.ColumnCount - 1)
                                    .TextLine &= .cellData
                                Case Else
                                    .TextLine &= .cellData & ","
                            End Select
                        Next
                        .TextFile.WriteLine(.TextLine)
                    Next
                    ' The writer is closed only here or in the catch below, so the file stays open
                    ' until the loop finishes or fails.
                    .TextFile.Close()
                    .TextFile.Dispose()
                Catch ex As Exception
                    ' On a failure, Close flushes the rows written so far, and they stay in the
                    ' file.
                    .TextFile.Close()
                    MessageBox.Show("② ■■ 例外発生：デバッグ用" & vbCr &
                                    "［frm_Export］prc_Export_WUA_to_CSV：" & vbCr _
                                  & "行=" & intData.ToString() & ",  列名=" & frm_Main.dgv_WUA.Columns(intCol).Name & "：" & vbCr _
                                  & ex.Message)
                End Try
            End If
        End With
    End Sub

End Class
