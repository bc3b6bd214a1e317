''' <summary>
''' One field of the host: its real name TABLE.COLUMN, the name the host shows for it, and the
''' kind of record it belongs to.
''' </summary>
Public Class ActField
  Public RealName As String = ""
  Public DisplayName As String = ""
  Public Source As Source
End Class

''' <summary>
''' The kinds of record whose fields can be searched.
''' </summary>
Public Enum Source
  Contact
  Company
  Group
  Opportunity
End Enum
