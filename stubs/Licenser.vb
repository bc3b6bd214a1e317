' Stand-in for the maker's licence component, which can't be had here. It checks nothing and
' always refuses: every run of the plug-in is the demo.
Public Class Licenser

  Private ReadOnly ProductId As Integer
  Private ReadOnly LicenceFile As String

  Public Sub New(ByVal productId As Integer, ByVal licenceFile As String)
    Me.ProductId = productId
    Me.LicenceFile = licenceFile
  End Sub

  Public ReadOnly Property Licensed() As Boolean
    Get
      Return False
    End Get
  End Property

End Class
