Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Plays the host as the example does, on a fresh copy of the sample data, and answers the
''' dialogs that the plug-in opens.
''' </summary>
Friend Module Host

  Public DataFile As String

  Function LoadPlugin(Optional ByVal Major As Integer = 12, Optional ByVal CompanyLookup As String = Nothing) As ActManager
    DataFile = Path.GetTempFileName()
    File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ActDatabase.xml"), DataFile, True)
    If CompanyLookup IsNot Nothing Then File.WriteAllText(DataFile, File.ReadAllText(DataFile).Replace("name=""TBLCOMPANY""", "name=""TBLCOMPANY"" msprop:Lookup=""" & CompanyLookup & """"))
    Dim Plugin As New ActManager
    CType(Plugin, Act.UI.IPlugin).OnLoad(New Act.UI.ActApplication(New Act.Framework.ActFramework(DataFile), New Version(Major, 0)))
    Return Plugin
  End Function

  ''' <summary>Runs the action and closes each dialog it opens; gives back what each said: a
  ''' message box its message, another form its title.</summary>
  Function Answer(ByVal Action As Action) As List(Of String)
    Dim Said As New List(Of String)
    Using Ticker As New Timer With {.Interval = 20}
      AddHandler Ticker.Tick, Sub()
                                For Each Dialog As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList()
                                  Dim Message As FieldInfo = Dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                  Said.Add(If(Message Is Nothing, Dialog.Text, CStr(Message.GetValue(Dialog))))
                                  Dialog.Close()
                                Next
                              End Sub
      Ticker.Start()
      Action()
    End Using
    Return Said
  End Function

  ''' <summary>Opens formMain for the plug-in, lets Setup fill it in, presses Start and gives back
  ''' the messages.</summary>
  Function PressStart(ByVal Plugin As ActManager, ByVal Setup As Action(Of formMain)) As List(Of String)
    Using Form As New formMain(Plugin)
      Form.Show()
      Setup(Form)
      Return Answer(AddressOf Form.cmdStart.PerformClick)
    End Using
  End Function

  ''' <summary>A column of a table as the data file now holds it, one value a row.</summary>
  Function Stored(ByVal Table As String, ByVal Column As String) As String()
    Dim Data As New System.Data.DataSet
    Data.ReadXml(DataFile)
    Return Data.Tables(Table).Rows.Cast(Of System.Data.DataRow).Select(Function(r) Convert.ToString(r(Column), Globalization.CultureInfo.InvariantCulture)).ToArray()
  End Function

End Module
