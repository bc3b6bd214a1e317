' Stand-in for the host program's SDK (Act.Framework), which can't be had here. The host is a whole
' program and is not rebuilt: this keeps its records in a System.Data DataSet read from an XML data
' file with its schema inline, one table per record kind. A column's caption is the field's display
' name, its data type gives ACTFieldType, and a column property "PickList" marks a pick list
' ("multi" for a multi-select one). Update writes the whole file back.
Imports System.ComponentModel
Imports Act.Framework.ComponentModel
Imports Act.Framework.MutableEntities

Namespace Act.Framework

  Public Class ActFramework
    Friend ReadOnly Data As New DataSet
    Private ReadOnly DataFile As String

    Public ReadOnly Contacts As Global.Act.Framework.Contacts.ContactManager
    Public ReadOnly Companies As Global.Act.Framework.Companies.CompanyManager
    Public ReadOnly Groups As Global.Act.Framework.Groups.GroupManager
    Public ReadOnly Opportunities As Global.Act.Framework.Opportunities.OpportunityManager
    Public ReadOnly Products As Global.Act.Framework.Opportunities.ProductManager
    Public ReadOnly SchemaMetaData As MetaData.SchemaMetaData

    ''' <summary>Opens the host's database: the data file and the schema within it.</summary>
    Public Sub New(ByVal dataFile As String)
      Me.DataFile = dataFile
      Data.ReadXml(dataFile)
      Contacts = New Global.Act.Framework.Contacts.ContactManager(Me)
      Companies = New Global.Act.Framework.Companies.CompanyManager(Me)
      Groups = New Global.Act.Framework.Groups.GroupManager(Me)
      Opportunities = New Global.Act.Framework.Opportunities.OpportunityManager(Me)
      Products = New Global.Act.Framework.Opportunities.ProductManager(Me)
      SchemaMetaData = New MetaData.SchemaMetaData(Data)
    End Sub

    Friend Sub Save()
      Data.WriteXml(DataFile, XmlWriteMode.WriteSchema)
    End Sub
  End Class

End Namespace

Namespace Act.Framework.ComponentModel

  ''' <summary>A record: one row of its kind's table.</summary>
  Public MustInherit Class DBEntity
    Friend Framework As ActFramework
    Friend Row As DataRow

    Public Sub Update()
      Framework.Save()
    End Sub

    ''' <summary>A field of this record, by TABLE.COLUMN where realName is True, else by COLUMN.</summary>
    Public Function Fields(ByVal name As String, ByVal realName As Boolean) As Object
      Return Row(DBFieldDescriptor.ColumnOf(Row.Table, name, realName))
    End Function
  End Class

  ''' <summary>One field of a kind of record: a column of its table.</summary>
  Public Class DBFieldDescriptor
    Inherits PropertyDescriptor

    Private ReadOnly Column As DataColumn

    Public Sub New(ByVal column As DataColumn)
      MyBase.New(column.ColumnName, Nothing)
      Me.Column = column
    End Sub

    Friend Shared Function ColumnOf(ByVal table As DataTable, ByVal name As String, ByVal realName As Boolean) As DataColumn
      For Each col As DataColumn In table.Columns
        If If(realName, table.TableName & "." & col.ColumnName, col.ColumnName) = name Then Return col
      Next
      Throw New ArgumentException("Unbekanntes Feld: " & name)
    End Function

    Public ReadOnly Property TableName() As String
      Get
        Return Column.Table.TableName
      End Get
    End Property

    Public ReadOnly Property ColumnName() As String
      Get
        Return Column.ColumnName
      End Get
    End Property

    Public Overrides ReadOnly Property DisplayName() As String
      Get
        Return Column.Caption
      End Get
    End Property

    ''' <summary>0 yes/no, 7 integer, 9 decimal, 1 text and all else.</summary>
    Public ReadOnly Property ACTFieldType() As Integer
      Get
        Select Case Type.GetTypeCode(Column.DataType)
          Case TypeCode.Boolean
            Return 0
          Case TypeCode.Int32
            Return 7
          Case TypeCode.Decimal
            Return 9
          Case Else
            Return 1
        End Select
      End Get
    End Property

    Public Overrides ReadOnly Property ComponentType() As Type
      Get
        Return GetType(DBEntity)
      End Get
    End Property

    Public Overrides ReadOnly Property IsReadOnly() As Boolean
      Get
        Return Column.ReadOnly
      End Get
    End Property

    Public Overrides ReadOnly Property PropertyType() As Type
      Get
        Return Column.DataType
      End Get
    End Property

    Public Overrides Function GetValue(ByVal component As Object) As Object
      Return CType(component, DBEntity).Row(Column)
    End Function

    ''' <summary>The table refuses what its column doesn't allow, e.g. text longer than MaxLength.</summary>
    Public Overrides Sub SetValue(ByVal component As Object, ByVal value As Object)
      CType(component, DBEntity).Row(Column) = If(value, DBNull.Value)
    End Sub

    Public Overrides Function CanResetValue(ByVal component As Object) As Boolean
      Return False
    End Function

    Public Overrides Sub ResetValue(ByVal component As Object)
    End Sub

    Public Overrides Function ShouldSerializeValue(ByVal component As Object) As Boolean
      Return False
    End Function
  End Class

  ''' <summary>The records of one kind, and their fields.</summary>
  Public MustInherit Class EntityManager(Of TRecord As {DBEntity, New}, TList As {List(Of TRecord), New}, TField As DBFieldDescriptor)
    Private ReadOnly Framework As ActFramework
    Private ReadOnly Table As DataTable

    Friend Sub New(ByVal framework As ActFramework, ByVal tableName As String)
      Me.Framework = framework
      Table = framework.Data.Tables(tableName)
    End Sub

    Public Function GetFieldDescriptors() As TField()
      Dim result As New List(Of TField)
      For Each col As DataColumn In Table.Columns
        result.Add(NewField(col))
      Next
      Return result.ToArray()
    End Function

    Protected Function GetField(ByVal name As String, ByVal realName As Boolean) As TField
      Return NewField(DBFieldDescriptor.ColumnOf(Table, name, realName))
    End Function

    Private Shared Function NewField(ByVal col As DataColumn) As TField
      Return CType(Activator.CreateInstance(GetType(TField), col), TField)
    End Function

    ''' <summary>The records that match a DataTable filter expression; Nothing or "" gives all.</summary>
    Friend Function GetRecords(ByVal filter As String) As TList
      Dim result As New TList
      For Each row As DataRow In Table.Select(filter)
        result.Add(New TRecord With {.Framework = Framework, .Row = row})
      Next
      Return result
    End Function

    ''' <summary>The host's current lookup: the records that match the table's property "Lookup", else all.</summary>
    Friend Function GetLookup() As TList
      Return GetRecords(CStr(Table.ExtendedProperties("Lookup")))
    End Function
  End Class

End Namespace

Namespace Act.Framework.MutableEntities

  Public Class MutableEntityFieldDescriptor
    Inherits DBFieldDescriptor

    Public Sub New(ByVal column As DataColumn)
      MyBase.New(column)
    End Sub
  End Class

End Namespace

Namespace Act.Framework.Contacts

  Public Class Contact
    Inherits DBEntity
  End Class

  Public Class ContactList
    Inherits List(Of Contact)
  End Class

  Public Class ContactFieldDescriptor
    Inherits MutableEntityFieldDescriptor

    Public Sub New(ByVal column As DataColumn)
      MyBase.New(column)
    End Sub
  End Class

  Public Class ContactManager
    Inherits EntityManager(Of Contact, ContactList, ContactFieldDescriptor)

    Friend Sub New(ByVal framework As ActFramework)
      MyBase.New(framework, "TBLCONTACT")
    End Sub

    Public Function GetContacts(ByVal filter As String) As ContactList
      Return GetRecords(filter)
    End Function

    Public Function GetContactFieldDescriptor(ByVal name As String, ByVal realName As Boolean) As ContactFieldDescriptor
      Return GetField(name, realName)
    End Function
  End Class

End Namespace

Namespace Act.Framework.Companies

  Public Class Company
    Inherits DBEntity
  End Class

  Public Class CompanyList
    Inherits List(Of Company)
  End Class

  Public Class CompanyFieldDescriptor
    Inherits MutableEntityFieldDescriptor

    Public Sub New(ByVal column As DataColumn)
      MyBase.New(column)
    End Sub
  End Class

  Public Class CompanyManager
    Inherits EntityManager(Of Company, CompanyList, CompanyFieldDescriptor)

    Friend Sub New(ByVal framework As ActFramework)
      MyBase.New(framework, "TBLCOMPANY")
    End Sub

    Public Function GetCompanies(ByVal filter As String) As CompanyList
      Return GetRecords(filter)
    End Function

    Public Function GetCompanyFieldDescriptor(ByVal name As String, ByVal realName As Boolean) As CompanyFieldDescriptor
      Return GetField(name, realName)
    End Function
  End Class

End Namespace

Namespace Act.Framework.Groups

  Public Class Group
    Inherits DBEntity
  End Class

  Public Class GroupList
    Inherits List(Of Group)
  End Class

  Public Class GroupFieldDescriptor
    Inherits MutableEntityFieldDescriptor

    Public Sub New(ByVal column As DataColumn)
      MyBase.New(column)
    End Sub
  End Class

  Public Class GroupManager
    Inherits EntityManager(Of Group, GroupList, GroupFieldDescriptor)

    Friend Sub New(ByVal framework As ActFramework)
      MyBase.New(framework, "TBLGROUP")
    End Sub

    Public Function GetGroups(ByVal filter As String) As GroupList
      Return GetRecords(filter)
    End Function

    Public Function GetGroupFieldDescriptor(ByVal name As String, ByVal realName As Boolean) As GroupFieldDescriptor
      Return GetField(name, realName)
    End Function
  End Class

End Namespace

Namespace Act.Framework.Opportunities

  Public Class Opportunity
    Inherits DBEntity

    ''' <summary>The products whose OPPORTUNITYID is this opportunity's ID.</summary>
    Public Function GetProducts() As List(Of Product)
      Return Framework.Products.GetRecords(Nothing).FindAll(Function(p) p.Row("OPPORTUNITYID").Equals(Row("ID")))
    End Function
  End Class

  Public Class OpportunityList
    Inherits List(Of Opportunity)
  End Class

  Public Class OpportunityManager
    Inherits EntityManager(Of Opportunity, OpportunityList, DBFieldDescriptor)

    Friend Sub New(ByVal framework As ActFramework)
      MyBase.New(framework, "TBL_OPPORTUNITY")
    End Sub

    Public Function GetOpportunities(ByVal filter As String) As OpportunityList
      Return GetRecords(filter)
    End Function

    Public Function GetFieldDescriptor(ByVal name As String, Optional ByVal realName As Boolean = False) As DBFieldDescriptor
      Return GetField(name, realName)
    End Function
  End Class

  Public Class Product
    Inherits DBEntity
  End Class

  Public Class ProductManager
    Inherits EntityManager(Of Product, List(Of Product), DBFieldDescriptor)

    Friend Sub New(ByVal framework As ActFramework)
      MyBase.New(framework, "TBL_PRODUCT")
    End Sub

    Public Function GetOpportunityProductFieldDescriptors() As DBFieldDescriptor()
      Return GetFieldDescriptors()
    End Function
  End Class

