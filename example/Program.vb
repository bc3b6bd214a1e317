''' <summary>
''' Plays the host: opens the stand-in framework on the data file named on the command line,
''' creates the host window with version 12, loads the plug-in through its interface and runs the
''' window.
''' </summary>
Module Program

  Sub Main(ByVal args() As String)
    Dim Host As New Act.UI.ActApplication(New Act.Framework.ActFramework(args(0)), New Version(12, 0))
    Dim Plugin As Act.UI.IPlugin = New ActReplacer.ActManager
    Plugin.OnLoad(Host)
    Application.Run(Host)
    Plugin.OnUnLoad()
  End Sub

End Module
