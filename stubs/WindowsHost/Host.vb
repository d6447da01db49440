' Stand-in for the Windows host: every answer of the stand-ins in this folder comes from one XML
' file, named by the environment variable WINDOWS_HOST, else windows-host.xml beside the program.
Friend Module Host

    Friend Function Elements(name As String) As IEnumerable(Of XElement)
        Dim file As String = Environment.GetEnvironmentVariable("WINDOWS_HOST")
        If String.IsNullOrEmpty(file) Then
            file = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "windows-host.xml")
        End If
        Return XDocument.Load(file).Root.Elements(name)
    End Function

    Friend Function Text(element As XElement, name As String) As String
        Return CStr(element.Attribute(name))
    End Function

End Module
