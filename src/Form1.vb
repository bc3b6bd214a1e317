''' <summary>
''' Empty class with no members or base type declared here.
''' </summary>
Public Class Form1

End Class
