' Copies the main form's eight-column grid into a hidden local grid when this form loads. On the
' export button, it writes that grid to a timestamped CSV, XML or HTML file in a folder the user
' picks. The chosen folder is read from, and written back to, a SelectedPath value under the
' current-user registry subkey named by frm_Main.regSubKeyValue, so the dialog reopens at the last
' folder, and at the Desktop the first time. The routines share state through form fields: the
' click handler sets ExportFileName and SelectedFormat before each writer and the message routine
' run, and the XML path refills Col_0 to Col_7 for every row. Column names with every Exp_ removed
' serve as CSV headers, XML element names and HTML header cells.
Option Compare Text

Imports System.Xml
Imports Microsoft.Win32

Public Class frm_Export
    '-----------------------------------------------------------------
    ' フォーム変数
    '-----------------------------------------------------------------
    Private regkey As RegistryKey
    ''' <summary>
    ''' Last folder chosen in the dialog, loaded from the registry before the dialog opens and saved
    ''' back after OK.
    ''' </summary>
    Private mySelectedPath As String
    ''' <summary>
    ''' Full output path, built as folder, backslash, fixed prefix, a yyMMdd_HHmm timestamp and an
    ''' extension, so two exports in the same minute and format share one name; prc_DispMsg also
    ''' opens this path.
    ''' </summary>
    Public ExportFileName As String
    ''' <summary>
    ''' Format label (CSV, XML or HTML) that prc_DispMsg shows in its completion message.
    ''' </summary>
    Private SelectedFormat As String
    '-----------------------------------------------------------------
    ' 出力変数（CSV用）
    '-----------------------------------------------------------------
    Public TextFile As IO.StreamWriter
    ''' <summary>
    ''' Line being built by the CSV writer, reset to empty before the header and before each data
    ''' row.
    ''' </summary>
    Public TextLine As String
    ''' <summary>
    ''' One CSV field after DBNull handling and comma removal.
    ''' </summary>
    Public cellData As String
    '-----------------------------------------------------------------
    ' 出力変数（XML用）
    '-----------------------------------------------------------------
    Private xmlWtr As XmlTextWriter
    ''' <summary>
    ''' Col_0 to Col_7 hold the current row's eight cell values as strings for the XML writer,
    ''' refilled by prc_XML_Null_Handling before each Line element is written.
    ''' </summary>
    Private Col_0 As String
    Private Col_1 As String
    Private Col_2 As String
    Private Col_3 As String
    Private Col_4 As String
    Private Col_5 As String
    Private Col_6 As String
    Private Col_7 As String

#Region "フォームイベント"
    ''' <summary>
    ''' Copies every row of frm_Main.dgv_WSH into dgv_Export, cell by cell for columns 0 to 7; the
    ''' export routines read only dgv_Export. Clearing first keeps a reload from appending duplicate
    ''' rows, and both grids need at least eight columns for the indexing to work.
    ''' </summary>
    Private Sub frm_Export_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' エクスポート準備
        dgv_Export.Visible = False
        dgv_Export.Rows.Clear()
        ' wsh_dgv→dgv_Export設定
        For row As Integer = 0 To frm_Main.dgv_WSH.RowCount - 1
            With frm_Main
                ' The added row takes index row, so the indexed assignments below fill it.
                dgv_Export.Rows.Add()
                dgv_Export(0, row).Value = .dgv_WSH(0, row).Value
                dgv_Export(1, row).Value = .dgv_WSH(1, row).Value
                dgv_Export(2, row).Value = .dgv_WSH(2, row).Value
                dgv_Export(3, row).Value = .dgv_WSH(3, row).Value
                dgv_Export(4, row).Value = .dgv_WSH(4, row).Value
                dgv_Export(5, row).Value = .dgv_WSH(5, row).Value
                dgv_Export(6, row).Value = .dgv_WSH(6, row).Value
                dgv_Export(7, row).Value = .dgv_WSH(7, row).Value
            End With
        Next

    End Sub

#End Region

