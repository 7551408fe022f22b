''' <summary>
''' Empty class with no members.
''' </summary>
Public Class Declar

End Class
