''' <summary>
''' Checks Config's INI access on a temporary file, and how BuildAbsolutePath turns a folder name
''' into a path ending in a backslash. The INI checks cover a second write replacing the first,
''' sections kept apart, a size limit, and a missing key giving the default.
''' </summary>
Public Class ConfigTests

  <Fact>
  Public Sub IniWriteThenRead()
    Dim Settings As New Config(LoadPlugin())
    Dim File As String = IO.Path.GetTempFileName()
    Assert.NotEqual(0, Settings.IniWriteString("Replacer", "Feld", "TBLCONTACT.CITY", File))
    Assert.NotEqual(0, Settings.IniWriteString("Andere", "Feld", "X", File))
    Assert.NotEqual(0, Settings.IniWriteString("Replacer", "Feld", "TBLCONTACT.ZIP", File))

    Assert.Equal("TBLCONTACT.ZIP", Settings.IniReadString("Replacer", "Feld", "", 255, File))
    Assert.Equal("X", Settings.IniReadString("Andere", "Feld", "", 255, File))
    ' A size of 5 gives back only the first four characters.
    Assert.Equal("TBLC", Settings.IniReadString("Replacer", "Feld", "", 5, File))
    Assert.Equal("leer", Settings.IniReadString("Replacer", "Fehlt", "leer", 255, File))
  End Sub

  <Fact>
  Public Sub BuildAbsolutePath()
    Dim Settings As New Config(LoadPlugin())
    ' A name with no drive or UNC prefix is trimmed and placed under the Plugins folder beside the
    ' program.
    Assert.Equal(Application.StartupPath & "\Plugins\Vorlagen\", Settings.BuildAbsolutePath(" Vorlagen "))
    Assert.Equal("C:\Daten\", Settings.BuildAbsolutePath("C:\Daten"))
    Assert.Equal("\\Server\Freigabe\", Settings.BuildAbsolutePath("\\Server\Freigabe\"))
  End Sub

End Class
