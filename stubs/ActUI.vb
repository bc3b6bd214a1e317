' Stand-in for the host program's window (Act.UI), which can't be had here and is not rebuilt:
' a plain main window with a menu bar that a plug-in adds its item to, the host's version, the
' plug-in interface, and the current lookups of each record kind.
Imports Act.Framework
Imports Act.Framework.Companies
Imports Act.Framework.Contacts
Imports Act.Framework.Groups
Imports Act.Framework.Opportunities

Namespace Act.UI

  ''' <summary>What the host calls on a plug-in it loads, and on closing.</summary>
  Public Interface IPlugin
    Sub OnLoad(ByVal application As ActApplication)
    Sub OnUnLoad()
  End Interface

  Public Class ActApplication
    Inherits Form

    Public ReadOnly ActFramework As ActFramework
    Public ReadOnly ApplicationState As ApplicationState
    Public ReadOnly Version As Version
    Public ReadOnly MenuBar As New MenuStrip
    Public CurrentViewName As String = "Kontakte"

    Public Sub New(ByVal framework As ActFramework, ByVal version As Version)
      ActFramework = framework
      ApplicationState = New ApplicationState(framework)
      Me.Version = version
      Text = "Act " & version.ToString()
      MainMenuStrip = MenuBar
      Controls.Add(MenuBar)
    End Sub

    ''' <summary>Redraws a view; the stand-in has none to draw and tells it on standard output.</summary>
    Public Sub RefreshView(ByVal viewName As String)
      Console.WriteLine("RefreshView " & viewName)
    End Sub
  End Class

  ''' <summary>The host's current lookups: the records that match the filter the data file names
  ''' for that table (its property "Lookup"), else all.</summary>
  Public Class ApplicationState
    Private ReadOnly Database As ActFramework

    Friend Sub New(ByVal framework As ActFramework)
      Database = framework
    End Sub

    Public ReadOnly Property CurrentContactList() As ContactList
      Get
        Return Database.Contacts.GetLookup()
      End Get
    End Property

    Public ReadOnly Property CurrentCompanyList() As CompanyList
      Get
        Return Database.Companies.GetLookup()
      End Get
    End Property

    Public ReadOnly Property CurrentGroupList() As GroupList
      Get
        Return Database.Groups.GetLookup()
      End Get
    End Property

    Public ReadOnly Property CurrentOpportunities() As OpportunityList
      Get
        Return Database.Opportunities.GetLookup()
      End Get
    End Property
  End Class

End Namespace
