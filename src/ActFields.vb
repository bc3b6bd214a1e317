' Keeps a typed list of ActField entries and reads field values from contacts, companies,
' opportunities and products. Lookups scan the list and take the first entry whose RealName
' matches exactly. Each GetValue overload gets a field descriptor for RealName through the manager
' passed to the constructor and reads it from the record, returning an empty string if that
' throws.
Option Explicit On

Imports Act

Public Class ActFields
  Inherits System.Collections.CollectionBase
  Private AM As ActManager

  Public Sub New(ByVal ActManager As ActReplacer.ActManager)
    AM = ActManager
  End Sub

  Public Function Contains(ByVal RealName As String) As Boolean
    For Each entry As ActField In List
      If entry.RealName = RealName Then
        Return True
      End If
    Next
    Return False
  End Function

  Public Function Add(ByVal Value As ActField) As Integer
    Return MyBase.List.Add(Value)
  End Function

  Default Public ReadOnly Property Item(ByVal index As Integer) As ActField
    Get
      Return CType(MyBase.List(index), ActField)
    End Get
  End Property

  ''' <summary>
  ''' Matches by reference, not equality; only the first occurrence is removed, and a value not in
  ''' the list is ignored.
  ''' </summary>
  Public Sub Remove(ByVal Value As ActField)
    Dim Index As Integer
    For Index = 0 To Count - 1
      If Item(Index) Is Value Then
        RemoveAt(Index)
        Exit For
      End If
    Next
  End Sub

  ''' <summary>
  ''' With no match this returns a new ActField rather than Nothing, so GetDisplayName reads that
  ''' new object's DisplayName.
  ''' </summary>
  Public Function GetActField(ByVal RealName As String) As ActField
    For Each entry As ActField In List
      If entry.RealName = RealName Then
        Return entry
      End If
    Next
    Return New ActField
  End Function

  Public Function GetDisplayName(ByVal RealName As String) As String
    Return GetActField(RealName).DisplayName
  End Function

  Public Function GetValue(ByVal Contact As Framework.Contacts.Contact, ByVal RealName As String) As Object
    Try
      Dim DB As Framework.MutableEntities.MutableEntityFieldDescriptor
      DB = AM.AppFramework.Contacts.GetContactFieldDescriptor(RealName, True)
      Return DB.GetValue(Contact)
    Catch
      Return ""
    End Try
  End Function

  Public Function GetValue(ByVal Company As Framework.Companies.Company, ByVal RealName As String) As Object
    Try
      Dim DB As Framework.MutableEntities.MutableEntityFieldDescriptor
      DB = AM.AppFramework.Companies.GetCompanyFieldDescriptor(RealName, True)
      Return DB.GetValue(Company)
    Catch
      Return ""
    End Try
  End Function

  Public Function GetValue(ByVal Opportunity As Framework.Opportunities.Opportunity, ByVal RealName As String) As Object
    ' The quote number field is served from AM.QuoteNo; other names lose the "TBL_OPPORTUNITY."
    ' prefix before lookup, e.g. "TBL_OPPORTUNITY.NAME" becomes "NAME".
    If RealName = "EXCELCONNECT.QUOTENO" Then
      Return AM.QuoteNo
    Else
      Try
        Dim DB As System.ComponentModel.PropertyDescriptor
        DB = AM.AppFramework.Opportunities.GetFieldDescriptor(RealName.Replace("TBL_OPPORTUNITY.", ""))
        Return DB.GetValue(Opportunity)
      Catch
        Return ""
      End Try
    End If
  End Function

  Public Function GetValue(ByVal Product As Framework.Opportunities.Product, ByVal RealName As String) As Object
    Try
      Dim fd As Framework.ComponentModel.DBFieldDescriptor
      For Each fd In AM.AppFramework.Products.GetOpportunityProductFieldDescriptors
        ' Matches table and column joined by a dot. UNITDISCOUNT passes through AM.nz with 0 and
        ' is multiplied by 100, e.g. 0.15 gives 15. If no descriptor matches, the loop ends and
        ' Nothing is returned, not an empty string.
        If fd.TableName & "." & fd.ColumnName = RealName Then
          If fd.ColumnName = "UNITDISCOUNT" Then
            Return AM.nz(fd.GetValue(Product), 0) * 100
          Else
            Return fd.GetValue(Product)
          End If
        End If
      Next
    Catch ex As Exception
      Return ""
    End Try
    Return Nothing
  End Function

End Class
