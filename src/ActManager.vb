Imports Act.Framework.ComponentModel

''' <summary>
''' The plug-in as the host loads it: keeps what formMain and ActFields read from the host, and adds
''' the menu item that opens formMain.
''' </summary>
Public Class ActManager
  Implements Act.UI.IPlugin

  Public App As Act.UI.ActApplication
  Public AppFramework As Act.Framework.ActFramework
  Public AppState As Act.UI.ApplicationState
  ' The host's major version.
  Public ActVersion As Integer
  ' Every field of contacts, companies, groups and opportunities.
  Public FieldList As ActFields
  Public QuoteNo As String = ""

  Public Sub OnLoad(ByVal Application As Act.UI.ActApplication) Implements Act.UI.IPlugin.OnLoad
    App = Application
    AppFramework = App.ActFramework
    AppState = App.ApplicationState
    ActVersion = App.Version.Major

    FieldList = New ActFields(Me)
    AddFields(AppFramework.Contacts.GetFieldDescriptors, Source.Contact)
    AddFields(AppFramework.Companies.GetFieldDescriptors, Source.Company)
    AddFields(AppFramework.Groups.GetFieldDescriptors, Source.Group)
    AddFields(AppFramework.Opportunities.GetFieldDescriptors, Source.Opportunity)

    Dim MenuItem As New ToolStripMenuItem("Act Replacer")
    AddHandler MenuItem.Click, AddressOf MenuItem_Click
    App.MenuBar.Items.Add(MenuItem)
  End Sub

  Public Sub OnUnLoad() Implements Act.UI.IPlugin.OnUnLoad
  End Sub

  Private Sub AddFields(ByVal Descriptors() As DBFieldDescriptor, ByVal Kind As Source)
    For Each fd As DBFieldDescriptor In Descriptors
      FieldList.Add(New ActField With {.RealName = fd.TableName & "." & fd.ColumnName, .DisplayName = fd.DisplayName, .Source = Kind})
    Next
  End Sub

  Private Sub MenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Using Form As New formMain(Me)
      Form.ShowDialog(App)
    End Using
  End Sub

  ''' <summary>
  ''' The value, or the default where it is Nothing or DBNull.
  ''' </summary>
  Public Function nz(ByVal Value As Object, ByVal DefaultValue As Object) As Object
    If Value Is Nothing OrElse IsDBNull(Value) Then Return DefaultValue
    Return Value
  End Function

End Class
