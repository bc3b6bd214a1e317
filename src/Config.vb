' Builds folder paths under the application's plug-in folder and reads and writes INI values
' through the Windows profile-string API. The constructor fixes the file used by the private
' INIRead and INIWrite helpers, while IniReadString and IniWriteString take the file path from the
' caller. Reads fill a space-padded buffer and keep only as many characters as the API reports
' copied.
Option Explicit On

Public Class Config

  Private AM As ActManager
  Private INIFile As String
  Private Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer 'Schreibt in die INI
  Private Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer  ' Liest aus der INI 

  Public Sub New(ByVal ActManager As ActReplacer.ActManager)
    AM = ActManager
    INIFile = Application.StartupPath & "\PlugIns\ActeMailConnect.ini"
  End Sub

  Public Sub ReadConfig()

  End Sub

  Public Function BuildAbsolutePath(ByVal strFolder As String) As String
    Dim strTemp As String
    strTemp = strFolder.Trim

    If Not strTemp.EndsWith("\") Then strTemp += "\"
    ' Mid is 1-based, so this tests the second character: "D:\Data" or "\\server" counts as
    ' absolute, while "Templates" becomes the startup path plus "\Plugins\Templates\".
    If Mid(strTemp, 2, 1) = ":" Or Mid(strTemp, 2, 1) = "\" Then
      Return strTemp
    Else
      Return Application.StartupPath + "\Plugins\" + strTemp
    End If
  End Function

  Public Sub WriteConfig()

  End Sub

  Private Function INIRead(ByVal Section As String, ByVal Title As String, ByVal Standard As String) As String
    Dim rc As Integer
    Dim ret As String

    ret = Space$(1024)    'gibt den Puffer an 
    rc = GetPrivateProfileString(Section, Title, Standard, ret, 1024, INIFile)  ' liest den Wert aus der INI

    ' rc is the count of characters copied without the terminator, so the substring drops the
    ' padding; longer values come back truncated to the buffer.
    INIRead = ret.Substring(0, rc)

  End Function

  Private Sub INIWrite(ByVal Section As String, ByVal Title As String, ByVal Value As String) 'neuen Wert schreiben (wird gerade nicht verwendet)
    WritePrivateProfileString(Section, Title, Value, INIFile)
  End Sub

  Public Function IniReadString(ByVal Sektion As String, ByVal Titel As String, ByVal Vorgabe As String, ByVal Laenge As Short, ByVal Datei As String) As String
    Dim Puffer As String
    Dim Ergebnis As String
    Dim Gelesen As Integer

    'Gib den Puffer den er benötigt
    Puffer = Space$(Laenge + 1)

    'Lies den Wert
    Gelesen = GetPrivateProfileString(Sektion, Titel, Vorgabe, Puffer, Laenge, Datei)

    'Schneide den hinteren Rest des Puffers ab
    Ergebnis = Puffer.Substring(0, Gelesen)
    Return Ergebnis

  End Function


  Public Function IniWriteString(ByVal Sektion As String, ByVal Titel As String, ByVal Inhalt As String, ByVal Datei As String) As Integer
    Dim Erfolg As Integer

    Erfolg = WritePrivateProfileString(Sektion, Titel, Inhalt, Datei)
    ' Nonzero from the API means the write succeeded; zero means it failed.
    Return (Erfolg)

  End Function


End Class
