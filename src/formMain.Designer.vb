Partial Class formMain
	Inherits System.Windows.Forms.Form

	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	' Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	' NOTE: The following procedure is required by the Windows Form Designer
	' It can be modified using the Windows Form Designer.  
	' Do not modify it using the code editor.
	Friend WithEvents txtSearch As Janus.Windows.GridEX.EditControls.EditBox
	Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents txtReplace As Janus.Windows.GridEX.EditControls.EditBox
	Friend WithEvents comboFields As Janus.Windows.EditControls.UIComboBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents comboTable As Janus.Windows.EditControls.UIComboBox
	Friend WithEvents chkCaseSensitive As Janus.Windows.EditControls.UICheckBox
	Friend WithEvents optSearchParam2 As Janus.Windows.EditControls.UIRadioButton
	Friend WithEvents optSearchParam3 As Janus.Windows.EditControls.UIRadioButton
	Friend WithEvents optSearchParam4 As Janus.Windows.EditControls.UIRadioButton
	Friend WithEvents optSearchParam1 As Janus.Windows.EditControls.UIRadioButton
	Friend WithEvents optReplaceParam2 As Janus.Windows.EditControls.UIRadioButton
	Friend WithEvents optReplaceParam1 As Janus.Windows.EditControls.UIRadioButton
	Friend WithEvents optReplaceParam4 As Janus.Windows.EditControls.UIRadioButton
	Friend WithEvents optReplaceParam5 As Janus.Windows.EditControls.UIRadioButton
	Friend WithEvents optReplaceParam6 As Janus.Windows.EditControls.UIRadioButton
	Friend WithEvents optReplaceParam3 As Janus.Windows.EditControls.UIRadioButton
	Friend WithEvents cmdStart As Janus.Windows.EditControls.UIButton
	Friend WithEvents ProgBar As Janus.Windows.EditControls.UIProgressBar
	Friend WithEvents optSearchParam5 As Janus.Windows.EditControls.UIRadioButton
	Friend WithEvents optReplaceParam7 As Janus.Windows.EditControls.UIRadioButton
	Friend WithEvents UiGroupBox3 As Janus.Windows.EditControls.UIGroupBox
	Friend WithEvents optCurrentLookup As Janus.Windows.EditControls.UIRadioButton
	Friend WithEvents optAll As Janus.Windows.EditControls.UIRadioButton
	Friend WithEvents optReplaceParam8 As Janus.Windows.EditControls.UIRadioButton
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents optSearchParam6 As Janus.Windows.EditControls.UIRadioButton
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formMain))
		Me.txtSearch = New Janus.Windows.GridEX.EditControls.EditBox()
		Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
		Me.optSearchParam6 = New Janus.Windows.EditControls.UIRadioButton()
		Me.optSearchParam5 = New Janus.Windows.EditControls.UIRadioButton()
		Me.chkCaseSensitive = New Janus.Windows.EditControls.UICheckBox()
		Me.optSearchParam2 = New Janus.Windows.EditControls.UIRadioButton()
		Me.optSearchParam3 = New Janus.Windows.EditControls.UIRadioButton()
		Me.optSearchParam4 = New Janus.Windows.EditControls.UIRadioButton()
		Me.optSearchParam1 = New Janus.Windows.EditControls.UIRadioButton()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.txtReplace = New Janus.Windows.GridEX.EditControls.EditBox()
		Me.comboFields = New Janus.Windows.EditControls.UIComboBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox()
		Me.optReplaceParam8 = New Janus.Windows.EditControls.UIRadioButton()
		Me.optReplaceParam7 = New Janus.Windows.EditControls.UIRadioButton()
		Me.optReplaceParam2 = New Janus.Windows.EditControls.UIRadioButton()
		Me.optReplaceParam1 = New Janus.Windows.EditControls.UIRadioButton()
		Me.optReplaceParam4 = New Janus.Windows.EditControls.UIRadioButton()
		Me.optReplaceParam5 = New Janus.Windows.EditControls.UIRadioButton()
		Me.optReplaceParam6 = New Janus.Windows.EditControls.UIRadioButton()
		Me.optReplaceParam3 = New Janus.Windows.EditControls.UIRadioButton()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.comboTable = New Janus.Windows.EditControls.UIComboBox()
		Me.cmdStart = New Janus.Windows.EditControls.UIButton()
		Me.ProgBar = New Janus.Windows.EditControls.UIProgressBar()
		Me.UiGroupBox3 = New Janus.Windows.EditControls.UIGroupBox()
		Me.optAll = New Janus.Windows.EditControls.UIRadioButton()
		Me.optCurrentLookup = New Janus.Windows.EditControls.UIRadioButton()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.UiGroupBox1.SuspendLayout()
		CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.UiGroupBox2.SuspendLayout()
		CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.UiGroupBox3.SuspendLayout()
		Me.SuspendLayout()
		'
		'txtSearch
		'
		Me.txtSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSearch.Location = New System.Drawing.Point(16, 72)
		Me.txtSearch.Name = "txtSearch"
		Me.txtSearch.Size = New System.Drawing.Size(344, 21)
		Me.txtSearch.TabIndex = 2
		Me.txtSearch.TextAlignment = Janus.Windows.GridEX.TextAlignment.Near
		'
		'UiGroupBox1
		'
		Me.UiGroupBox1.Controls.Add(Me.optSearchParam6)
		Me.UiGroupBox1.Controls.Add(Me.optSearchParam5)
		Me.UiGroupBox1.Controls.Add(Me.chkCaseSensitive)
		Me.UiGroupBox1.Controls.Add(Me.optSearchParam2)
		Me.UiGroupBox1.Controls.Add(Me.optSearchParam3)
		Me.UiGroupBox1.Controls.Add(Me.optSearchParam4)
		Me.UiGroupBox1.Controls.Add(Me.optSearchParam1)
		Me.UiGroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.UiGroupBox1.Location = New System.Drawing.Point(8, 200)
		Me.UiGroupBox1.Name = "UiGroupBox1"
		Me.UiGroupBox1.Size = New System.Drawing.Size(360, 120)
		Me.UiGroupBox1.TabIndex = 7
		Me.UiGroupBox1.Text = "Suchparameter"
		'
		'optSearchParam6
		'
		Me.optSearchParam6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optSearchParam6.Location = New System.Drawing.Point(194, 90)
		Me.optSearchParam6.Name = "optSearchParam6"
		Me.optSearchParam6.Size = New System.Drawing.Size(158, 23)
		Me.optSearchParam6.TabIndex = 10
		Me.optSearchParam6.Text = "Feldwert enthält nicht"
		'
		'optSearchParam5
		'
		Me.optSearchParam5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optSearchParam5.Location = New System.Drawing.Point(8, 90)
		Me.optSearchParam5.Name = "optSearchParam5"
		Me.optSearchParam5.Size = New System.Drawing.Size(152, 23)
		Me.optSearchParam5.TabIndex = 9
		Me.optSearchParam5.Text = "Feldwert ignorieren"
		Me.ToolTip1.SetToolTip(Me.optSearchParam5, "Feldwert ignorieren, immer die aktuelle Suche nehmen")
		'
		'chkCaseSensitive
		'
		Me.chkCaseSensitive.BackColor = System.Drawing.Color.Transparent
		Me.chkCaseSensitive.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkCaseSensitive.Location = New System.Drawing.Point(8, 18)
		Me.chkCaseSensitive.Name = "chkCaseSensitive"
		Me.chkCaseSensitive.Size = New System.Drawing.Size(208, 23)
		Me.chkCaseSensitive.TabIndex = 4
		Me.chkCaseSensitive.Text = "Gross-/Kleinschreibung beachten"
		'
		'optSearchParam2
		'
		Me.optSearchParam2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optSearchParam2.Location = New System.Drawing.Point(194, 42)
		Me.optSearchParam2.Name = "optSearchParam2"
		Me.optSearchParam2.Size = New System.Drawing.Size(136, 23)
		Me.optSearchParam2.TabIndex = 6
		Me.optSearchParam2.Text = "Feldwert enthält"
		'
		'optSearchParam3
		'
		Me.optSearchParam3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optSearchParam3.Location = New System.Drawing.Point(8, 66)
		Me.optSearchParam3.Name = "optSearchParam3"
		Me.optSearchParam3.Size = New System.Drawing.Size(144, 23)
		Me.optSearchParam3.TabIndex = 7
		Me.optSearchParam3.Text = "Feldwert beginnt mit"
		'
		'optSearchParam4
		'
		Me.optSearchParam4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optSearchParam4.Location = New System.Drawing.Point(194, 66)
		Me.optSearchParam4.Name = "optSearchParam4"
		Me.optSearchParam4.Size = New System.Drawing.Size(128, 23)
		Me.optSearchParam4.TabIndex = 8
		Me.optSearchParam4.Text = "Feldwert endet mit"
		'
		'optSearchParam1
		'
		Me.optSearchParam1.Checked = True
		Me.optSearchParam1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optSearchParam1.Location = New System.Drawing.Point(8, 42)
		Me.optSearchParam1.Name = "optSearchParam1"
		Me.optSearchParam1.Size = New System.Drawing.Size(152, 23)
		Me.optSearchParam1.TabIndex = 5
		Me.optSearchParam1.TabStop = True
		Me.optSearchParam1.Text = "Feldwert komplett"
		'
		'Label1
		'
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(16, 56)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(312, 16)
		Me.Label1.TabIndex = 8
		Me.Label1.Text = "Suchwert (Bei Ja/Nein Feldern 1 für Ja, 0 für Nein) :"
		'
		'Label2
		'
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.Location = New System.Drawing.Point(16, 104)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(312, 16)
		Me.Label2.TabIndex = 10
		Me.Label2.Text = "Ersetzen mit (Bei Ja/Nein Feldern 1 für Ja, 0 für Nein) :"
		'
		'txtReplace
		'
		Me.txtReplace.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtReplace.Location = New System.Drawing.Point(16, 120)
		Me.txtReplace.Name = "txtReplace"
		Me.txtReplace.Size = New System.Drawing.Size(344, 21)
		Me.txtReplace.TabIndex = 3
		Me.txtReplace.TextAlignment = Janus.Windows.GridEX.TextAlignment.Near
		Me.ToolTip1.SetToolTip(Me.txtReplace, "Es können auch Act Felder angegeben werden z.B. [$TBLCONTACT.USER1$]")
		'
		'comboFields
		'
		Me.comboFields.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.comboFields.Location = New System.Drawing.Point(144, 24)
		Me.comboFields.Name = "comboFields"
		Me.comboFields.Size = New System.Drawing.Size(216, 21)
		Me.comboFields.Sorted = True
		Me.comboFields.TabIndex = 1
		'
		'Label3
		'
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.Location = New System.Drawing.Point(144, 8)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(96, 16)
		Me.Label3.TabIndex = 12
		Me.Label3.Text = "Suchfeld :"
		'
		'UiGroupBox2
		'
		Me.UiGroupBox2.Controls.Add(Me.optReplaceParam8)
		Me.UiGroupBox2.Controls.Add(Me.optReplaceParam7)
		Me.UiGroupBox2.Controls.Add(Me.optReplaceParam2)
		Me.UiGroupBox2.Controls.Add(Me.optReplaceParam1)
		Me.UiGroupBox2.Controls.Add(Me.optReplaceParam4)
		Me.UiGroupBox2.Controls.Add(Me.optReplaceParam5)
		Me.UiGroupBox2.Controls.Add(Me.optReplaceParam6)
		Me.UiGroupBox2.Controls.Add(Me.optReplaceParam3)
		Me.UiGroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.UiGroupBox2.Location = New System.Drawing.Point(8, 325)
		Me.UiGroupBox2.Name = "UiGroupBox2"
		Me.UiGroupBox2.Size = New System.Drawing.Size(360, 139)
		Me.UiGroupBox2.TabIndex = 13
		Me.UiGroupBox2.Text = "Ersetzparameter"
		'
		'optReplaceParam8
		'
		Me.optReplaceParam8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optReplaceParam8.Location = New System.Drawing.Point(8, 112)
		Me.optReplaceParam8.Name = "optReplaceParam8"
		Me.optReplaceParam8.Size = New System.Drawing.Size(344, 23)
		Me.optReplaceParam8.TabIndex = 16
		Me.optReplaceParam8.Text = "Gross- / Kleinschreibung Korrektur (ABC DEF -> Abc Def)"
		'
		'optReplaceParam7
		'
		Me.optReplaceParam7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optReplaceParam7.Location = New System.Drawing.Point(8, 90)
		Me.optReplaceParam7.Name = "optReplaceParam7"
		Me.optReplaceParam7.Size = New System.Drawing.Size(328, 23)
		Me.optReplaceParam7.TabIndex = 15
		Me.optReplaceParam7.Text = "Ans Feldende anhängen (und ggf. mit ; trennen)"
		'
		'optReplaceParam2
		'
		Me.optReplaceParam2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optReplaceParam2.Location = New System.Drawing.Point(194, 18)
		Me.optReplaceParam2.Name = "optReplaceParam2"
		Me.optReplaceParam2.Size = New System.Drawing.Size(158, 23)
		Me.optReplaceParam2.TabIndex = 10
		Me.optReplaceParam2.Text = "Ans Feldende anhängen"
		'
		'optReplaceParam1
		'
		Me.optReplaceParam1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optReplaceParam1.Location = New System.Drawing.Point(8, 18)
		Me.optReplaceParam1.Name = "optReplaceParam1"
		Me.optReplaceParam1.Size = New System.Drawing.Size(160, 23)
		Me.optReplaceParam1.TabIndex = 9
		Me.optReplaceParam1.Text = "Am Feldanfang einfügen"
		'
		'optReplaceParam4
		'
		Me.optReplaceParam4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optReplaceParam4.Location = New System.Drawing.Point(194, 42)
		Me.optReplaceParam4.Name = "optReplaceParam4"
		Me.optReplaceParam4.Size = New System.Drawing.Size(158, 23)
		Me.optReplaceParam4.TabIndex = 12
		Me.optReplaceParam4.Text = "Hinter Suchwert einfügen"
		'
		'optReplaceParam5
		'
		Me.optReplaceParam5.Checked = True
		Me.optReplaceParam5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optReplaceParam5.Location = New System.Drawing.Point(8, 66)
		Me.optReplaceParam5.Name = "optReplaceParam5"
		Me.optReplaceParam5.Size = New System.Drawing.Size(144, 23)
		Me.optReplaceParam5.TabIndex = 13
		Me.optReplaceParam5.TabStop = True
		Me.optReplaceParam5.Text = "Feldwert ersetzen"
		'
		'optReplaceParam6
		'
		Me.optReplaceParam6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optReplaceParam6.Location = New System.Drawing.Point(194, 66)
		Me.optReplaceParam6.Name = "optReplaceParam6"
		Me.optReplaceParam6.Size = New System.Drawing.Size(134, 23)
		Me.optReplaceParam6.TabIndex = 14
		Me.optReplaceParam6.Text = "Suchwert ersetzen"
		'
		'optReplaceParam3
		'
		Me.optReplaceParam3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optReplaceParam3.Location = New System.Drawing.Point(8, 42)
		Me.optReplaceParam3.Name = "optReplaceParam3"
		Me.optReplaceParam3.Size = New System.Drawing.Size(152, 23)
		Me.optReplaceParam3.TabIndex = 11
		Me.optReplaceParam3.Text = "Vor Suchwert einfügen"
		'
		'Label4
		'
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.Location = New System.Drawing.Point(16, 8)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(96, 16)
		Me.Label4.TabIndex = 15
		Me.Label4.Text = "Suchtabelle :"
		'
		'comboTable
		'
		Me.comboTable.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
		Me.comboTable.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.comboTable.Location = New System.Drawing.Point(16, 24)
		Me.comboTable.Name = "comboTable"
		Me.comboTable.Size = New System.Drawing.Size(120, 21)
		Me.comboTable.TabIndex = 0
		'
		'cmdStart
		'
		Me.cmdStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdStart.Icon = CType(resources.GetObject("cmdStart.Icon"), System.Drawing.Icon)
		Me.cmdStart.Location = New System.Drawing.Point(280, 472)
		Me.cmdStart.Name = "cmdStart"
		Me.cmdStart.Size = New System.Drawing.Size(88, 24)
		Me.cmdStart.TabIndex = 15
		Me.cmdStart.Text = "Start"
		'
		'ProgBar
		'
		Me.ProgBar.Location = New System.Drawing.Point(8, 477)
		Me.ProgBar.Name = "ProgBar"
		Me.ProgBar.Size = New System.Drawing.Size(264, 16)
		Me.ProgBar.TabIndex = 17
		Me.ProgBar.TabStop = False
		'
		'UiGroupBox3
		'
		Me.UiGroupBox3.Controls.Add(Me.optAll)
		Me.UiGroupBox3.Controls.Add(Me.optCurrentLookup)
		Me.UiGroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.UiGroupBox3.Location = New System.Drawing.Point(8, 149)
		Me.UiGroupBox3.Name = "UiGroupBox3"
		Me.UiGroupBox3.Size = New System.Drawing.Size(360, 48)
		Me.UiGroupBox3.TabIndex = 18
		Me.UiGroupBox3.Text = "Datensätze"
		'
		'optAll
		'
		Me.optAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optAll.Location = New System.Drawing.Point(194, 16)
		Me.optAll.Name = "optAll"
		Me.optAll.Size = New System.Drawing.Size(136, 23)
		Me.optAll.TabIndex = 6
		Me.optAll.Text = "Alle Datensätze"
		'
		'optCurrentLookup
		'
		Me.optCurrentLookup.Checked = True
		Me.optCurrentLookup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optCurrentLookup.Location = New System.Drawing.Point(8, 16)
		Me.optCurrentLookup.Name = "optCurrentLookup"
		Me.optCurrentLookup.Size = New System.Drawing.Size(152, 23)
		Me.optCurrentLookup.TabIndex = 5
		Me.optCurrentLookup.TabStop = True
		Me.optCurrentLookup.Text = "Aktuelle Suche"
		'
		'formMain
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(378, 504)
		Me.Controls.Add(Me.UiGroupBox3)
		Me.Controls.Add(Me.ProgBar)
		Me.Controls.Add(Me.cmdStart)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.comboTable)
		Me.Controls.Add(Me.UiGroupBox2)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.comboFields)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.txtReplace)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.UiGroupBox1)
		Me.Controls.Add(Me.txtSearch)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.Name = "formMain"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Act Replacer 1.16"
		CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.UiGroupBox1.ResumeLayout(False)
		CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.UiGroupBox2.ResumeLayout(False)
		CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
		Me.UiGroupBox3.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

End Class
