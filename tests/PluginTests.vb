''' <summary>
''' Checks what the plug-in shows. Its single menu item opens formMain titled as the demo, because
''' Licenser.Licensed is always False here. formMain offers the record kinds, and for each kind its
''' fields sorted by display name with TABLE.COLUMN as value. Opportunities are offered under host
''' version 12 but not 11.
''' </summary>
Public Class PluginTests

  <Fact>
  Public Sub MenuItemOpensFormMainAsDemo()
    Dim Plugin As ActManager = LoadPlugin()
    Dim Item As ToolStripItem = Assert.Single(Plugin.App.MenuBar.Items.Cast(Of ToolStripItem))

    Assert.Equal({"Act Replacer 1.16 (DEMO)"}, Answer(AddressOf Item.PerformClick))
  End Sub

  <Fact>
  Public Sub TablesAndTheirSortedFields()
    Using Form As New formMain(LoadPlugin())
      Form.Show()
      Assert.Equal({"Kontakt", "Firma", "Gruppe", "VKs"}, Texts(Form.comboTable))
      Assert.Equal(Source.Contact, Form.comboTable.SelectedValue)
      Assert.Equal({"Benutzer 1", "Besuche", "Firma", "Interessen", "Kontakt", "Newsletter", "Ort", "PLZ", "Rabatt"}, Texts(Form.comboFields))
      ' Index 6 of the sorted names is Ort, whose entry carries TBLCONTACT.CITY.
      Form.comboFields.SelectedIndex = 6
      Assert.Equal("TBLCONTACT.CITY", Form.comboFields.SelectedValue)

      Form.comboTable.SelectedValue = Source.Opportunity
      Assert.Equal({"ID", "Status", "Summe", "Verkaufschance", "Wahrscheinlichkeit"}, Texts(Form.comboFields))
    End Using

    Using Form As New formMain(LoadPlugin(11))
      Form.Show()
      Assert.Equal({"Kontakt", "Firma", "Gruppe"}, Texts(Form.comboTable))
    End Using
  End Sub

  Private Shared Function Texts(ByVal Combo As ComboBox) As String()
    Return Combo.Items.Cast(Of Object).Select(Function(Entry) Entry.ToString()).ToArray()
  End Function

End Class
