' Stand-in for System.Management: a WMI class's instances are the host file's elements of that
' class's name, and their properties are those elements' attributes.
Namespace System.Management

    ''' <summary>
    ''' Instances come from the host file, and the indexer gives an attribute's text or null,
    ''' whereas System.Management gives typed values and throws for an unknown property.
    ''' </summary>
    Public Class ManagementClass
        Implements IDisposable

        Private ReadOnly className As String

        Public Sub New(path As String)
            className = path
        End Sub

        Public Function GetInstances() As ManagementObjectCollection
            Return New ManagementObjectCollection(Host.Elements(className))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable, IDisposable

        Private ReadOnly instances As List(Of ManagementObject)

        Friend Sub New(elements As IEnumerable(Of XElement))
            instances = elements.Select(Function(element) New ManagementObject(element)).ToList()
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return instances.GetEnumerator()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementObject
        Implements IDisposable

        Private ReadOnly element As XElement

        Friend Sub New(element As XElement)
            Me.element = element
        End Sub

        Default Public ReadOnly Property Item(propertyName As String) As Object
            Get
                Return Host.Text(element, propertyName)
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
