Public Class LiveUpdateTests

    Private Const Proxy As String = "http://127.0.0.1:8765"

    ''' <summary>
    ''' The update server: python's http.server on this machine, reached as the program's proxy, so
    ''' that http://bravelor.example/x is the path http:/bravelor.example/x of its folder.
    ''' </summary>
    Private Shared Function Serve(version As String) As Process
        Dim root = IO.Path.Combine(IO.Path.GetTempPath(), "wulf3-update-" & Guid.NewGuid().ToString("N"))
        Dim folder = IO.Directory.CreateDirectory(IO.Path.Combine(root, "http:", "bravelor.example", "software", "download", "WULF3"))
        IO.File.WriteAllText(IO.Path.Combine(folder.FullName, "Version.txt"), version)
        Return UI.StartServer($"-m http.server --bind 127.0.0.1 --directory {root} 8765", 8765)
    End Function

    ''' <summary>Clicks LiveUpdate and closes its dialog, returning the dialog's message.</summary>
    Private Shared Function LiveUpdate(main As WULF3.frm_Main) As String
        Dim message As String = Nothing
        UI.Expect(Sub(dialog)
                      message = CType(dialog, WULF3.frm_LiveUpdate).lbl_msg.Text
                      dialog.Close()
                  End Sub)
        main.btn_LiveUpdate.PerformClick()
        Return message
    End Function

    <Fact>
    Public Sub LiveUpdateReportsAnUnreachableServerThenComparesTheServersVersionWithTheProgramsOnTheNextClicks()
        Environment.SetEnvironmentVariable("http_proxy", Proxy)
        UI.UseHost()
        UI.Run(Sub()
                   Dim main = UI.StartMain()
                   Dim messages = UI.ExpectMessages(2)
                   main.btn_LiveUpdate.PerformClick()
                   Assert.StartsWith("インターネットに接続されていないか", messages(0))
                   Assert.StartsWith("サーバーからバージョン情報を取得できませんでした。", messages(1))
                   Assert.True(WULF3.My.Forms.frm_LiveUpdate.IsExistError)
               End Sub)

        ' The same session: a check after a failed one starts with no error.
        For Each test In {("3.0.0.1000", False, "最新版（Ver. 3.0.0.1000）をお使いです。"), ("3.0.0.1001", True, "アップデートできます。")}
            Using server = Serve(test.Item1)
                Try
                    UI.Run(Sub()
                               Dim message = LiveUpdate(WULF3.My.Forms.frm_Main)
                               Assert.Equal(test.Item2, WULF3.My.Forms.frm_LiveUpdate.IsExistNewVersion)
                               Assert.False(WULF3.My.Forms.frm_LiveUpdate.IsExistError)
                               Assert.StartsWith(test.Item3, message)
                           End Sub)
                Finally
                    server.Kill()
                    server.WaitForExit()
                End Try
            End Using
        Next
    End Sub

End Class
