''' <summary>
''' Declares an empty Friend class that has no members and no behavior of its own.
''' </summary>
Friend Class WshShellClass
End Class
