''' <summary>
''' Replace runs through formMain as the plug-in opens it, on the sample data: Start pressed and
''' the message boxes answered, then the data file read back.
''' </summary>
Public Class ReplaceTests

  ''' <summary>Fills in formMain: table, field TABLE.COLUMN, search and replacement text, and
  ''' the numbers of the search and replace modes.</summary>
  Private Shared Function Run(ByVal Plugin As ActManager, ByVal Table As Source, ByVal Field As String, ByVal Search As String, ByVal Replace As String,
                              Optional ByVal SearchMode As Integer = 1, Optional ByVal ReplaceMode As Integer = 5,
                              Optional ByVal All As Boolean = False, Optional ByVal CaseSensitive As Boolean = False) As List(Of String)
    Return PressStart(Plugin, Sub(Form)
                                ' The table is set first because choosing it refills comboFields,
                                ' so setting the field beforehand would be lost.
                                Form.comboTable.SelectedValue = Table
                                Form.comboFields.SelectedValue = Field
                                Form.txtSearch.Text = Search
                                Form.txtReplace.Text = Replace
                                ' The mode numbers map straight to control names; a number with no
                                ' such button makes Find return an empty array and the indexing
                                ' fails.
                                CType(Form.Controls.Find("optSearchParam" & SearchMode, True)(0), RadioButton).Checked = True
                                CType(Form.Controls.Find("optReplaceParam" & ReplaceMode, True)(0), RadioButton).Checked = True
                                Form.optAll.Checked = All
                                Form.chkCaseSensitive.Checked = CaseSensitive
                              End Sub)
  End Function

  <Fact>
  Public Sub ContactsOfTheCurrentLookup()
    ' Without optAll only the current lookup is searched; search mode 1 compares the whole value
    ' without regard to case, so values that merely contain the text, such as Kundin, stay
    ' unchanged.
    Assert.Equal({"Fertig. (2 Änderungen)"}, Run(LoadPlugin(), Source.Contact, "TBLCONTACT.USER1", "kunde", "Stammkunde"))
    Assert.Equal({"Kundin", "Lieferant", "Kundin", "", "Interessentin", "Stammkunde", "Stammkunde", "Kundin"}, Stored("TBLCONTACT", "USER1"))
  End Sub

  <Fact>
  Public Sub CompaniesWithNoLookupAreAll()
    ' With no Lookup property on TBLCOMPANY the current lookup is every company, so both Berlin
    ' rows change.
    Assert.Equal({"Fertig. (2 Änderungen)"}, Run(LoadPlugin(), Source.Company, "TBLCOMPANY.CITY", "Berlin", "Berlin-Mitte"))
    Assert.Equal({"Berlin-Mitte", "Berlin-Mitte", "Hamburg"}, Stored("TBLCOMPANY", "CITY"))
  End Sub

  <Fact>
  Public Sub GroupsOfTheCurrentLookup()
    ' Search mode 5 with empty search text matches every record searched, and replace mode 1 puts
    ' the text in front; the third group lies outside the lookup and keeps its value.
    Assert.Equal({"Fertig. (2 Änderungen)"}, Run(LoadPlugin(), Source.Group, "TBLGROUP.DESCRIPTION", "", "Aktiv: ", 5, 1))
    Assert.Equal({"Aktiv: Kunden im Norden", "Aktiv: Kunden im Süden", "Alte Kontakte"}, Stored("TBLGROUP", "DESCRIPTION"))
  End Sub

  <Fact>
  Public Sub AllOpportunities()
    ' Search mode 4 tests the end of the value; optAll widens the search from the lookup to every
    ' opportunity.
    Assert.Equal({"Fertig. (1 Änderungen)"}, Run(LoadPlugin(), Source.Opportunity, "TBL_OPPORTUNITY.NAME", "braun", "Wartung Braun 2027", 4, All:=True))
    Assert.Equal({"Lizenzen Albers", "Wartung Braun 2027", "Schulung Christ"}, Stored("TBL_OPPORTUNITY", "NAME"))
  End Sub

  ' Contacts: 0 Anna Albers, 1 Bernd Braun, 2 Clara Christ, 3 dieter dorn, 4 Eva Engel,
  ' 5 Frank Fuchs, 6 Gerd Graf, 7 Hanna Horn.
  <Theory>
  <InlineData(1, False, "anna albers", "0")>
  <InlineData(1, True, "anna albers", "")>
  <InlineData(2, False, "RA", "1,2,5,6")>
  <InlineData(3, False, "D", "3")>
  <InlineData(4, False, "N", "1,3,7")>
  <InlineData(6, False, "A", "3")>
  Public Sub SearchModesAndCase(ByVal SearchMode As Integer, ByVal CaseSensitive As Boolean, ByVal Search As String, ByVal Changed As String)
    ' From the expected rows: mode 1 is the whole value (case-insensitive unless
    ' chkCaseSensitive), 2 contains, 3 starts with, 4 ends with, 6 does not contain; e.g. N under
    ' mode 4 hits rows 1, 3 and 7, whose values end in n.
    Dim Said As List(Of String) = Run(LoadPlugin(), Source.Contact, "TBLCONTACT.CONTACT", Search, "X", SearchMode, All:=True, CaseSensitive:=CaseSensitive)
    Dim Rows() As String = Stored("TBLCONTACT", "CONTACT")
    ' Replaced rows are found by their stored value X, and the reported count must equal their
    ' number.
    Dim Replaced As List(Of Integer) = Enumerable.Range(0, Rows.Length).Where(Function(i) Rows(i) = "X").ToList()
    Assert.Equal(Changed, String.Join(",", Replaced))
    Assert.Equal({"Fertig. (" & Replaced.Count & " Änderungen)"}, Said)
  End Sub

  <Theory>
  <InlineData("CONTACT", 2, "alb", 1, 0, "XAnna Albers")>
  <InlineData("CONTACT", 2, "alb", 2, 0, "Anna AlbersX")>
  <InlineData("CONTACT", 2, "alb", 3, 0, "Anna XAlbers")>
  <InlineData("CONTACT", 3, "anna", 3, 0, "XAnna Albers")>
  <InlineData("CONTACT", 2, "alb", 4, 0, "Anna AlbXers")>
  <InlineData("CONTACT", 4, "bers", 4, 0, "Anna AlbersX")>
  <InlineData("CONTACT", 2, "alb", 5, 0, "X")>
  <InlineData("CONTACT", 2, "alb", 6, 0, "Anna Xers")>
  <InlineData("CONTACT", 3, "anna", 6, 0, "X Albers")>
  <InlineData("CONTACT", 5, "bers", 6, 0, "Anna AlX")>
  <InlineData("CONTACT", 6, "r", 4, 4, "Eva EngelX")>
  <InlineData("CONTACT", 2, "alb", 7, 0, "Anna Albers;X")>
  <InlineData("USER1", 1, "", 7, 3, "X")>
  <InlineData("CONTACT", 1, "dieter dorn", 8, 3, "Dieter Dorn")>
  Public Sub ReplaceModes(ByVal Field As String, ByVal SearchMode As Integer, ByVal Search As String, ByVal ReplaceMode As Integer, ByVal Row As Integer, ByVal Expected As String)
    ' Traced on the first contact with alb found inside it: mode 1 puts X in front, 2 at the end,
    ' 3 before the match, 4 after it (at the end where nothing matched), 5 replaces the whole
    ' value, 6 only the match, 7 appends after a semicolon (none when the old value is empty), 8
    ' ignores X and capitalises each word.
    Assert.Equal({"Fertig. (1 Änderungen)"}, Run(LoadPlugin(), Source.Contact, "TBLCONTACT." & Field, Search, "X", SearchMode, ReplaceMode, All:=True))
    Assert.Equal(Expected, Stored("TBLCONTACT", Field)(Row))
  End Sub

  <Fact>
  Public Sub PlaceholdersStandForFieldsOfTheSameRecord()
    Dim Plugin As ActManager = LoadPlugin()
    Using Form As New formMain(Plugin)
      ' A placeholder [$TABLE.COLUMN$] becomes that field of the given record, and one naming an
      ' unknown field becomes an empty string.
      Assert.Equal("Lieferant in Berlin", Form.ResolvePattern("[$TBLCONTACT.USER1$] in [$TBLCONTACT.CITY$][$TBLCONTACT.NOPE$]", Plugin.AppFramework.Contacts.GetContacts(Nothing)(1)))
    End Using
    ' TBLCOMPANY.NAME on a contact resolves to an empty string, and an unclosed placeholder is
    ' kept as literal text.
    Run(Plugin, Source.Contact, "TBLCONTACT.USER1", "lieferant", "[$TBLCONTACT.COMPANY$] [$TBLCOMPANY.NAME$]/[$TBLCONTACT.ZIP")
    Assert.Equal("Braun AG /[$TBLCONTACT.ZIP", Stored("TBLCONTACT", "USER1")(1))
  End Sub

  <Fact>
  Public Sub FieldTypes()
    Dim Plugin As ActManager = LoadPlugin()
    ' These runs share one plug-in and its data file, so each sees the writes of the one before.
    Assert.Equal({"Fertig. (2 Änderungen)"}, Run(Plugin, Source.Contact, "TBLCONTACT.NEWSLETTER", "1", "0"))
    Assert.Equal({"False", "False", "True", "False", "True", "False", "False", "False"}, Stored("TBLCONTACT", "NEWSLETTER"))

    Run(Plugin, Source.Contact, "TBLCONTACT.VISITS", "0", "2.5", All:=True)
    Assert.Equal({"3", "2", "7", "1", "2", "4", "5", "2"}, Stored("TBLCONTACT", "VISITS"))

    ' The comma in 3,5 is read as the decimal separator: the changed records hold 3.5.
    Run(Plugin, Source.Contact, "TBLCONTACT.DISCOUNT", "0", "3,5")
    Assert.Equal({"2.5", "3.5", "5", "1.5", "0", "3", "3.5", "0"}, Stored("TBLCONTACT", "DISCOUNT"))

    ' Replace mode 7 adds Tennis to the semicolon-separated entries, and the stored list comes out
    ' sorted.
    Run(Plugin, Source.Contact, "TBLCONTACT.INTERESTS", "wein;golf", "Tennis", ReplaceMode:=7)
    Assert.Equal("Golf;Tennis;Wein", Stored("TBLCONTACT", "INTERESTS")(0))
  End Sub

  <Fact>
  Public Sub DemoStopsAfterTheFifthChange()
    ' After the fifth change the warning is shown once and the run ends, so the first five
    ' contacts get ! appended and the last three keep their city.
    Assert.Equal({"Die Demo-Version ändert maximal 5 Datensätze.", "Fertig. (5 Änderungen)"},
                 Run(LoadPlugin(), Source.Contact, "TBLCONTACT.CITY", "", "!", 5, 2, All:=True))
    Assert.Equal({"Berlin!", "Berlin!", "Hamburg!", "Berlin!", "München!", "Berlin", "Berlin", "Köln"}, Stored("TBLCONTACT", "CITY"))
  End Sub

  <Fact>
  Public Sub Errors()
    Dim Plugin As ActManager = LoadPlugin()
    ' With no field chosen the run ends in a single message beginning Fehler - .
    Assert.StartsWith("Fehler - ", Assert.Single(Run(Plugin, Source.Contact, Nothing, "", "X")))

    ' PLZ holds at most five characters: Anna's and Bernd's USER1 are longer, dieter's is empty.
    Assert.Equal({"Wert 'Kundin' konnte nicht geschrieben werden.", "Wert 'Lieferant' konnte nicht geschrieben werden.", "Fertig. (3 Änderungen)"},
                 Run(Plugin, Source.Contact, "TBLCONTACT.ZIP", "1011", "[$TBLCONTACT.USER1$]", 3))
    ' Each value the column refuses gets its own message and the run goes on; refused records keep
    ' their old ZIP while the fourth is emptied.
    Assert.Equal({"10115", "10117", "20095", ""}, Stored("TBLCONTACT", "ZIP").Take(4))

    ' A current lookup that can't be read stops the run before any record is written.
    Assert.StartsWith("Fehler - ", Assert.Single(Run(LoadPlugin(CompanyLookup:="NOPE = 1"), Source.Company, "TBLCOMPANY.CITY", "Berlin", "X")))
    ' LoadPlugin puts msprop:Lookup NOPE = 1 on TBLCOMPANY, and DataTable.Select throws on a
    ' filter naming a column the table lacks.
    Assert.Equal({"Berlin", "Berlin", "Hamburg"}, Stored("TBLCOMPANY", "CITY"))
  End Sub

End Class