#Region "ボタン制御"
    '-----------------------------------------------------------------
    ' エクスポート実行ボタン押下処理
    '-----------------------------------------------------------------
    Private Sub btn_Export_Click(sender As Object, e As EventArgs) _
        Handles btn_Export.Click

        ' With no format chosen the handler warns and stops before any registry access or folder
        ' dialog.
        If rbt_CSV.Checked = False AndAlso rbt_XML.Checked = False AndAlso _
            rbt_HTML.Checked = False Then
            MessageBox.Show("エクスポートする形式を選択してください。", "WULF3")
            Exit Sub
        End If

        ' Resets the highlight that MouseEnter set.
        btn_Export.BackColor = Color.Gainsboro
        'エクスポート先フォルダ選択
        Call prc_Read_Registry_SelectedFolder()
        With FolderBrowserDialog1
            .Description = "エクスポート先のフォルダーを選択してください。"
            .ShowNewFolderButton = True
            .SelectedPath = mySelectedPath
        End With
        ' Only OK continues, and Cancel writes nothing; on OK the form closes, the handler keeps
        ' running, and the new folder is stored so the next export starts there.
        If FolderBrowserDialog1.ShowDialog() = _
            Windows.Forms.DialogResult.OK Then
            Me.Close()
            mySelectedPath = FolderBrowserDialog1.SelectedPath
            Call prc_Write_Registry_SelectedFolder()
        Else
            Exit Sub
        End If

        ' Each format has its own block, and the names differ only in extension, so a folder
        ' C:\Out gives C:\Out\ followed by the prefix, the timestamp and .csv.
        If rbt_CSV.Checked = True Then
            SelectedFormat = "CSV"
            ExportFileName = _
                mySelectedPath & "\" & _
                "WULF3_" & _
                Format(Now, "yyMMdd_HHmm") & _
                ".csv"
            ' ExportFileName and SelectedFormat must be set before these calls, because the writer
            ' and prc_DispMsg both read them from the fields.
            Call prc_Export_CSV()
            Call prc_DispMsg()
        End If
        If rbt_XML.Checked = True Then
            SelectedFormat = "XML"
            ExportFileName = _
                mySelectedPath & "\" & _
                "WULF3_" & _
                Format(Now, "yyMMdd_HHmm") & _
                ".xml"
            Call prc_Export_XML()
            Call prc_DispMsg()
        End If
        If rbt_HTML.Checked = True Then
            SelectedFormat = "HTML"
            ExportFileName = _
                mySelectedPath & "\" & _
                "WULF3_" & _
                Format(Now, "yyMMdd_HHmm") & _
                ".html"
            Call prc_Export_HTML()
            Call prc_DispMsg()
        End If

    End Sub

#End Region