End Namespace

Namespace Act.Framework.MetaData

  Public Class SchemaMetaData
    Private ReadOnly Data As DataSet

    Friend Sub New(ByVal data As DataSet)
      Me.Data = data
    End Sub

    Public Function TableByName(ByVal name As String) As Table
      Return New Table(Data.Tables(name))
    End Function
  End Class

  Public Class Table
    Private ReadOnly DataTable As DataTable

    Friend Sub New(ByVal dataTable As DataTable)
      Me.DataTable = dataTable
    End Sub

    Public Function ColumnByName(ByVal name As String) As Column
      Return New Column(DataTable.Columns(name))
    End Function
  End Class

  Public Class Column
    Private ReadOnly DataColumn As DataColumn

    Friend Sub New(ByVal dataColumn As DataColumn)
      Me.DataColumn = dataColumn
    End Sub

    Public ReadOnly Property HasPickList() As Boolean
      Get
        Return DataColumn.ExtendedProperties.Contains("PickList")
      End Get
    End Property

    Public ReadOnly Property PickList() As PickList
      Get
        Return New PickList(CStr(DataColumn.ExtendedProperties("PickList")) = "multi")
      End Get
    End Property
  End Class

  Public Class PickList
    Public ReadOnly IsMultiSelect As Boolean

    Friend Sub New(ByVal isMultiSelect As Boolean)
      Me.IsMultiSelect = isMultiSelect
    End Sub
  End Class

End Namespace
