' Lets the user save two preferences to a registry subkey under the current user, and saves the
' history grid frm_Main.dgv_WSH to a CSV file and loads it back. The subkey is opened through the
' shared frm_Main.regkey, which each method opens and closes itself. prc_Output_History writes
' every grid cell as a quoted field. prc_Get_Privious_History reads that file back into the grid,
' marks uninstalled rows, fills sort column 17, sorts the grid and reports the result in
' frm_Main's bottom label. Option Compare Text makes the string comparisons below
' case-insensitive.
Option Compare Text

Imports System.IO
Imports Microsoft.Win32

Public Class frm_Settings

    ''' <summary>
    ''' Set only by btn_Save_Click; Public so other code can read the choice made here.
    ''' </summary>
    Public is_Save_Column_Status As Boolean

    ''' <summary>
    ''' FileName_with_Path, the reader, the writer and the two string buffers are shared by the read
    ''' and write procedures, and each procedure sets them afresh.
    ''' </summary>
    Dim FileName_with_Path As String
    Dim Input_TextFile As Microsoft.VisualBasic.FileIO.TextFieldParser
    Dim Output_TextFile As StreamWriter
    Dim TextLine As String = ""
    Dim cellData As String = ""

    Private Sub frm_Settings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' btn_Save_Click opens the subkey without a Nothing check, so it relies on this call
        ' having created the subkey.
        Call prc_Check_Desktop_Shortcut()
        ' Only the history checkbox is loaded. The column checkbox keeps the state that
        ' cls_ContextMenu.prc_Get_Registry_Column_Status read from the registry at start.
        If frm_Main.is_Save_History = True Then
            chk_Save_History.Checked = True
        Else
            chk_Save_History.Checked = False
        End If
    End Sub

    Sub prc_Check_Desktop_Shortcut()

        ' Opened writable; returns Nothing when the subkey does not exist yet, which marks a first
        ' run.
        frm_Main.regkey = Registry.CurrentUser.OpenSubKey(frm_Main.regSubKeyValue, True)
        If frm_Main.regkey Is Nothing Then
            ' On the first run the subkey is created and filled with default values, and the
            ' in-memory history flag is set to match.
            frm_Main.regkey = Registry.CurrentUser.CreateSubKey(frm_Main.regSubKeyValue)
            ' レジストリキーがまだ作成されていない場合
            frm_Main.regkey.SetValue("Desktop_ShortCut", "Auto")        'デスクトップショートカットを作成するかどうか
            frm_Main.regkey.SetValue("Location_Main_X", Location.X)     'メインフォームを表示する画面上のＸ座標
            frm_Main.regkey.SetValue("Location_Main_Y", Location.Y)     'メインフォームを表示する画面上のＹ座標
            frm_Main.regkey.SetValue("Size_Main_W", 940)                'メインフォームの横幅
            frm_Main.regkey.SetValue("Size_Main_H", 600)                'メインフォームの高さ
            frm_Main.regkey.SetValue("Save_History", "True")            '履歴を保存していたかどうか
            frm_Main.is_Save_History = True                             'frm_Maniに知らせるためのフラグ
            frm_Main.regkey.SetValue("dgv_Search_Mode", "OverWrite")            '履歴の保存方法
        End If

        ' Runs in both branches, so frm_Main.regkey is left closed and any later user must reopen
        ' it.
        frm_Main.regkey.Close()

    End Sub

    Private Sub btn_Save_Click(sender As Object, e As EventArgs) Handles btn_Save.Click

        ' The flags are stored as the strings "True" and "False", not as registry numbers, which
        ' matches the defaults written above.
        frm_Main.regkey = Registry.CurrentUser.OpenSubKey(frm_Main.regSubKeyValue, True)

        If chk_Save_History.Checked = True Then
            'チェックボックスにチェックが入っている時は履歴を保存することにする
            frm_Main.is_Save_History = True
            frm_Main.regkey.SetValue("Save_History", "True")
        Else
            frm_Main.is_Save_History = False
            frm_Main.regkey.SetValue("Save_History", "False")
        End If

        If chk_Save_Column_Status.Checked = True Then
            is_Save_Column_Status = True
            frm_Main.regkey.SetValue("Save_Column_Status", "True")
        Else
            is_Save_Column_Status = False
            frm_Main.regkey.SetValue("Save_Column_Status", "False")
        End If

        frm_Main.regkey.Close()
        Me.Close()

    End Sub

    Private Sub btn_Cancel_Click(sender As Object, e As EventArgs) Handles btn_Cancel.Click
        Me.Close()
    End Sub

    Sub prc_Get_Privious_History()


        Dim UserFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)
        Dim MyDocFolder As String = UserFolder & "\AppData\Local\WULF3"
        FileName_with_Path = MyDocFolder & "\dgv_WSH.csv"

        ' With no saved file, a notice is shown and the grid and the Search and Export buttons are
        ' left unchanged.
        If Not File.Exists(FileName_with_Path) Then
            frm_Main.lbl_Msg_Bottom.Location = New Point(20, 8)
            frm_Main.lbl_Msg_Bottom.Text = "【注意】　長く使われているＰＣでは履歴の取得に時間がかかります。お茶でも飲みながらお待ちください。"
            frm_Main.lbl_Msg_Bottom.BackColor = Color.Yellow
            Exit Sub
        End If

        ' rowIndex counts from zero, so it matches each newly added row only when the grid starts
        ' empty.
        Dim rowIndex As Integer = 0
        Dim columnIndex As Integer = 0

        ' The parser strips the surrounding quotes that prc_Output_History adds around every
        ' field.
        Input_TextFile = New Microsoft.VisualBasic.FileIO.TextFieldParser(FileName_with_Path)

        'CSV形式（カンマ区切り）であることを指定
        Input_TextFile.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
        Input_TextFile.SetDelimiters(",")
        Dim CurrentRow As String()

        Do While Not Input_TextFile.EndOfData
            CurrentRow = Input_TextFile.ReadFields()
            'frm_MainのdgvのRowを追加する
            frm_Main.dgv_WSH.Rows.Add()

            Dim CurrentField As String
            ' Fields fill the columns left to right, and columnIndex is reset after each row.
            For Each CurrentField In CurrentRow
                frm_Main.dgv_WSH(columnIndex, rowIndex).Value = CurrentField
                columnIndex += 1
            Next

            ' Column 1 is compared with the uninstalled marker; under Option Compare Text, letter
            ' case is ignored.
            If frm_Main.dgv_WSH(1, rowIndex).Value = frm_Main.cons_Uninstalled Then
                frm_Main.dgv_WSH(1, rowIndex).Style.ForeColor = Color.Red
                For i = 0 To frm_Main.dgv_WSH.ColumnCount - 1
                    frm_Main.dgv_WSH(i, rowIndex).Style.BackColor = Color.Pink
                Next
            End If

            'ソート用の列に値をコピーしておく
            frm_Main.dgv_WSH(17, rowIndex).Value = frm_Main.dgv_WSH(0, rowIndex).Value & " " & frm_Main.dgv_WSH(1, rowIndex).Value

            columnIndex = 0
            rowIndex += 1

        Loop

        Input_TextFile.Close()

        ' Sorting happens once, after all rows are loaded, so rowIndex stays valid inside the
        ' loop.
        frm_Main.dgv_WSH.Sort(frm_Main.dgv_WSH.Columns(1), System.ComponentModel.ListSortDirection.Descending)
        Call frm_Main.prc_Display_RowNumber()

        If frm_Main.dgv_WSH.RowCount = 0 Then
            frm_Main.lbl_Msg_Bottom.Text = "取得された履歴はありません。"
        Else
            Call frm_Main.prc_Read_Registry_ElapseTime()
            Dim UpdateDate As Object
            ' Characters 0–3, 4–5 and 6–7 of History_Date become the year, month and day; a value
            ' shorter than eight characters makes Substring throw.
            UpdateDate = frm_Main.History_Date.Substring(0, 4) & "年" & frm_Main.History_Date.Substring(4, 2) & "月" & frm_Main.History_Date.Substring(6, 2) & "日"
            frm_Main.lbl_Msg_Bottom.Text = UpdateDate & " に取得された履歴です［所要時間：" & frm_Main.ElapseTime & "］" & "（" & frm_Main.dgv_WSH.RowCount.ToString & " 件）"
        End If

        ' When the progress bar is showing, the label is moved right of it with a 40-pixel gap.
        If Not frm_Main.ProgressBar1.Visible Then
            frm_Main.lbl_Msg_Bottom.Location = New Point(20, 8)
        Else
            frm_Main.lbl_Msg_Bottom.Location = New Point(frm_Main.ProgressBar1.Width + 40, 8)
        End If

        frm_Main.btn_Search.Enabled = True
        frm_Main.btn_Export.Enabled = True

    End Sub

    Public Sub prc_Output_History()
        Dim UserFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)
        Dim MyDocFolder As String = UserFolder & "\AppData\Local\WULF3"
        ' Creating the folder first keeps the StreamWriter from failing on a missing directory.
        If Not System.IO.Directory.Exists(MyDocFolder) Then
            System.IO.Directory.CreateDirectory(MyDocFolder)
        End If

        FileName_with_Path = MyDocFolder & "\dgv_WSH.csv"

        ' False overwrites any previous file; Encoding.UTF8 writes a byte-order mark at the start.
        Output_TextFile = New System.IO.StreamWriter(FileName_with_Path, False, System.Text.Encoding.UTF8)

        For iRowCount = 0 To frm_Main.dgv_WSH.RowCount - 1
            TextLine = ""
            For iColumnCount = 0 To frm_Main.dgv_WSH.ColumnCount - 1
                ' DBNull and Nothing both become an empty field; in VB, Case Nothing also matches
                ' an empty string.
                If IsDBNull(frm_Main.dgv_WSH(iColumnCount, iRowCount).Value) Then
                    cellData = ""
                Else

                    cellData = frm_Main.dgv_WSH(iColumnCount, iRowCount).Value
                    Select Case cellData
                        Case Nothing
                            cellData = ""

                        Case Else
                            ' Double quotes inside a cell become single quotes, so a field never
                            ' holds a bare quote, and reloading gives apostrophes.
                            cellData = cellData.Replace("""", "'") 'ダブルクォートはシングルクォートに置換
                    End Select
                End If
                cellData = """" & cellData & """"

                ' Only the last column has no comma after it, so two cells a and b give "a","b".
                Select Case iColumnCount
                    Case frm_Main.dgv_WSH.ColumnCount - 1
                        TextLine = TextLine & cellData
                    Case Else
                        TextLine = TextLine & cellData & ","
                End Select

            Next
            Output_TextFile.WriteLine(TextLine)
        Next
        Output_TextFile.Close()

    End Sub

    ''' <summary>
    ''' The two buttons turn yellow under the mouse and go back to yellow-green when it leaves.
    ''' </summary>
    Private Sub btn_Save_MouseEnter(sender As Object, e As EventArgs) Handles btn_Save.MouseEnter
        btn_Save.BackColor = Color.Yellow
    End Sub

    Private Sub btn_Save_MouseLeave(sender As Object, e As EventArgs) Handles btn_Save.MouseLeave
        btn_Save.BackColor = Color.YellowGreen
    End Sub

    Private Sub btn_Cancel_MouseEnter(sender As Object, e As EventArgs) Handles btn_Cancel.MouseEnter
        btn_Cancel.BackColor = Color.Yellow
    End Sub

    Private Sub btn_Cancel_MouseLeave(sender As Object, e As EventArgs) Handles btn_Cancel.MouseLeave
        btn_Cancel.BackColor = Color.YellowGreen
    End Sub

End Class
