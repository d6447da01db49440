Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports Microsoft.Win32

''' <summary>
''' Runs the program's forms for the tests on one UI thread, starts the main window as the program
''' does, and answers the modal windows and message boxes that a step opens.
''' </summary>
Friend Module UI

    Friend Const RegistryKey As String = "Software\Microsoft\JaltazoWlf3"
    Private ReadOnly work As New Concurrent.BlockingCollection(Of Action)()
    Private ReadOnly answers As New Queue(Of Action(Of Form))()
    Private uiThread As Thread

    ''' <summary>Runs a test's steps on the UI thread; a modal window nobody expected fails it.</summary>
    Friend Sub Run(steps As Action)
        If uiThread Is Nothing Then
            uiThread = New Thread(Sub()
                                      For Each item In work.GetConsumingEnumerable()
                                          item()
                                      Next
                                  End Sub)
            uiThread.SetApartmentState(ApartmentState.STA)
            uiThread.IsBackground = True
            uiThread.Start()
            AddHandler AppDomain.CurrentDomain.DomainUnload, Sub()
                                                                 Run(AddressOf CloseForms)
                                                                 work.CompleteAdding()
                                                             End Sub
        End If
        Dim failure As ExceptionDispatchInfo = Nothing
        Using done As New ManualResetEventSlim()
            work.Add(Sub()
                         Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture
                         Dim unexpected As New List(Of String)()
                         Dim seen As New HashSet(Of Form)()
                         Dim timer As New Windows.Forms.Timer() With {.Interval = 50}
                         AddHandler timer.Tick,
                             Sub()
                                 Dim open = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal AndAlso f.Visible).ToList()
                                 seen.IntersectWith(open)
                                 For Each form In open.Where(Function(f) seen.Add(f)).ToList()
                                     AddHandler form.FormClosed, Sub() seen.Remove(form)
                                     If answers.Count > 0 Then
                                         ' Answered outside the tick, so that the timer still ticks in a window the answer opens.
                                         Dim answer = answers.Dequeue()
                                         form.BeginInvoke(Sub() answer(form))
                                     Else
                                         unexpected.Add(form.Text & ": " & MessageText(form))
                                         form.Close()
                                     End If
                                 Next
                             End Sub
                         timer.Start()
                         Try
                             answers.Clear()
                             steps()
                             Assert.Empty(unexpected)
                             Assert.Empty(answers)
                         Catch ex As Exception
                             failure = ExceptionDispatchInfo.Capture(ex)
                         Finally
                             timer.Dispose()
                             done.Set()
                         End Try
                     End Sub)
            If Not done.Wait(TimeSpan.FromMinutes(2)) Then
                Throw New TimeoutException("Still open: " & String.Join(", ", Application.OpenForms.Cast(Of Form)().Select(Function(f) f.Name & If(f.Modal, " (modal)", ""))))
            End If
        End Using
        failure?.Throw()
    End Sub

    ''' <summary>Answers the next modal windows, in the order they open.</summary>
    Friend Sub Expect(ParamArray handlers As Action(Of Form)())
        For Each handler In handlers
            answers.Enqueue(handler)
        Next
    End Sub

    ''' <summary>Closes the next message boxes, keeping their texts.</summary>
    Friend Function ExpectMessages(count As Integer) As List(Of String)
        Dim texts As New List(Of String)()
        For i = 1 To count
            Expect(Sub(box)
                       texts.Add(MessageText(box))
                       box.Close()
                   End Sub)
        Next
        Return texts
    End Function

    ''' <summary>The text of a message box (Mono's MessageBoxForm keeps it in msgbox_text).</summary>
    Friend Function MessageText(box As Form) As String
        Return CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(box))
    End Function

    ''' <summary>Points the Windows host stand-in at a host file written for the test.</summary>
    Friend Sub UseHost(Optional file As String = "host.xml")
        Environment.SetEnvironmentVariable("WINDOWS_HOST", IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, file))
    End Sub

    ''' <summary>Clicks 履歴取得 and lets the update search's worker finish.</summary>
    Friend Sub GetHistory(main As WULF3.frm_Main)
        main.btn_Get_History.PerformClick()
        While main.BackgroundWorker1.IsBusy
            Application.DoEvents()
        End While
    End Sub

    ''' <summary>Clicks a menu item as the user does, which raises its menu's ItemClicked.</summary>
    Friend Sub Click(item As ToolStripItem)
        GetType(ToolStrip).GetMethod("OnItemClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(item.Owner, {New ToolStripItemClickedEventArgs(item)})
    End Sub

    ''' <summary>The texts of a grid's column, row by row.</summary>
    Friend Function Column(grid As DataGridView, index As Integer) As String()
        Return grid.Rows.Cast(Of DataGridViewRow)().Select(Function(row) Convert.ToString(row.Cells(index).Value)).ToArray()
    End Function

    ''' <summary>The KB IDs of a grid's shown rows.</summary>
    Friend Function Shown(grid As DataGridView) As String()
        Return grid.Rows.Cast(Of DataGridViewRow)().Where(Function(row) row.Visible).Select(Function(row) CStr(row.Cells(0).Value)).ToArray()
    End Function

    ''' <summary>Writes a host file of these elements (with the OS of host.xml) and points the stand-in at it.</summary>
    Friend Sub WriteHost(elements As String)
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "wulf3-test-host.xml")
        Dim os = Xml.Linq.XDocument.Load(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "host.xml")).Root.Element("Win32_OperatingSystem")
        IO.File.WriteAllText(file, "<WindowsHost>" & os.ToString() & elements & "</WindowsHost>")
        Environment.SetEnvironmentVariable("WINDOWS_HOST", file)
    End Sub

    ''' <summary>Starts a server of Debian's python3 and waits until it takes connections on the port.</summary>
    Friend Function StartServer(arguments As String, port As Integer) As Process
        Dim server = Process.Start(New ProcessStartInfo("/usr/bin/python3", arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        For attempt = 1 To 50
            Try
                Using New Net.Sockets.TcpClient("127.0.0.1", port)
                End Using
                Exit For
            Catch ex As Net.Sockets.SocketException
                Threading.Thread.Sleep(200)
            End Try
        Next
        Return server
    End Function

    Friend Function HistoryFolder() As String
        Return IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "AppData", "Local", "WULF3")
    End Function

    ''' <summary>Disposes the program's forms, as a new start of the program has none.</summary>
    Private Sub CloseForms()
        For Each form In GetType(WULF3.My.MyProject.MyForms).GetProperties()
            If GetType(WULF3.My.MyProject.MyForms).GetField("m_" & form.Name).GetValue(WULF3.My.Forms) IsNot Nothing Then
                form.SetValue(WULF3.My.Forms, Nothing)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Starts the main window as the program does. With firstRun, the registry key, the saved
    ''' history and the row height of earlier starts are gone first.
    ''' </summary>
    Friend Function StartMain(Optional firstRun As Boolean = True) As WULF3.frm_Main
        CloseForms()
        If firstRun Then
            Registry.CurrentUser.DeleteSubKeyTree(RegistryKey, False)
            If IO.Directory.Exists(HistoryFolder()) Then IO.Directory.Delete(HistoryFolder(), True)
            WULF3.My.Settings.dgv_row_height = 0
        End If
        ' The pointer rests in the screen's corner, where no hover text of the window changes labels.
        Cursor.Position = Drawing.Point.Empty
        WULF3.My.Forms.frm_Main.Show()
        Application.DoEvents()
        Return WULF3.My.Forms.frm_Main
    End Function

End Module
