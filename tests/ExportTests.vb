Imports Microsoft.Win32

''' <summary>
''' Exports the loaded history grid as CSV, XML and HTML, then reads the files back. SelectedPath is
''' set in the registry first, so every file lands in a fresh temporary folder. A first round with
''' no format chosen must give one message and write nothing.
''' </summary>
Public Class ExportTests

    ''' <summary>Chooses a format in the export dialog, exports, and accepts the folder dialog.</summary>
    Private Shared Sub Export(main As WULF3.frm_Main, format As Func(Of WULF3.frm_Export, RadioButton))
        ' The first handler picks the format and exports; the second gets the folder dialog and
        ' presses its AcceptButton to confirm the folder.
        UI.Expect(Sub(dialog)
                      format(CType(dialog, WULF3.frm_Export)).Checked = True
                      CType(dialog, WULF3.frm_Export).btn_Export.PerformClick()
                  End Sub,
                  Sub(folderDialog) CType(folderDialog.AcceptButton, Button).PerformClick())
        UI.ExpectMessages(1)
        main.btn_Export.PerformClick()
    End Sub

    <Fact>
    Public Sub ExportWritesTheGridAsCsvXmlAndHtmlInTheRememberedFolder()
        UI.UseHost()
        ' A GUID-named folder keeps runs apart, so each WULF3_* pattern below matches exactly the
        ' one file that Single() requires.
        Dim folder = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "wulf3-export-" & Guid.NewGuid().ToString("N"))).FullName
        UI.Run(Sub()
                   Dim main = UI.StartMain()
                   UI.GetHistory(main)
                   Registry.CurrentUser.OpenSubKey(UI.RegistryKey, True).SetValue("SelectedPath", folder)

                   Dim messages As List(Of String) = Nothing
                   UI.Expect(Sub(dialog)
                                 messages = UI.ExpectMessages(1)
                                 CType(dialog, WULF3.frm_Export).btn_Export.PerformClick()
                                 dialog.Close()
                             End Sub)
                   main.btn_Export.PerformClick()
                   Assert.Equal("エクスポートする形式を選択してください。", messages.Single())
                   Assert.Empty(IO.Directory.GetFiles(folder))

                   Export(main, Function(dialog) dialog.rbt_CSV)
                   Export(main, Function(dialog) dialog.rbt_XML)
                   Export(main, Function(dialog) dialog.rbt_HTML)
               End Sub)

        Dim csv = IO.File.ReadAllLines(IO.Directory.GetFiles(folder, "WULF3_*.csv").Single())
        Assert.Equal("KB_ID,Date,SB_ID,Severity,Title,Description,URL,Size", csv(0))
        Assert.Equal("KB890830,2023/10/12 (Thu),,,Windows Malicious Software Removal Tool x64 - v5.118 (KB890830),MSRT,https://support.microsoft.com/kb/890830,63457280", csv(1))
        ' Ten lines are the header plus the nine grid rows.
        Assert.Equal(10, csv.Length)

        Dim lines = Xml.Linq.XDocument.Load(IO.Directory.GetFiles(folder, "WULF3_*.xml").Single()).Root.Elements("Line").ToList()
        Assert.Equal(9, lines.Count)
        Assert.Equal("KB5031356", lines(1).Element("KB_ID").Value)
        ' The XML keeps the grid's comma-grouped size, while the CSV line above holds the bare
        ' number 63457280.
        Assert.Equal("834,512,896", lines(1).Element("Size").Value)

        Dim html = IO.File.ReadAllText(IO.Directory.GetFiles(folder, "WULF3_*.html").Single())
        Assert.Contains("<tr><td>KB_ID</td><td>Date</td>", html)
        Assert.Contains("<tr><td>KB890830</td><td>2023/10/12&nbsp;(Thu)</td><td>&nbsp;</td>", html)
        ' Splitting on <tr> gives one more part than there are rows, so subtracting one counts
        ' ten: header plus nine.
        Assert.Equal(10, html.Split({"<tr>"}, StringSplitOptions.None).Length - 1)
    End Sub

End Class