#Region "サブルーチン"

    '-----------------------------------------------------------------
    ' エクスポート処理CSV
    '-----------------------------------------------------------------
    Private Sub prc_Export_CSV()
        ' CSV形式でファイル出力
        TextFile = New _
            IO.StreamWriter(ExportFileName, False, _
                            System.Text.Encoding.UTF8) ' UTF8出力

        ' 一行目の列名ヘッダの書き込み
        TextLine = ""
        ' Header line: each column name has every Exp_ removed (case-insensitively, through
        ' CompareMethod.Text), and the names are joined by commas with none after the last, so
        ' names Exp_A and Exp_B give A,B.
        For i As Integer = 0 To dgv_Export.ColumnCount - 1
            If i = dgv_Export.ColumnCount - 1 Then
                TextLine &= Replace(dgv_Export.Columns(i).Name, "Exp_", "", _
                                        1, , CompareMethod.Text)
            Else
                TextLine &= Replace(dgv_Export.Columns(i).Name, "Exp_", "", _
                                        1, , CompareMethod.Text) & ","
            End If
        Next
        ' The writer opened with append False, so it overwrites an existing file of the same name,
        ' and Encoding.UTF8 puts a byte order mark before this first line.
        TextFile.WriteLine(TextLine)

        ' 二行目以降のデータ書き込み
        For r As Integer = 0 To dgv_Export.RowCount - 1
            TextLine = ""
            For c As Integer = 0 To dgv_Export.ColumnCount - 1
                ' DBNull cells become empty fields; any other value is converted to String by the
                ' assignment.
                If IsDBNull(dgv_Export(c, r).Value) Then
                    cellData = ""
                Else
                    ' Fields are written unquoted, so every comma is removed from the value to
                    ' keep the column count fixed; 1,234 is written as 1234.
                    cellData = dgv_Export(c, r).Value
                    ' 既存の文字列から余計な半角カンマを全部除去
                    cellData = Replace(cellData, ",", "", _
                                           1, , CompareMethod.Text)
                End If

                ' 列の数だけループにて、カンマを要素に連結していく
                Select Case c
                    ' Only the last column index gets no trailing comma, so cells a, b and c
                    ' produce a,b,c.
                    Case dgv_Export.ColumnCount - 1
                        TextLine &= cellData
                    Case Else
                        TextLine &= cellData & ","
                End Select
            Next
            ' カンマ区切りのテキストを行に書き込み
            TextFile.WriteLine(TextLine)
        Next
        ' Close flushes the buffered text to disk before the file can be opened from prc_DispMsg.
        TextFile.Close()
        TextFile.Dispose()

    End Sub

    '-----------------------------------------------------------------
    ' エクスポート処理XML
    '-----------------------------------------------------------------
    Private Sub prc_Export_XML()

        ' Builds a Windows_Update root holding one Line element per grid row, each with eight
        ' children named after the columns (Exp_ removed) whose text is the cell value;
        ' WriteString escapes markup characters, and WriteStartDocument(True) writes a declaration
        ' with standalone set to yes. Any existing file is overwritten.
        xmlWtr = New XmlTextWriter(ExportFileName, System.Text.Encoding.UTF8)
        'Xml書き込み開始 
        xmlWtr.WriteStartDocument(True)
        '整形して書き込む 
        xmlWtr.Formatting = Formatting.Indented
        xmlWtr.Indentation = 4

        'ルートタグ 
        xmlWtr.WriteStartElement("Windows_Update")
        '
        For int_Line As Integer = 0 To dgv_Export.RowCount - 1
            'Null対応
            prc_XML_Null_Handling(int_Line)
            'Windows_updateタグ内に"Line"を作成する 
            xmlWtr.WriteStartElement("Line")
            '値の書き込み
            sub_CreateNode(Col_0, Col_1, Col_2, Col_3, Col_4, Col_5, _
                           Col_6, Col_7, xmlWtr)
            'Lineを閉じる 
            xmlWtr.WriteEndElement() '閉じるタグ 
        Next

        'ルートを閉じる 
        xmlWtr.WriteEndElement()

        'Xml書き込み終了
        xmlWtr.WriteEndDocument()
        'バッファをフラッシュ
        xmlWtr.Flush()
        '閉じる 
        xmlWtr.Close()
        xmlWtr.Dispose()

    End Sub

    '-----------------------------------------------------------------
    ' エクスポート処理XML用 Null対応
    '-----------------------------------------------------------------
    Private Sub prc_XML_Null_Handling(ByVal myRow As Integer)

        ' Turns DBNull cells into empty strings and converts other values to String on assignment,
        ' filling the shared Col_0 to Col_7 fields that prc_Export_XML passes on; myRow must be a
        ' valid row index of dgv_Export.
        If IsDBNull(dgv_Export(0, myRow).Value) Then
            Col_0 = ""
        Else
            Col_0 = dgv_Export(0, myRow).Value
        End If
        If IsDBNull(dgv_Export(1, myRow).Value) Then
            Col_1 = ""
        Else
            Col_1 = dgv_Export(1, myRow).Value
        End If
        If IsDBNull(dgv_Export(2, myRow).Value) Then
            Col_2 = ""
        Else
            Col_2 = dgv_Export(2, myRow).Value
        End If
        If IsDBNull(dgv_Export(3, myRow).Value) Then
            Col_3 = ""
        Else
            Col_3 = dgv_Export(3, myRow).Value
        End If
        If IsDBNull(dgv_Export(4, myRow).Value) Then
            Col_4 = ""
        Else
            Col_4 = dgv_Export(4, myRow).Value
        End If
        If IsDBNull(dgv_Export(5, myRow).Value) Then
            Col_5 = ""
        Else
            Col_5 = dgv_Export(5, myRow).Value
        End If
        If IsDBNull(dgv_Export(6, myRow).Value) Then
            Col_6 = ""
        Else
            Col_6 = dgv_Export(6, myRow).Value
        End If
        If IsDBNull(dgv_Export(7, myRow).Value) Then
            Col_7 = ""
        Else
            Col_7 = dgv_Export(7, myRow).Value
        End If

    End Sub

    '-----------------------------------------------------------------
    ' サブルーチン　独自タグを作成する 
    '-----------------------------------------------------------------
    Private Sub sub_CreateNode(ByVal col_0 As String, _
                               ByVal col_1 As String, ByVal col_2 As String, _
                               ByVal col_3 As String, ByVal col_4 As String, _
                               ByVal col_5 As String, ByVal col_6 As String, _
                               ByVal col_7 As String, _
                               ByVal writer As XmlTextWriter)

        'タグ名 
        xmlWtr.WriteStartElement(Replace( _
                                    dgv_Export.Columns(0).Name, "Exp_", "", _
                                    1, , CompareMethod.Text))
        '値 
        xmlWtr.WriteString(col_0)
        'タグを閉じる 
        xmlWtr.WriteEndElement()

        'タグ名 
        xmlWtr.WriteStartElement(Replace( _
                                    dgv_Export.Columns(1).Name, "Exp_", "", _
                                    1, , CompareMethod.Text))
        '値 
        xmlWtr.WriteString(col_1)
        'タグを閉じる 
        xmlWtr.WriteEndElement()

        'タグ名 
        xmlWtr.WriteStartElement(Replace( _
                                    dgv_Export.Columns(2).Name, "Exp_", "", _
                                    1, , CompareMethod.Text))
        '値 
        xmlWtr.WriteString(col_2)
        'タグを閉じる 
        xmlWtr.WriteEndElement()

        'タグ名 
        xmlWtr.WriteStartElement(Replace( _
                                    dgv_Export.Columns(3).Name, "Exp_", "", _
                                    1, , CompareMethod.Text))
        '値 
        xmlWtr.WriteString(col_3)
        'タグを閉じる 
        xmlWtr.WriteEndElement()

        'タグ名 
        xmlWtr.WriteStartElement(Replace( _
                                    dgv_Export.Columns(4).Name, "Exp_", "", _
                                    1, , CompareMethod.Text))
        '値 
        xmlWtr.WriteString(col_4)
        'タグを閉じる 
        xmlWtr.WriteEndElement()

        'タグ名 
        xmlWtr.WriteStartElement(Replace( _
                                    dgv_Export.Columns(5).Name, "Exp_", "", _
                                    1, , CompareMethod.Text))
        '値 
        xmlWtr.WriteString(col_5)
        'タグを閉じる 
        xmlWtr.WriteEndElement()

        'タグ名 
        xmlWtr.WriteStartElement(Replace( _
                                    dgv_Export.Columns(6).Name, "Exp_", "", _
                                    1, , CompareMethod.Text))
        '値 
        xmlWtr.WriteString(col_6)
        'タグを閉じる 
        xmlWtr.WriteEndElement()

        'タグ名 
        xmlWtr.WriteStartElement(Replace( _
                                    dgv_Export.Columns(7).Name, "Exp_", "", _
                                    1, , CompareMethod.Text))
        '値 
        xmlWtr.WriteString(col_7)
        'タグを閉じる 
        xmlWtr.WriteEndElement()

    End Sub

    '-----------------------------------------------------------------
    ' エクスポート処理HTML
    '-----------------------------------------------------------------
    Private Sub prc_Export_HTML()
        ' Any existing file is overwritten, and the UTF-8 output matches the charset that the meta
        ' tag below declares.
        TextFile = _
            New IO.StreamWriter(ExportFileName, False, _
                                System.Text.Encoding.GetEncoding("UTF-8"))
        'ファイルヘッダ部                         
        TextFile.WriteLine("<html>")
        TextFile.WriteLine("<head>")
        ' Each meta tag is split across two WriteLine calls, which HTML allows because whitespace,
        ' line breaks included, may separate attributes inside a tag.
        TextFile.WriteLine("<meta http-equiv=""Content-Language"" ")
        TextFile.WriteLine("content=""ja"">")
        TextFile.WriteLine("<meta http-equiv=""Content-Type"" ")
        TextFile.WriteLine("content=""text/html;charset=UTF-8"">")
        TextFile.WriteLine("<meta name=""author"" content=""prilavo (bravelor)"">")
        '***TITLE(必要に応じて変更してください)
        TextFile.WriteLine("<title>WULF3 (Windows Update List & File) by Bravelor</title>")
        TextFile.WriteLine("</head>")
        TextFile.WriteLine("<body>")
        ' Border 1 and cellspacing 0 make adjacent cell borders touch; one tr follows per grid
        ' row, with the column names as the first row.
        TextFile.WriteLine("<table border=""1"" cellspacing=""0"" ")
        TextFile.WriteLine("style=""table-layout:auto;"">")

        ' dataGridViewの列書き込み
        TextFile.Write("<tr>")
        For c As Integer = 0 To dgv_Export.ColumnCount - 1
            ' Header cell text is the column name with every Exp_ removed.
            Dim str As String = Replace(dgv_Export.Columns(c).Name, "Exp_", "", 1, , CompareMethod.Text)
            If str = "" Then
                str = " "
            End If
            '実体参照への変換
            str = str.Replace("&", "&amp;")
            ' The & replacement just above must run before these, or the & inside &lt; and &gt;
            ' would itself become &amp;; a<b ends as a&lt;b.
            str = str.Replace("<", "&lt;")
            str = str.Replace(">", "&gt;")
            ' Every space becomes a non-breaking space, so cell text does not wrap at spaces. An
            ' empty value was turned into one space above, so it ends up as "&nbsp;" and the cell
            ' still draws its border.
            str = str.Replace(" ", "&nbsp;")
            TextFile.Write("<td>")
            TextFile.Write(str)
            TextFile.Write("</td>")
        Next
        TextFile.Write("</tr>")
        ' Each table row is closed and followed by CR LF, so the file has one tr per text line.
        TextFile.Write(vbCrLf)

        'dataGridViewの内容書き込み
        For r As Integer = 0 To dgv_Export.RowCount - 1
            TextFile.Write("<tr>")
            For c As Integer = 0 To dgv_Export.ColumnCount - 1
                Dim str As String = ""
                ' Data cells are checked for Nothing rather than DBNull and converted with
                ' ToString; a DBNull cell yields an empty string, which becomes a single space and
                ' then &nbsp;.
                If dgv_Export.Item(c, r).Value IsNot Nothing Then
                    str = dgv_Export.Item(c, r).Value.ToString()
                End If
                If str = "" Then
                    str = " "
                End If
                '実体参照への変換
                str = str.Replace("&", "&amp;")
                str = str.Replace("<", "&lt;")
                str = str.Replace(">", "&gt;")
                ' Uses the same conversion as the header row, so the value A & B becomes
                ' A&nbsp;&amp;&nbsp;B.
                str = str.Replace(" ", "&nbsp;")
                TextFile.Write("<td>")
                TextFile.Write(str)
                TextFile.Write("</td>")
            Next
            TextFile.Write("</tr>")
            TextFile.Write(vbCrLf)
        Next

        ' フッタ部書き込み
        TextFile.WriteLine("</table>")
        TextFile.WriteLine("</body>")
        TextFile.WriteLine("</html>")
        ' Close flushes the footer and releases the file before prc_DispMsg offers to open it.
        TextFile.Close()
        TextFile.Dispose()
    End Sub
    '-----------------------------------------------------------------
    ' メッセージ表示処理
    '-----------------------------------------------------------------
    Private Sub prc_DispMsg()
        Dim myText As String
        ' Message lines are separated by vbCr, with blank lines between the path, the format
        ' sentence and the prompt.
        myText = _
                ExportFileName & vbCr & vbCr & _
                SelectedFormat & " 形式でエクスポートしました。" & vbCr & vbCr & _
                "ファイルを開きますか？"
        ' Yes starts Process1 with the exported path as its FileName; No returns without doing
        ' anything.
        If MessageBox.Show(myText, "WULF3", _
                           MessageBoxButtons.YesNo, _
                           MessageBoxIcon.Question, _
                           MessageBoxDefaultButton.Button1) = _
                           Windows.Forms.DialogResult.Yes Then
            Process1.StartInfo.FileName = ExportFileName
            Process1.Start() 'ファイルを開く
        End If

    End Sub
    '-----------------------------------------------------------------
    ' エクスポート先フォルダレジストリから参照
    '-----------------------------------------------------------------
    Private Sub prc_Read_Registry_SelectedFolder()
        '前回選択したフォルダーの読込
        regkey = _
            Registry.CurrentUser.OpenSubKey( _
                                            frm_Main.regSubKeyValue, _
                                            True)
        ' Subkey absent: create it and seed SelectedPath with the user's Desktop folder, where the
        ' dialog then opens.
        If regkey Is Nothing Then
            regkey = _
                Registry.CurrentUser.CreateSubKey(frm_Main.regSubKeyValue)
            mySelectedPath = _
                Environment.GetFolderPath( _
                    Environment.SpecialFolder.DesktopDirectory)
            regkey.SetValue("SelectedPath", mySelectedPath)
        Else
            ' Subkey present: use the stored SelectedPath value.
            mySelectedPath = regkey.GetValue("SelectedPath")
        End If
        ' The key is closed in both branches, so the field holds no open key once this returns.
        regkey.Close()
    End Sub
    '-----------------------------------------------------------------
    ' エクスポート先フォルダをレジストリに追記
    '-----------------------------------------------------------------
    Private Sub prc_Write_Registry_SelectedFolder()
        ' Opens the subkey for writing, and the key is closed at the end of the routine.
        regkey = Registry.CurrentUser.OpenSubKey( _
                                            frm_Main.regSubKeyValue, _
                                            True)
        Dim regkey0 As RegistryKey
        ' CreateSubKey opens the subkey if it exists or creates it, and returns a writable key
        ' that receives the new folder.
        regkey0 = _
            Registry.CurrentUser.CreateSubKey(frm_Main.regSubKeyValue)
        regkey0.SetValue("SelectedPath", mySelectedPath)
        regkey0.Close()
        regkey.Close()
    End Sub
