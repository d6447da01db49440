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
                                 For Each form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal AndAlso f.Visible AndAlso seen.Add(f)).ToList()
                                     If answers.Count > 0 Then
                                         answers.Dequeue()(form)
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
            done.Wait()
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

    ''' <summary>The texts of a grid's column, row by row.</summary>
    Friend Function Column(grid As DataGridView, index As Integer) As String()
        Return grid.Rows.Cast(Of DataGridViewRow)().Select(Function(row) Convert.ToString(row.Cells(index).Value)).ToArray()
    End Function

    Friend Function HistoryFolder() As String
        Return IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "AppData", "Local", "WULF3")
    End Function

    ''' <summary>
    ''' Starts the main window as the program does. With firstRun, the registry key, the saved
    ''' history and the row height of earlier starts are gone first.
    ''' </summary>
    Friend Function StartMain(Optional firstRun As Boolean = True) As WULF3.frm_Main
        For Each form In GetType(WULF3.My.MyProject.MyForms).GetProperties()
            If GetType(WULF3.My.MyProject.MyForms).GetField("m_" & form.Name).GetValue(WULF3.My.Forms) IsNot Nothing Then
                form.SetValue(WULF3.My.Forms, Nothing)
            End If
        Next
        If firstRun Then
            Registry.CurrentUser.DeleteSubKeyTree(RegistryKey, False)
            If IO.Directory.Exists(HistoryFolder()) Then IO.Directory.Delete(HistoryFolder(), True)
            WULF3.My.Settings.dgv_row_height = 0
        End If
        WULF3.My.Forms.frm_Main.Show()
        Application.DoEvents()
        Return WULF3.My.Forms.frm_Main
    End Function

End Module
