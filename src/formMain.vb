' Runs a bulk search-and-replace over one field of Act contacts, companies, groups or
' opportunities. The load handler fills the table list and the field list, and ComboRefresh
' rebuilds the field list whenever the table changes. A click on start takes either every record
' or the current list. It reads the chosen field of each record as text, passes it through
' ReplaceValue and writes it back only when the text changed. ReplaceValue tests the text against
' the search text in the chosen match mode and builds the new value, with ResolvePattern filling
' [$NAME$] placeholders from the record's own fields; without a license the form stops after five
' changes.
Imports Act.Framework.Contacts
Imports Act.Framework.Companies
Imports Act.Framework.ComponentModel
Imports Act.Framework.Groups
Imports Act.Framework.Opportunities

Public Class formMain

	Private AM As ActManager
	''' <summary>
	''' Licensing state read from a license file in the PlugIns folder below the start-up path. Its
	''' Licensed flag drives the demo marker in the title and the five-change limit in the start
	''' handler.
	''' </summary>
	Private gLicenser As Licenser = New Licenser(28, Application.StartupPath & "\PlugIns\ActReplacer.lic")

	Public Sub New()
		MyBase.New()

		InitializeComponent()
	End Sub

	''' <summary>
	''' Stores the given manager in AM. The load handler and every action read AM without a check,
	''' so the form must be created through this constructor, because the parameterless one leaves
	''' AM empty.
	''' </summary>
	Public Sub New(ByVal ActManager As ActManager)
		MyBase.New()

		InitializeComponent()

		AM = ActManager
	End Sub

	Private Sub formMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Each entry pairs the shown caption with a Source value. SelectedValue returns that value
		' later to filter fields and to pick the record type.
		comboTable.Items.Add("Kontakt", Source.Contact)
		comboTable.Items.Add("Firma", Source.Company)
		comboTable.Items.Add("Gruppe", Source.Group)

		' Opportunities are offered only when ActVersion is 12 or higher.
		If AM.ActVersion >= 12 Then
			comboTable.Items.Add("VKs", Source.Opportunity)
		End If

		' Contacts are preselected, and the field list is filled explicitly so that it matches
		' this choice before the user acts.
		comboTable.SelectedValue = Source.Contact
		ComboRefresh()

		If Not gLicenser.Licensed Then Me.Text &= " (DEMO)"
	End Sub

	''' <summary>
	''' Rebuilds the field list for the selected table, keeping only fields whose Source equals the
	''' selected value. Each field is shown by display name and carries its real name as value,
	''' which the start handler passes on as the field to edit.
	''' </summary>
	Private Sub ComboRefresh()
		comboFields.Items.Clear()
		For Each Field As ActField In AM.FieldList
			If Field.Source = comboTable.SelectedValue Then
				comboFields.Items.Add(Field.DisplayName, Field.RealName)
			End If
		Next
	End Sub

	''' <summary>
	''' Reports whether a field given as TABLE.COLUMN has a pick list that allows several values.
	''' For "Contact.Status" the text splits into table "Contact" and column "Status", which are
	''' looked up in the schema metadata. A name without a dot, an unknown table or column, or any
	''' other error yields False.
	''' </summary>
	Public Function IsMultiSelect(ByVal ActField As String) As Boolean
		'==============================================================
		'Gibt zurück, ob das übergebene Feld eine mehrwertiges Pickfeld ist

		Try
			Dim col As Act.Framework.MetaData.Column
			Dim Table As String = ActField.Split(New Char() {"."c})(0)
			Dim Column As String = ActField.Split(New Char() {"."c})(1)
			col = CType(AM.AppFramework.SchemaMetaData.TableByName(Table), Act.Framework.MetaData.Table).ColumnByName(Column)
			If col.HasPickList Then
				Return col.PickList.IsMultiSelect
			Else
				Return False
			End If
		Catch ex As Exception
			Return False
		End Try
	End Function

	''' <summary>
	''' Replaces every [$NAME$] placeholder in Pattern with the value of field NAME read from
	''' ActObject. Positions are searched in the unchanged Pattern while replacements go into the
	''' copy s, so the offsets found stay valid. An unclosed "[$" ends the loop and stays in the
	''' result as it is.
	''' </summary>
	Public Function ResolvePattern(ByVal Pattern As String, ByVal ActObject As Object) As String
		'=======================================================================
		'Ersetzt Platzhalter im String durch deren Werte
		'Platzhalter Style [$NAME$]

		Dim s As String = Pattern
		Dim StartPos As Integer = 0
		Dim EndPos As Integer = 0

		Do
			' The search resumes after the end of the previous placeholder, so each placeholder is
			' visited once, from left to right.
			StartPos = Pattern.IndexOf("[$", EndPos)
			If StartPos <> -1 Then
				EndPos = Pattern.IndexOf("$]", StartPos + 2)
				If Not (StartPos = -1) And Not (EndPos = -1) Then
					EndPos = EndPos + 2

					' Example: in "Hello [$Name$]" StartPos is 6 and "$]" is at 12, so EndPos
					' becomes 14. The slice is "[$Name$]", and stripping two characters from each
					' end leaves "Name".
					Dim FieldName As String = Pattern.Substring(StartPos, EndPos - StartPos)
					FieldName = FieldName.Substring(2, FieldName.Length - 4)
					Dim Value As String = ""

					' The field is read late bound through Fields(name, True), the same way for
					' every table. A failed read is ignored, so Value stays empty and the
					' placeholder is removed.
					Try
						Select Case comboTable.SelectedValue
							Case Source.Contact
								Value = ActObject.Fields(FieldName, True)

							Case Source.Company
								Value = ActObject.Fields(FieldName, True)

							Case Source.Group
								Value = ActObject.Fields(FieldName, True)

							Case Source.Opportunity
								Value = ActObject.Fields(FieldName, True)

						End Select
					Catch ex As Exception
					End Try
					' Replace swaps every occurrence of the same placeholder at once, so later
					' visits of a repeated placeholder find nothing left to replace.
					s = s.Replace("[$" & FieldName & "$]", Value)
				End If
			End If
		Loop Until (StartPos = -1) Or (EndPos = -1)

		Return s
	End Function

	''' <summary>
	''' Runs the replacement over the selected records, and only one table branch runs. Counter
	''' counts records whose text changed and is reported at the end. Any exception not caught per
	''' record ends the run with an error message.
	''' </summary>
	Private Sub cmdStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdStart.Click
		Try
			ProgBar.Minimum = 0
			ProgBar.Value = 0

			Dim counter As Integer = 0
			' This is decided once per run, since all records share the selected field.
			Dim isMulti As Boolean = IsMultiSelect(comboFields.SelectedValue)

			'Liste holen
			Select Case comboTable.SelectedValue
				Case Source.Contact 'Kontakte 
					Dim Contacts As ContactList
					' With the all option every contact is fetched; otherwise CurrentContactList
					' from AppState is used, with no fallback.
					If optAll.Checked Then
						Contacts = AM.AppFramework.Contacts.GetContacts(Nothing)
					Else
						Contacts = AM.AppState.CurrentContactList
					End If
					ProgBar.Maximum = Contacts.Count
					' Refresher spaces the UI updates to about one per percent of records. With
					' 250 records it is 2, so the form repaints every second record; fewer than
					' 100 records give 0, which is raised to 1 so the Mod below never divides by
					' zero.
					Dim Refresher As Integer = ProgBar.Maximum \ 100
					If Refresher = 0 Then Refresher = 1

					Dim CFD As Act.Framework.Contacts.ContactFieldDescriptor
					CFD = AM.AppFramework.Contacts.GetContactFieldDescriptor(comboFields.SelectedValue, True)
					Dim ThisPerson As Contact
					Dim Value As String
					Dim ReplacedValue As String
					For Each ThisPerson In Contacts
						'Wert ermitteln von jedem Eintrag
						If CFD.ACTFieldType = 0 Then 'Jah/Nein Feld
							' Yes/no fields are turned into "1" or "0" so that they can be
							' compared and edited as text like every other type.
							If AM.nz(CFD.GetValue(ThisPerson), False) = True Then
								Value = "1"
							Else
								Value = "0"
							End If
						Else
							Value = AM.nz(CFD.GetValue(ThisPerson), "")
						End If

						ReplacedValue = ReplaceValue(Value, ThisPerson)

						' Records whose text is unchanged are neither written nor counted.
						If ReplacedValue <> Value Then
							counter += 1
							'Wert zurückspeichern
							Try
								Select Case CFD.ACTFieldType
									Case 0 'Ja/Nein Felder
										' Only the exact text "1" sets the flag; any other result,
										' such as "yes", clears it.
										If ReplacedValue = "1" Then
											CFD.SetValue(ThisPerson, True)
										Else
											CFD.SetValue(ThisPerson, False)
										End If
									Case 9 'Dezimal
										' Val reads only a dot as decimal separator, so commas
										' become dots first and "12,5" becomes 12.5. Val stops at
										' the first character it cannot read, and text without a
										' leading number gives 0.
										CFD.SetValue(ThisPerson, CDec(Val(ReplacedValue.Replace(",", "."))))
									Case 7 'Integer
										' CInt rounds the Val result, so "7.6" is stored as 8.
										CFD.SetValue(ThisPerson, CInt(Val(ReplacedValue)))

									Case Else
										If isMulti Then
											' Multi-select values are split on semicolons, sorted
											' and joined again, so "b;a;c" is stored as "a;b;c".
											Dim Teile() As String = ReplacedValue.Split(";"c)
											Array.Sort(Teile)
											ReplacedValue = ""
											For Each Teil As String In Teile
												ReplacedValue &= Teil & ";"
											Next
											' The loop leaves one trailing semicolon, which is
											' removed here.
											If ReplacedValue.EndsWith(";") Then
												ReplacedValue = ReplacedValue.Substring(0, ReplacedValue.Length - 1)
											End If
											CFD.SetValue(ThisPerson, ReplacedValue)
										Else
											CFD.SetValue(ThisPerson, ReplacedValue)
										End If

								End Select
								' Update writes the record. If it or a SetValue fails, the user is
								' told and the loop goes on with the next record, which still
								' counts as changed.
								ThisPerson.Update()
							Catch ex As Exception
								MsgBox("Wert '" & ReplacedValue & "' konnte nicht geschrieben werden.", MsgBoxStyle.Exclamation, Me.Text)
							End Try
						End If

						ProgBar.Value += 1
						If (ProgBar.Value Mod Refresher) = 0 Then
							Me.Refresh()
							' DoEvents keeps the form painting and responsive while the loop runs
							' on the UI thread.
							Application.DoEvents()
						End If

						' Without a license the loop stops right after the fifth changed record;
						' unchanged records do not count toward the limit.
						If Not gLicenser.Licensed AndAlso counter = 5 Then
							MsgBox("Die Demo-Version ändert maximal 5 Datensätze.", MsgBoxStyle.Exclamation, Me.Text)
							Exit For
						End If
					Next

				Case Source.Company 'Firmen
					Dim Companies As CompanyList
					If optAll.Checked Then
						Companies = AM.AppFramework.Companies.GetCompanies(Nothing)
					Else
						' If the current lookup yields nothing, every company is processed
						' instead. An error reading it stops the run.
						Try
							Companies = AM.AppState.CurrentCompanyList
						Catch ex As Exception
							Throw
						End Try
						If Companies Is Nothing Then
							Companies = AM.AppFramework.Companies.GetCompanies(Nothing)
						End If
					End If
					ProgBar.Maximum = Companies.Count
					Dim Refresher As Integer = ProgBar.Maximum \ 100
					If Refresher = 0 Then Refresher = 1

					Dim CFD As Act.Framework.Companies.CompanyFieldDescriptor
					CFD = AM.AppFramework.Companies.GetCompanyFieldDescriptor(comboFields.SelectedValue, True)
					Dim ThisCompany As Company
					Dim Value As String
					Dim ReplacedValue As String
					For Each ThisCompany In Companies
						'Wert ermitteln von jedem Eintrag
						If CFD.ACTFieldType = 0 Then 'Jah/Nein Feld
							If AM.nz(CFD.GetValue(ThisCompany), False) = True Then
								Value = "1"
							Else
								Value = "0"
							End If
						Else
							Value = AM.nz(CFD.GetValue(ThisCompany), "")
						End If

						ReplacedValue = ReplaceValue(Value, ThisCompany)

						If ReplacedValue <> Value Then
							counter += 1
							'Wert zurückspeichern
							Try
								Select Case CFD.ACTFieldType
									Case 0 'Ja/Nein Felder
										If ReplacedValue = "1" Then
											CFD.SetValue(ThisCompany, True)
										Else
											CFD.SetValue(ThisCompany, False)
										End If
									Case 9 'Dezimal
										CFD.SetValue(ThisCompany, CDec(Val(ReplacedValue.Replace(",", "."))))
									Case 7 'Integer
										CFD.SetValue(ThisCompany, CInt(Val(ReplacedValue)))

									Case Else
										If isMulti Then
											Dim Teile() As String = ReplacedValue.Split(";"c)
											Array.Sort(Teile)
											ReplacedValue = ""
											For Each Teil As String In Teile
												ReplacedValue &= Teil & ";"
											Next
											If ReplacedValue.EndsWith(";") Then
												ReplacedValue = ReplacedValue.Substring(0, ReplacedValue.Length - 1)
											End If
											CFD.SetValue(ThisCompany, ReplacedValue)
										Else
											CFD.SetValue(ThisCompany, ReplacedValue)
										End If

								End Select
								ThisCompany.Update()
							Catch ex As Exception
								MsgBox("Wert '" & ReplacedValue & "' konnte nicht geschrieben werden.", MsgBoxStyle.Exclamation, Me.Text)
							End Try
						End If

						ProgBar.Value += 1
						If (ProgBar.Value Mod Refresher) = 0 Then
							Me.Refresh()
							Application.DoEvents()
						End If

						If Not gLicenser.Licensed AndAlso counter = 5 Then
							MsgBox("Die Demo-Version ändert maximal 5 Datensätze.", MsgBoxStyle.Exclamation, Me.Text)
							Exit For
						End If
					Next

				Case Source.Opportunity
					Dim Opps As OpportunityList
					If optAll.Checked Then
						Opps = AM.AppFramework.Opportunities.GetOpportunities(Nothing)
					Else
						Try
							Opps = AM.AppState.CurrentOpportunities
						Catch ex As Exception
							Throw
						End Try
						If Opps Is Nothing Then
							Opps = AM.AppFramework.Opportunities.GetOpportunities(Nothing)
						End If
					End If
					ProgBar.Maximum = Opps.Count
					Dim Refresher As Integer = ProgBar.Maximum \ 100
					If Refresher = 0 Then Refresher = 1

					' Opportunities use the generic descriptor from GetFieldDescriptor. The read,
					' compare and write steps match the contact branch.
					Dim CFD As Act.Framework.ComponentModel.DBFieldDescriptor
					CFD = AM.AppFramework.Opportunities.GetFieldDescriptor(comboFields.SelectedValue, True)
					Dim ThisOpp As Opportunity
					Dim Value As String
					Dim ReplacedValue As String
					For Each ThisOpp In Opps
						'Wert ermitteln von jedem Eintrag
						If CFD.ACTFieldType = 0 Then 'Jah/Nein Feld
							If AM.nz(CFD.GetValue(ThisOpp), False) = True Then
								Value = "1"
							Else
								Value = "0"
							End If
						Else
							Value = AM.nz(CFD.GetValue(ThisOpp), "")
						End If

						ReplacedValue = ReplaceValue(Value, ThisOpp)

						If ReplacedValue <> Value Then
							counter += 1
							'Wert zurückspeichern
							Try
								Select Case CFD.ACTFieldType
									Case 0 'Ja/Nein Felder
										If ReplacedValue = "1" Then
											CFD.SetValue(ThisOpp, True)
										Else
											CFD.SetValue(ThisOpp, False)
										End If
									Case 9 'Dezimal
										CFD.SetValue(ThisOpp, CDec(Val(ReplacedValue.Replace(",", "."))))
									Case 7 'Integer
										CFD.SetValue(ThisOpp, CInt(Val(ReplacedValue)))

									Case Else
										If isMulti Then
											Dim Teile() As String = ReplacedValue.Split(";"c)
											Array.Sort(Teile)
											ReplacedValue = ""
											For Each Teil As String In Teile
												ReplacedValue &= Teil & ";"
											Next
											If ReplacedValue.EndsWith(";") Then
												ReplacedValue = ReplacedValue.Substring(0, ReplacedValue.Length - 1)
											End If
											CFD.SetValue(ThisOpp, ReplacedValue)
										Else
											CFD.SetValue(ThisOpp, ReplacedValue)
										End If


								End Select
								ThisOpp.Update()
							Catch ex As Exception
								MsgBox("Wert '" & ReplacedValue & "' konnte nicht geschrieben werden.", MsgBoxStyle.Exclamation, Me.Text)
							End Try
						End If

						ProgBar.Value += 1
						If (ProgBar.Value Mod Refresher) = 0 Then
							Me.Refresh()
							Application.DoEvents()
						End If

						If Not gLicenser.Licensed AndAlso counter = 5 Then
							MsgBox("Die Demo-Version ändert maximal 5 Datensätze.", MsgBoxStyle.Exclamation, Me.Text)
							Exit For
						End If
					Next


				Case Source.Group 'Gruppen
					Dim Groups As GroupList
					If optAll.Checked Then
						Groups = AM.AppFramework.Groups.GetGroups(Nothing)
					Else
						Try
							Groups = AM.AppState.CurrentGroupList
						Catch ex As Exception
							Throw
						End Try
						If Groups Is Nothing Then
							Groups = AM.AppFramework.Groups.GetGroups(Nothing)
						End If
					End If
					ProgBar.Maximum = Groups.Count
					Dim Refresher As Integer = ProgBar.Maximum \ 100
					If Refresher = 0 Then Refresher = 1

					' Groups follow the same read, compare and write steps, using the group field
					' descriptor.
					Dim GFD As Act.Framework.Groups.GroupFieldDescriptor
					GFD = AM.AppFramework.Groups.GetGroupFieldDescriptor(comboFields.SelectedValue, True)
					Dim ThisGroup As Group
					Dim Value As String
					Dim ReplacedValue As String
					For Each ThisGroup In Groups
						'Wert ermitteln von jedem Eintrag
						If GFD.ACTFieldType = 0 Then 'Jah/Nein Feld
							If AM.nz(GFD.GetValue(ThisGroup), False) = True Then
								Value = "1"
							Else
								Value = "0"
							End If
						Else
							Value = AM.nz(GFD.GetValue(ThisGroup), "")
						End If

						ReplacedValue = ReplaceValue(Value, ThisGroup)

						If ReplacedValue <> Value Then
							counter += 1
							'Wert zurückspeichern
							Try
								Select Case GFD.ACTFieldType
									Case 0 'Ja/Nein Felder
										If ReplacedValue = "1" Then
											GFD.SetValue(ThisGroup, True)
										Else
											GFD.SetValue(ThisGroup, False)
										End If
									Case 9 'Dezimal
										GFD.SetValue(ThisGroup, CDec(Val(ReplacedValue.Replace(",", "."))))
									Case 7 'Integer
										GFD.SetValue(ThisGroup, CInt(Val(ReplacedValue)))
									Case Else
										If isMulti Then
											Dim Teile() As String = ReplacedValue.Split(";"c)
											Array.Sort(Teile)
											ReplacedValue = ""
											For Each Teil As String In Teile
												ReplacedValue &= Teil & ";"
											Next
											If ReplacedValue.EndsWith(";") Then
												ReplacedValue = ReplacedValue.Substring(0, ReplacedValue.Length - 1)
											End If
											GFD.SetValue(ThisGroup, ReplacedValue)
										Else
											GFD.SetValue(ThisGroup, ReplacedValue)
										End If

								End Select
								ThisGroup.Update()
							Catch ex As Exception
								MsgBox("Wert '" & ReplacedValue & "' konnte nicht geschrieben werden.", MsgBoxStyle.Exclamation, Me.Text)
							End Try
						End If

						ProgBar.Value += 1
						If (ProgBar.Value Mod Refresher) = 0 Then
							Me.Refresh()
							Application.DoEvents()
						End If

						If Not gLicenser.Licensed AndAlso counter = 5 Then
							MsgBox("Die Demo-Version ändert maximal 5 Datensätze.", MsgBoxStyle.Exclamation, Me.Text)
							Exit For
						End If
					Next
			End Select


			' The bar is filled even when the demo limit ended the loop early.
			ProgBar.Value = ProgBar.Maximum
			Me.Refresh()
			' RefreshView is called for CurrentViewName after all writes and before the summary
			' message.
			AM.App.RefreshView(AM.App.CurrentViewName)
			MsgBox("Fertig. (" & counter & " Änderungen)", MsgBoxStyle.Information, Me.Text)
		Catch ex As Exception
			MsgBox("Fehler - " & ex.Message, MsgBoxStyle.Exclamation, Me.Text)
		End Try
	End Sub

	''' <summary>
	''' Returns the new text for one field value, or Value itself when the match fails. Matching
	''' runs on CompareValue, which is the value with its placeholders resolved and, unless case
	''' sensitive, lowered together with the search text. The replace text also has its placeholders
	''' resolved, but it keeps its case.
	''' </summary>
	Private Function ReplaceValue(ByVal Value As String, ByVal ActObject As Object) As String
		'Liefert den neuen Wert wenn die Kriterien erfüllt sind
		'sonst den Original-Wert

		'Kriterien = Feldparameter, Suchwert, Rest...
		Dim CompareValue As String
		Dim Changed As Boolean = False

		CompareValue = ResolvePattern(Value, ActObject)
		Dim textSearch As String = txtSearch.Text
		Dim textReplace As String = ResolvePattern(txtReplace.Text, ActObject)

		If chkCaseSensitive.Checked = False Then
			CompareValue = CompareValue.ToLower
			textSearch = textSearch.ToLower
		End If

		' iStartPos holds where the search text starts in CompareValue, or -1. The insert and
		' replace modes below cut Value at that position, and the modes that test the whole value
		' or its start set it to 0.
		Dim iStartPos As Integer
		If optSearchParam1.Checked Then
			'Match komplett
			iStartPos = 0
			If textSearch = CompareValue Then Changed = True
		ElseIf optSearchParam2.Checked Then
			'Match enthält
			iStartPos = CompareValue.IndexOf(textSearch)
			If iStartPos > -1 Then Changed = True
		ElseIf optSearchParam3.Checked Then
			'Match beginnt mit
			iStartPos = 0
			If CompareValue.StartsWith(textSearch) Then Changed = True
		ElseIf optSearchParam4.Checked Then
			'Match endet mit
			iStartPos = CompareValue.Length - textSearch.Length
			' Example: value "hauptstr" and search "str" give 8 - 3 = 5, which is the start of the
			' suffix.
			If CompareValue.EndsWith(textSearch) Then Changed = True
		ElseIf optSearchParam5.Checked Then
			'nicht überprüfen, immer ändern
			iStartPos = CompareValue.IndexOf(textSearch)
			' This mode changes every record, and iStartPos is still set so that the
			' position-based replace modes can use it.
			Changed = True
		ElseIf optSearchParam6.Checked Then
			'Feldwert enthält nicht
			iStartPos = CompareValue.IndexOf(textSearch)
			' Changed needs the search text to be absent here, so iStartPos is always -1 whenever
			' a change follows.
			If iStartPos = -1 Then Changed = True
		End If


		'neuen Wert ermitteln
		If Not Changed Then
			' Unmatched values come back unchanged, and the caller treats that as no change.
			ReplaceValue = Value
		ElseIf optReplaceParam8.Checked Then
			'Kleinschreibung Korrektur
			Dim Original As String
			' Capitalizes the first character and each one that follows a space, and lowers all
			' others. It works on Value and ignores the replace text, so "hans MÜLLER" becomes
			' "Hans Müller"; an empty value gives an empty result.
			Dim NewValue As String = ""
			Original = Value
			For n As Integer = 0 To Original.Length - 1
				If n = 0 Then
					NewValue = Original.Substring(0, 1).ToUpper
				Else
					If Original.Substring(n - 1, 1) = " " Then
						'nach Leerzeichen alles groß
						NewValue &= Original.Substring(n, 1).ToUpper
					Else
						'sonst alles klein
						NewValue &= Original.Substring(n, 1).ToLower
					End If
				End If
			Next
			ReplaceValue = NewValue


		ElseIf optReplaceParam1.Checked Then
			'Am Feldanfang einfügen
			ReplaceValue = textReplace & Value


		ElseIf optReplaceParam2.Checked Then
			'Ans Feldende anhängen
			ReplaceValue = Value & textReplace


		ElseIf optReplaceParam3.Checked Then
			'Vor Suchstring einfügen
			If iStartPos > 0 Then
				' Example: value "ab-cd" with search "-" in the contains mode and replace "X"
				' gives iStartPos 2 and the result "abX-cd". A start of 0 or -1 puts the text at
				' the front.
				ReplaceValue = Value.Substring(0, iStartPos) & textReplace & Value.Substring(iStartPos)
			Else
				ReplaceValue = textReplace & Value
			End If

		ElseIf optReplaceParam4.Checked Then
			'Hinter Suchstring einfügen
			If iStartPos > -1 AndAlso iStartPos + textSearch.Length <> Value.Length Then
				' The insert point is just after the matched text. If the match reaches the
				' end of the value, or the value lacks the search text, the text is appended.
				ReplaceValue = Value.Substring(0, iStartPos + textSearch.Length) & textReplace & Value.Substring(iStartPos + textSearch.Length)
			Else
				ReplaceValue = Value & textReplace
			End If

		ElseIf optReplaceParam5.Checked Then
			'Feldwert ersetzen
			ReplaceValue = textReplace

		ElseIf optReplaceParam6.Checked Then
			'Suchwert ersetzen
			If iStartPos > 0 Then
				' Example: value "Berlin Mitte" with search "Mitte" and replace "Nord" gives
				' iStartPos 7. The result is "Berlin " plus "Nord" plus the empty rest, which is
				' "Berlin Nord".
				ReplaceValue = Value.Substring(0, iStartPos) & textReplace & Value.Substring(iStartPos + textSearch.Length)
			ElseIf iStartPos = 0 Then
				' A match at the front drops the first textSearch.Length characters, so "Dr.
				' Meier" with search "Dr. " becomes the replace text followed by "Meier".
				ReplaceValue = textReplace & Value.Substring(textSearch.Length)
			Else
				' The value lacks the search text, so there is nothing to replace.
				ReplaceValue = Value
			End If

		ElseIf optReplaceParam7.Checked Then
			'Ans Feldende anhängen durch ;
			If Value.Trim = "" Then
				' An empty or blank value gets the replace text alone, so no leading semicolon
				' appears; otherwise "a" with replace "b" gives "a;b".
				ReplaceValue = textReplace
			Else
				ReplaceValue = Value & ";" & textReplace
			End If

		End If
	End Function

	''' <summary>
	''' Switching tables refreshes the field list so that only fields of the new table can be
	''' chosen.
	''' </summary>
	Private Sub comboTable_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboTable.SelectedIndexChanged
		ComboRefresh()
	End Sub

End Class