#End Region

#Region "ボタンカラー制御"
    ''' <summary>
    ''' Hover highlight: yellow on enter, Gainsboro again on leave or on click.
    ''' </summary>
    Private Sub btn_Export_MouseEnter(sender As Object, e As EventArgs) _
        Handles btn_Export.MouseEnter
        btn_Export.BackColor = Color.Yellow
    End Sub

    Private Sub btn_Export_MouseLeave(sender As Object, e As EventArgs) _
        Handles btn_Export.MouseLeave
        btn_Export.BackColor = Color.Gainsboro
    End Sub
    ''' <summary>
    ''' Each format radio button is yellow while checked and WhiteSmoke otherwise; the XML and HTML
    ''' handlers below follow the same rule.
    ''' </summary>
    Private Sub rbt_CSV_CheckedChanged(sender As Object, e As EventArgs) _
        Handles rbt_CSV.CheckedChanged
        If rbt_CSV.Checked = True Then
            rbt_CSV.BackColor = Color.Yellow
        Else
            rbt_CSV.BackColor = Color.WhiteSmoke
        End If
    End Sub
    Private Sub rbt_XML_CheckedChanged(sender As Object, e As EventArgs) _
        Handles rbt_XML.CheckedChanged
        If rbt_XML.Checked = True Then
            rbt_XML.BackColor = Color.Yellow
        Else
            rbt_XML.BackColor = Color.WhiteSmoke
        End If
    End Sub

    Private Sub rbt_HTML_CheckedChanged(sender As Object, e As EventArgs) _
        Handles rbt_HTML.CheckedChanged
        If rbt_HTML.Checked = True Then
            rbt_HTML.BackColor = Color.Yellow
        Else
            rbt_HTML.BackColor = Color.WhiteSmoke
        End If
    End Sub
#End Region

End Class
