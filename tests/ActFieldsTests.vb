''' <summary>
''' Checks ActFields on the sample data loaded through the host: reading fields of each kind of
''' record (including the plug-in's quote number), and finding, naming and removing fields in the
''' list that OnLoad fills.
''' </summary>
Public Class ActFieldsTests

  <Fact>
  Public Sub ValueReadsOfEachKindOfRecord()
    Dim Plugin As ActManager = LoadPlugin()
    Dim Fields As ActFields = Plugin.FieldList
    Dim Framework As Act.Framework.ActFramework = Plugin.AppFramework

    Dim Anna As Act.Framework.Contacts.Contact = Framework.Contacts.GetContacts(Nothing)(0)
    Assert.Equal("Berlin", Fields.GetValue(Anna, "TBLCONTACT.CITY"))
    ' An unknown field of a contact is expected to read as an empty string, whereas an unknown
    ' field of a product gives Nothing.
    Assert.Equal("", Fields.GetValue(Anna, "TBLCONTACT.NOPE"))
    Assert.Equal(250, Fields.GetValue(Framework.Companies.GetCompanies(Nothing)(1), "TBLCOMPANY.EMPLOYEES"))

    Dim Licences As Act.Framework.Opportunities.Opportunity = Framework.Opportunities.GetOpportunities(Nothing)(0)
    Assert.Equal("Lizenzen Albers", Fields.GetValue(Licences, "TBL_OPPORTUNITY.NAME"))
    Plugin.QuoteNo = "A-17"
    ' EXCELCONNECT.QUOTENO is no column: it reads whatever QuoteNo the plug-in holds at the time
    ' of the call.
    Assert.Equal("A-17", Fields.GetValue(Licences, "EXCELCONNECT.QUOTENO"))

    Dim Licence As Act.Framework.Opportunities.Product = Licences.GetProducts()(0)
    Assert.Equal(15D, CDec(Fields.GetValue(Licence, "TBL_PRODUCT.UNITDISCOUNT")))
    Assert.Equal("Lizenz", Fields.GetValue(Licence, "TBL_PRODUCT.NAME"))
    Assert.Null(Fields.GetValue(Licence, "TBL_PRODUCT.NOPE"))
  End Sub

  <Fact>
  Public Sub Lookups()
    Dim Fields As ActFields = LoadPlugin().FieldList
    Assert.True(Fields.Contains("TBLCONTACT.CITY"))
    Assert.False(Fields.Contains("TBLCONTACT.NOPE"))
    Assert.Equal("Ort", Fields.GetDisplayName("TBLCONTACT.CITY"))
    Assert.Equal("", Fields.GetDisplayName("TBLCONTACT.NOPE"))

    Dim City As ActField = Fields.GetActField("TBLCOMPANY.CITY")
    Assert.Equal(Source.Company, City.Source)
    Fields.Remove(New ActField With {.RealName = "TBLCOMPANY.CITY"})
    ' Removal needs the very entry held in the list, because ActField keeps Object's reference
    ' equality: a new ActField with the same RealName leaves the field in place.
    Assert.True(Fields.Contains("TBLCOMPANY.CITY"))
    Fields.Remove(City)
    Assert.False(Fields.Contains("TBLCOMPANY.CITY"))
  End Sub

End Class
