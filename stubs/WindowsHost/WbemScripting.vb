' Stand-in for WMI scripting (WbemScripting.SWbemLocator): ExecQuery("Select * From <class>")
' answers the host file's elements of that class.
Imports System.Runtime.InteropServices

Namespace WbemScripting

    ''' <summary>
    ''' ExecQuery takes the query's last space-separated word as the class, so a query ending in a
    ''' WHERE clause reads the wrong elements here, where WMI would filter by it.
    ''' </summary>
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

    ''' <summary>A Win32_QuickFixEngineering instance; a property the host file leaves out is null (DBNull).</summary>
    Public Class SWbemObject
        Public ReadOnly Property HotFixID As Object
        Public ReadOnly Property Caption As Object
        Public ReadOnly Property Description As Object
        Public ReadOnly Property ServicePackInEffect As Object
        Public ReadOnly Property InstalledOn As Object
        Public ReadOnly Property InstalledBy As Object
        Public ReadOnly Property Status As Object

        Friend Sub New(element As XElement)
            HotFixID = Value(element, "HotFixID")
            Caption = Value(element, "Caption")
            Description = Value(element, "Description")
            ServicePackInEffect = Value(element, "ServicePackInEffect")
            InstalledOn = Value(element, "InstalledOn")
            InstalledBy = Value(element, "InstalledBy")
            Status = Value(element, "Status")
        End Sub

        Private Shared Function Value(element As XElement, name As String) As Object
            Return If(CObj(Host.Text(element, name)), DBNull.Value)
        End Function
    End Class

End Namespace
