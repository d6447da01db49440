Option Compare Text
Imports System.IO
Imports System.Text
Imports System.Net

Public Class frm_LiveUpdate
    ''' <summary>
    ''' Set to 9 only when Load finds no connection; no other path here assigns it.
    ''' </summary>
    Public ReturnCode As Integer
    Public AppName As String
    Public AppFolder As String
    Public AppVersionPC As String
    Public AppDownloadURI As String
    Public AppVersionURI As String
    Public AppHistoryURI As String
    ''' <summary>
    ''' Must be set before the form loads, normally through prc_Check_Connection; if it stays False,
    ''' Load only reports that there is no connection.
    ''' </summary>
    Public IsConnectedYes As Boolean
    Public IsExistNewVersion As Boolean
    Public IsExistError As Boolean = False
    ''' <summary>
    ''' Set True only after the new executable has downloaded, just before the form closes.
    ''' </summary>
    Public IsRestart As Boolean = False
    ''' <summary>
    ''' One WebClient is shared by the version download and the executable download.
    ''' </summary>
    Private client As New WebClient
    ''' <summary>
    ''' Holds the raw server text, line breaks included; only the parse attempt trims it, and Load
    ''' shows it untrimmed.
    ''' </summary>
    Private str_Server_Version As String
    Private StreamReader_Text As StreamReader


    ''' <summary>
    ''' Must run before the form loads, because Load builds the caption from AppName and
    ''' prc_Compare_Version reads the folder and URIs set here.
    ''' </summary>
    Public Sub prc_Initialize_Variables()
        AppName = "WULF3"
        AppFolder = My.Application.Info.DirectoryPath
        AppVersionPC = My.Application.Info.Version.ToString
        AppVersionURI = "http://bravelor.example/software/download/WULF3/Version.txt"
        AppDownloadURI = "http://bravelor.example/software/download/WULF3/WULF3.exe"
        AppHistoryURI = "http://bravelor.example/software/history/history_WULF3.html"
        Debug.WriteLine("AppName         = " & AppName & Chr(13) _
                & "AppFolder       = " & AppFolder & Chr(13) _
                & "AppVersionPC    = " & AppVersionPC & Chr(13) _
                & "AppDownloadURI  = " & AppDownloadURI & Chr(13) _
                & "AppVersionURI   = " & AppVersionURI & Chr(13) _
                & "AppHistoryURI   = " & AppHistoryURI)
    End Sub

    Private Sub frm_LiveUpdate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = AppName & " LiveUpdate"
        ' インターネット接続可能な場合　フラグ値　IsConnectedYes = TURE
        If IsConnectedYes = True Then
            ' prc_Compare_Version sets IsExistError and IsExistNewVersion, and the checks below
            ' read them in that order, so an error takes priority over the version result.
            Call prc_Compare_Version()
            If IsExistError = True Then
                lbl_msg.Text = "サーバーからバージョン情報を取得できませんでした。"
            ElseIf IsExistNewVersion = True Then  '最新版が存在する場合
                lbl_msg.Text = "アップデートできます。" & Chr(13) & "［実行］ボタンをクリックしてください。"
                lbl_Version.Text = "現在 ver. " & AppVersionPC & Chr(13) & "最新 ver. " & str_Server_Version
                btn_Close.BackColor = Color.Gainsboro
                btn_Execute_Update.Enabled = True
                btn_Execute_Update.BackColor = Color.YellowGreen
                btn_Execute_Update.Focus()
            Else
                lbl_msg.Text = "最新版（Ver. " & AppVersionPC & "）をお使いです。" & Chr(13) & "アップデートする必要はありません。"
                lbl_Version.Text = ""
                btn_Execute_Update.Enabled = False
                btn_Execute_Update.BackColor = Color.Gainsboro
                btn_Close.BackColor = Color.YellowGreen
                btn_Close.Focus()
            End If
        Else
            ReturnCode = 9 'インターネット未接続
            lbl_msg.Text = "インターネットに接続していません。"
        End If
    End Sub

    ''' <summary>
    ''' Downloads the version text to a temporary file in the application folder, reads it, deletes
    ''' it, and sets the flags and the Execute button from the comparison.
    ''' </summary>
    Public Sub prc_Compare_Version()
        IsExistError = False
        Try
            ' On failure the method exits before the read, so the old str_Server_Version and
            ' IsExistNewVersion are left unchanged.
            client.DownloadFile(AppVersionURI, AppFolder & "\Version.txt")
        Catch e As Exception
            MessageBox.Show("サーバーからバージョン情報を取得できませんでした。" & Chr(13) _
                           & "北窓舎にご連絡ください。", AppName)
            btn_Execute_Update.Enabled = False
            IsExistError = True
            Exit Sub
        End Try
        StreamReader_Text = New StreamReader(AppFolder & "\Version.txt", Encoding.Default)
        str_Server_Version = StreamReader_Text.ReadToEnd
        StreamReader_Text.Close()
        File.Delete(AppFolder & "\Version.txt")  '一時ファイルバージョン情報テキストを削除

        Dim ver_Server As Version = Nothing
        Dim ver_PC As Version = Nothing
        Dim IsServerNewer As Boolean
        If Version.TryParse(Trim(str_Server_Version), ver_Server) AndAlso Version.TryParse(AppVersionPC, ver_PC) Then
            IsServerNewer = ver_Server > ver_PC
        Else
            ' This fallback is a string comparison under Option Compare Text, so "1.10" > "1.9" is
            ' False, since the character "1" sorts before "9".
            IsServerNewer = str_Server_Version > AppVersionPC
        End If

        If IsServerNewer Then 'バージョンがサーバーの方が上なら
            IsExistNewVersion = True
            btn_Execute_Update.Enabled = True
        Else 'バージョンが同じまたはローカルの方が上なら
            IsExistNewVersion = False
            btn_Execute_Update.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Swaps the executable by renaming WULF3.exe to WULF3_Old.exe and downloading a new WULF3.exe,
    ''' and restores the old file if the download throws.
    ''' </summary>
    Private Sub btn_Execute_Update_Click(sender As Object, e As EventArgs) Handles btn_Execute_Update.Click
        btn_Execute_Update.Enabled = False

        ' A leftover WULF3_Old.exe must be removed first, because RenameFile throws when the
        ' target name already exists.
        If File.Exists(AppFolder & "\WULF3_Old.exe") Then
            File.Delete(AppFolder & "\WULF3_Old.exe")  '旧バージョンが残っている場合は削除
        End If
        '旧バージョンのリネーム
        My.Computer.FileSystem.RenameFile(AppFolder & "\WULF3.exe", "WULF3_Old.exe")
        'ダウンロード
        Try
            client.DownloadFile(AppDownloadURI, AppFolder & "\WULF3.exe")
        Catch ex As Exception
            ' A partly written download is deleted first, so the rename below does not collide
            ' with an existing WULF3.exe.
            If File.Exists(AppFolder & "\WULF3.exe") Then File.Delete(AppFolder & "\WULF3.exe")
            My.Computer.FileSystem.RenameFile(AppFolder & "\WULF3_Old.exe", "WULF3.exe")  '旧バージョンを戻す
            MessageBox.Show("最新版をダウンロードできませんでした。" & Chr(13) _
                            & "北窓舎にご連絡ください。" & Chr(13) _
                            & ex.Message)
            IsExistError = True
            Exit Sub
        End Try
        MessageBox.Show("ライブアップデートが完了しました。" & Chr(13) _
                        & AppName & " を自動的に再起動します。")
        IsRestart = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows the history page in the application's default browser form, which keeps its state
    ''' between openings.
    ''' </summary>
    Private Sub btn_History_Click(sender As Object, e As EventArgs) Handles btn_History.Click
        'Web閲覧
        With My.Forms.frm_WebBrowser
            .Text = AppName & " Lightweight Browser"
            ' Blanks any page left from an earlier opening before the history URI loads.
            .WebBrowser1.Navigate("about:blank")
            .WebBrowser1.Navigate(New Uri(AppHistoryURI))  'リンク先をセット
            .lbl_URI.Text = AppName
        End With
        My.Forms.frm_WebBrowser.ShowDialog()
    End Sub

    Private Sub btn_Close_Click(sender As Object, e As EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' When the first check fails, the user is asked to retry; each Yes waits one second and checks
    ''' again, and the loop ends on success or on No.
    ''' </summary>
    Public Sub prc_Check_Connection()
        If fnc_IsInternetConnected() = True Then
            IsConnectedYes = True
        Else
            Do Until IsConnectedYes = True
                If MessageBox.Show("インターネットに接続されていないか、あるいは" & Chr(13) _
                                   & "サーバーとの接続に時間がかかっている可能性があります。" & Chr(13) _
                                   & "再試行しますか？", AppName, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    Threading.Thread.Sleep(1000)
                    If fnc_IsInternetConnected() = True Then IsConnectedYes = True 'インターネット接続されている場合
                Else
                    IsConnectedYes = False
                    Exit Do
                End If
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Sends a HEAD request to the site, so no page body is downloaded, and treats any exception as
    ''' not connected.
    ''' </summary>
    Public Shared Function fnc_IsInternetConnected() As Boolean
        Dim url As String = "http://bravelor.example" 'WebサイトのURL
        Dim request As System.Net.HttpWebRequest = Nothing
        Dim response As System.Net.HttpWebResponse = Nothing
        Try
            request = DirectCast(WebRequest.Create(url), System.Net.HttpWebRequest)
            request.Method = "HEAD"
            response = DirectCast(request.GetResponse(), System.Net.HttpWebResponse)
            Return True
        Catch
            Return False
        Finally
            ' Runs on both the success and failure paths; response is still Nothing when
            ' GetResponse threw.
            If Not response Is Nothing Then response.Close()
        End Try
    End Function

    Private Sub btn_History_MouseEnter(sender As Object, e As EventArgs) Handles btn_History.MouseEnter
        btn_History.BackColor = Color.Yellow
    End Sub

    Private Sub btn_History_MouseLeave(sender As Object, e As EventArgs) Handles btn_History.MouseLeave
        ' Leave handlers always set fixed colors, whatever color Load gave the button.
        btn_History.BackColor = Color.LightGreen
    End Sub

    Private Sub btn_Execute_Update_MouseEnter(sender As Object, e As EventArgs) Handles btn_Execute_Update.MouseEnter
        btn_Execute_Update.BackColor = Color.Yellow
    End Sub

    Private Sub btn_Execute_Update_MouseLeave(sender As Object, e As EventArgs) Handles btn_Execute_Update.MouseLeave
        btn_Execute_Update.BackColor = Color.YellowGreen
    End Sub

    Private Sub btn_Close_MouseEnter(sender As Object, e As EventArgs) Handles btn_Close.MouseEnter
        btn_Close.BackColor = Color.Yellow
    End Sub

    Private Sub btn_Close_MouseLeave(sender As Object, e As EventArgs) Handles btn_Close.MouseLeave
        btn_Close.BackColor = Color.YellowGreen
    End Sub

End Class
