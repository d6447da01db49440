Public Class LiveUpdateTests

    Private Const Proxy As String = "http://127.0.0.1:8765"

    ''' <summary>
    ''' Runs the steps while the update server serves this Version.txt (none for Nothing) and no
    ''' WULF3.exe: python's http.server on this machine, reached as the program's proxy, so that
    ''' http://bravelor.example/x is the path http:/bravelor.example/x of its folder.
    ''' </summary>
    Private Shared Sub Serving(version As String, steps As Action)
        Dim root = IO.Path.Combine(IO.Path.GetTempPath(), "wulf3-update-" & Guid.NewGuid().ToString("N"))
        Dim folder = IO.Directory.CreateDirectory(IO.Path.Combine(root, "http:", "bravelor.example", "software", "download", "WULF3"))
        If version IsNot Nothing Then IO.File.WriteAllText(IO.Path.Combine(folder.FullName, "Version.txt"), version)
        Using server = UI.StartServer($"-m http.server --bind 127.0.0.1 --directory {root} 8765", 8765)
            Try
                UI.Run(steps)
            Finally
                server.Kill()
                server.WaitForExit()
            End Try
        End Using
    End Sub

    ''' <summary>Clicks LiveUpdate, lets the dialog's step run and closes it, returning its message.</summary>
    Private Shared Function LiveUpdate(Optional inDialog As Action(Of WULF3.frm_LiveUpdate) = Nothing) As String
        Dim message As String = Nothing
        UI.Expect(Sub(dialog)
                      message = CType(dialog, WULF3.frm_LiveUpdate).lbl_msg.Text
                      inDialog?.Invoke(CType(dialog, WULF3.frm_LiveUpdate))
                      dialog.Close()
                  End Sub)
        WULF3.My.Forms.frm_Main.btn_LiveUpdate.PerformClick()
        Return message
    End Function

    <Fact>
    Public Sub LiveUpdateStopsWhenTheUserGivesUpOnTheConnectionThenComparesTheServersVersionWithTheProgramsOnTheNextClicks()
        Environment.SetEnvironmentVariable("http_proxy", Proxy)
        UI.UseHost()
        UI.Run(Sub()
                   Dim main = UI.StartMain()
                   Dim messages = UI.ExpectMessages(1)
                   main.btn_LiveUpdate.PerformClick()
                   Assert.StartsWith("インターネットに接続されていないか", messages(0))
                   Assert.False(WULF3.My.Forms.frm_LiveUpdate.IsConnectedYes)
               End Sub)

        ' The same session: a failed version check, then checks that start with no error.
        Serving(Nothing, Sub()
                             Dim messages = UI.ExpectMessages(1)
                             WULF3.My.Forms.frm_Main.btn_LiveUpdate.PerformClick()
                             Assert.StartsWith("サーバーからバージョン情報を取得できませんでした。", messages(0))
                             Assert.True(WULF3.My.Forms.frm_LiveUpdate.IsExistError)
                         End Sub)
        Serving("3.0.0.1000", Sub()
                                  Assert.StartsWith("最新版（Ver. 3.0.0.1000）をお使いです。", LiveUpdate())
                                  Assert.False(WULF3.My.Forms.frm_LiveUpdate.IsExistNewVersion)
                                  Assert.False(WULF3.My.Forms.frm_LiveUpdate.IsExistError)
                              End Sub)
        ' 実行 fails, as the server has no WULF3.exe, and the program's file is put back.
        Serving("3.0.0.1001", Sub()
                                  Dim failure As List(Of String) = Nothing
                                  Assert.StartsWith("アップデートできます。", LiveUpdate(Sub(dialog)
                                                                                        failure = UI.ExpectMessages(1)
                                                                                        dialog.btn_Execute_Update.PerformClick()
                                                                                    End Sub))
                                  Assert.StartsWith("最新版をダウンロードできませんでした。", failure.Single())
                                  Dim folder = WULF3.My.Forms.frm_LiveUpdate.AppFolder
                                  Assert.True(IO.File.Exists(IO.Path.Combine(folder, "WULF3.exe")))
                                  Assert.False(IO.File.Exists(IO.Path.Combine(folder, "WULF3_Old.exe")))
                              End Sub)
    End Sub

End Class
