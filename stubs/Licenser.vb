' Stand-in for the maker's licence component, which can't be had here. It checks nothing and
' always refuses: every run of the plug-in is the demo.
Public Class Licenser

  Public Sub New(ByVal productId As Integer, ByVal licenceFile As String)
  End Sub

  Public ReadOnly Property Licensed() As Boolean
    Get
      Return False
    End Get
  End Property

End Class
