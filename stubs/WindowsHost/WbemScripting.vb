' Stand-in for WMI scripting (WbemScripting.SWbemLocator): ExecQuery("Select * From <class>")
' answers the host file's elements of that class.
Imports System.Runtime.InteropServices

Namespace WbemScripting

    <ProgId("WbemScripting.SWbemLocator")>
    Public Class SWbemLocator
        Public Function ConnectServer() As SWbemServices
            Return New SWbemServices()
        End Function
    End Class

    Public Class SWbemServices
        Public Function ExecQuery(query As String) As List(Of SWbemObject)
            Dim className As String = query.Split(" "c).Last()
            Return Host.Elements(className).Select(Function(element) New SWbemObject(element)).ToList()
        End Function
    End Class

    ''' <summary>A Win32_QuickFixEngineering instance.</summary>
    Public Class SWbemObject
        Public ReadOnly Property HotFixID As String
        Public ReadOnly Property Caption As String
        Public ReadOnly Property Description As String
        Public ReadOnly Property ServicePackInEffect As String
        Public ReadOnly Property InstalledOn As String
        Public ReadOnly Property InstalledBy As String
        Public ReadOnly Property Status As String

        Friend Sub New(element As XElement)
            HotFixID = Host.Text(element, "HotFixID")
            Caption = Host.Text(element, "Caption")
            Description = Host.Text(element, "Description")
            ServicePackInEffect = Host.Text(element, "ServicePackInEffect")
            InstalledOn = If(Host.Text(element, "InstalledOn"), "")
            InstalledBy = Host.Text(element, "InstalledBy")
            Status = Host.Text(element, "Status")
        End Sub
    End Class

End Namespace
