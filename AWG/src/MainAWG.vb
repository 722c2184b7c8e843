' Starts the application and holds the helpers its forms share. Startup covers single-instance
' checking, install steps and a relaunch loop around the main window. The helpers open the
' options, burning and help dialogs, create shell shortcuts, list folders, escape text for
' generated pages, format durations and OS names, and place windows. Settings live in
' awg-config.xml beside the executable, one key per call through Cfg, which reloads and saves the
' whole file every time. ConvCharToWeb emits single-byte percent codes, which fit the ISO-8859-1
' charset declared by the ToolsDiv headers and by Cfg.
Imports System.IO

Module MainAWG

  <STAThread()> _
  Function Main() As Integer


    ' Refuses to run a second copy, using PrevInstance's count of processes that share this
    ' process name.
    If PrevInstance() = True Then
      MsgBox("Ce programme est déjà démarré.", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Exclamation, Application.ProductName)
      Exit Function

    End If
    ' Ajoute un thème graphique
    Try
      ' Visual styles must be enabled before the first form is created. If this fails, the windows
      ' just keep the classic look.
      Application.EnableVisualStyles()
      Application.DoEvents()
    Catch ex As Exception
    End Try
    ' Both setup steps act only when the executable sits in a folder whose parent has a fixed
    ' name, so a copy run from anywhere else skips them.
    Install.ExpandRessources()
    Install.SendToMaker()

    Dim sFicNn As String
    Dim bRéessayer As Boolean
    Dim bNewProjet As Boolean
    Dim MainAWGUI As MainUI

    Dim sParms As String()
    ' GetCommandLineArgs puts the executable path at index 0, so index 1 is the first real
    ' argument, such as a folder sent through the SendTo shortcut.
    sParms = System.Environment.GetCommandLineArgs()
    bNewProjet = False
    If UBound(sParms) > 0 Then
      sFicNn = CStr(sParms(1))
      ' An argument that names an existing folder is opened as a project. Any other argument sends
      ' Main straight to its return value of 1.
      bNewProjet = Directory.Exists(sFicNn)

    Else
      sFicNn = ""
    End If

    If sFicNn <> "" And bNewProjet = False Then
      Main = 1

    Else
      bRéessayer = True
      ' The language lookup runs once, before the loop, so every reloaded window uses the same
      ' result.
      LanguageMod.LanguageChercher()

      Try ' Ca me gonfle de la voir dans VS.net stupide

        ' Each pass builds a fresh MainUI and runs it until it closes. The window's ReLoad flag,
        ' read after Run returns, decides whether another pass starts, which lets the UI restart
        ' itself.
        Do While bRéessayer = True

          MainAWGUI = New MainUI()
          If bNewProjet = True Then
            If sFicNn <> "" Then
              MainAWGUI.ComboBox1.Text = sFicNn
            End If
            ' Clearing the path means only the first window gets the folder prefilled. Windows
            ' opened by later reloads start empty.
            sFicNn = ""
          End If
          Application.Run(MainAWGUI)
          bRéessayer = MainAWGUI.ReLoad
          MainAWGUI = Nothing

        Loop

      Catch ex As Exception

        ' An exception escaping any window ends the loop. The user is then offered the full trace
        ' in Notepad, and No is the default button so pressing Enter does not launch it.
        If MessageBox.Show(ex.Message & vbCrLf & vbCrLf & "Coller l'erreur dans le bloc notes pour l'envoyer par email à l'auteur ?", "Erreur", _
          MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = _
          DialogResult.Yes Then
          ' Notepad is started with focus first, so the Shift+Insert sent below pastes into it.
          ' Passing True to SetDataObject keeps the text on the clipboard after this process
          ' exits.
          Shell("notepad.exe", AppWinStyle.MaximizedFocus)
          Clipboard.SetDataObject(ex.ToString, True)
          System.Windows.Forms.SendKeys.SendWait("+{INSERT}")
        End If

      End Try

      MainAWGUI = Nothing
      Application.Exit()
    End If
  End Function


  ''' <summary>
  ''' The "/e," switch opens Explorer with the folder tree beside sPath, and the quotes keep a path
  ''' with spaces as one argument. Errors are shown in a message box instead of being thrown.
  ''' </summary>
  Friend Sub ShowExplorerOn(ByVal sPath As String)

    Try
      Dim startInfo As New System.Diagnostics.ProcessStartInfo
      startInfo.FileName = "Explorer.exe"
      startInfo.UseShellExecute = True


      startInfo.Arguments = "/e, """ & sPath & """"
      startInfo.WindowStyle = ProcessWindowStyle.Normal
      System.Diagnostics.Process.Start(startInfo)

    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly)
    End Try

  End Sub
  ''' <summary>
  ''' Loads four settings into the dialog, defaulting Grv_CD to 700 and the others to empty text.
  ''' All four are written back only when the dialog returns OK, so Cancel discards every edit.
  ''' </summary>
  Friend Sub ShowOptions(ByVal strSrcEncours As String, ByVal FrmParent As Form)
    Dim oCfg As New MainAWG.Cfg
    Dim sCfgFile As String = System.IO.Path.Combine(Application.StartupPath, "awg-config.xml")

    Dim FrmOptions As New CfgUI
    FrmOptions._CheminEncours = strSrcEncours

    FrmOptions.TextBox1.Text = oCfg.Read("Grv_CD", "700", sCfgFile)
    FrmOptions.txtWPW.Text = oCfg.Read("WPW", "", sCfgFile)
    FrmOptions.txtWPWArg.Text = oCfg.Read("WPWa", "", sCfgFile)
    FrmOptions.txtBg.Text = oCfg.Read("Bg", "", sCfgFile)
    ' Keeps the background value from before the dialog so a change can be detected afterwards and
    ' the restart notice shown.
    Dim sTmp As String = FrmOptions.txtBg.Text

    If FrmOptions.ShowDialog(FrmParent) <> DialogResult.OK Then
      FrmOptions.Dispose()
      Return
    End If
    If sTmp <> FrmOptions.txtBg.Text Then
      MessageBox.Show(FrmOptions.Label2.Text & vbCrLf & vbCrLf & "Le changement de cette option nécessite de relancer l'application.", "AWG", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End If
    ' Each Write reloads and saves the config file, so these four keys cost four full saves.
    oCfg.Write("Grv_CD", FrmOptions.TextBox1.Text, sCfgFile)
    oCfg.Write("WPW", FrmOptions.txtWPW.Text, sCfgFile)
    oCfg.Write("WPWa", FrmOptions.txtWPWArg.Text, sCfgFile)
    oCfg.Write("Bg", FrmOptions.txtBg.Text, sCfgFile)
    FrmOptions.Dispose()

  End Sub

  ''' <summary>
  ''' Hands the source folder to the burn dialog as a DirectoryInfo. Any error, including a bad path
  ''' when building the DirectoryInfo, is reported in a message box rather than thrown.
  ''' </summary>
  Friend Sub ShowBurnDialogWithWindows(ByVal sDoss As String, ByVal FrmParent As Form)
    Try
      Dim FrmBurn As New BurnViaWindows
      Dim dSrc As New System.IO.DirectoryInfo(sDoss)
      FrmBurn._DISrc = dSrc
      FrmBurn.ShowDialog(FrmParent)
      FrmBurn.Dispose()
      FrmBurn = Nothing
    Catch ex As Exception
      MessageBox.Show("Un problème est survenu lors de l'utilisation de cette fontionnalité : graver via Windows" & _
      vbCrLf & vbCrLf & ex.Message, "AWG", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub
  Friend Sub ShowBurnDialogWithNero(ByVal sDoss As String, ByVal FrmParent As Form)
    Dim FrmBurn As BurnViaNero
    Dim NBurn As System.Object

    Try
      ' Creating the COM object only checks that the burning component is registered. CreateObject
      ' throws when the ProgID is unknown, which the Catch reports, and the Nothing test covers
      ' the remaining outcome.
      NBurn = CreateObject("Nero.Nero")
      If NBurn Is Nothing Then
        MessageBox.Show("Un problème est survenu lors de l'utilisation de cette fontionnalité : graver via Nero Burning ROM ® - Ahead © - www.nero.com" & vbCrLf & vbCrLf & "Nero introuvable", "AWG", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Exit Sub
      End If
    Catch ex As Exception
      MessageBox.Show("Un problème est survenu lors de l'utilisation de cette fontionnalité : graver via Nero Burning ROM ® - Ahead © - www.nero.com" & vbCrLf & vbCrLf & ex.Message, "AWG", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Exit Sub
    End Try

    ' The probe object is released here. Only the folder is passed to the dialog.
    NBurn = Nothing
    Try
      FrmBurn = New BurnViaNero
      Dim dSrc As New System.IO.DirectoryInfo(sDoss)
      FrmBurn._DISrc = dSrc
      FrmBurn.ShowDialog(FrmParent)
      FrmBurn.Dispose()
      FrmBurn = Nothing
    Catch ex As Exception
      MessageBox.Show("Un problème est survenu lors de l'utilisation de cette fontionnalité : graver via Nero Burning ROM ® - Ahead © - www.nero.com" & vbCrLf & vbCrLf & ex.Message, "AWG", MessageBoxButtons.OK, MessageBoxIcon.Error)
      FrmBurn = Nothing
    End Try

  End Sub

  ''' <summary>
  ''' Starts the help viewer on awg.hlp, located in the folder of the executing assembly. Errors
  ''' such as a missing viewer are shown in a message box.
  ''' </summary>
  Friend Function AfficheAide(ByVal sContext As String) As Boolean
    'XP : evite awg.chm car depend de hh.dll, pas sûr si dll dispo par defaut, et pas de risque à avoir les 2 utilisé par l'appli
    Dim sPAth As String = System.IO.Path.GetDirectoryName([System].Reflection.Assembly.GetExecutingAssembly.Location)
    Dim sAideFic As String = "awg.hlp"
    sAideFic = IO.Path.Combine(sPAth, sAideFic)
    Try
      Dim startInfo As New System.Diagnostics.ProcessStartInfo
      startInfo.FileName = "winhlp32.exe"
      If sContext <> "" Then
        ' "-n" followed by the context number opens winhlp32 on that topic. An empty context opens
        ' the help file at its start. The path is quoted so spaces survive.
        startInfo.Arguments = "-n" & sContext & " """ & sAideFic & """"
      Else
        startInfo.Arguments = """" & sAideFic & """"
      End If

      startInfo.UseShellExecute = True
      System.Diagnostics.Process.Start(startInfo)
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly)
    End Try

  End Function
  ''' <summary>
  ''' Recreates a desktop shortcut named sNom that points at sFic and uses the .ico file sharing the
  ''' executable's name. Kill throws when no old link exists and that is ignored. Every other
  ''' failure is swallowed too, so the caller gets no signal.
  ''' </summary>
  Friend Sub Raccourci(ByVal sNom As String, ByVal sFic As String)
    Try
      Dim sFicLnk As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Desktop) & "\" & sNom & ".lnk"
      Try
        Kill(sFicLnk)
      Catch ex As Exception
      End Try
      Dim objShell As Object
      Dim objLink As Object
      objShell = CreateObject("WScript.Shell")
      ' CreateShortcut only builds the link in memory. Nothing is written to disk until Save.
      objLink = objShell.CreateShortcut(sFicLnk)
      objLink.TargetPath = sFic
      objLink.WindowStyle = 1
      objLink.IconLocation = Path.ChangeExtension(Application.ExecutablePath, "ico") & ", 0"
      objLink.Save()
    Catch ex As Exception
    End Try

  End Sub

  ''' <summary>
  ''' Returns the immediate subfolders as a VB Collection, which is indexed from 1. On error a
  ''' message box names the folder, and the collection holds whatever was added before the failure.
  ''' </summary>
  Friend Function collFolders(ByVal oDir As DirectoryInfo) As Collection
    Dim oColl As New Collection
    Dim oSousDir As DirectoryInfo
    Try
      ' The pattern "*.*" follows Windows wildcard rules, so it also matches folder names without
      ' a dot.
      For Each oSousDir In oDir.GetDirectories("*.*")
        oColl.Add(oSousDir)
      Next

    Catch ex As Exception
      'Can get some escaping errors there
      MessageBox.Show(oDir.FullName & vbCrLf & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    Return oColl
  End Function

  ''' <summary>
  ''' Lists the files directly in oDir whose names start with "_awg.", for example "_awg.txt".
  ''' Errors are handled as in collFolders.
  ''' </summary>
  Friend Function collFilesAWG(ByVal oDir As DirectoryInfo) As Collection
    Dim oColl As New Collection
    Dim oSousDir As FileInfo
    Try
      For Each oSousDir In oDir.GetFiles("_awg.*")
        oColl.Add(oSousDir)
      Next
    Catch ex As Exception
      'Can get some escaping errors there
      MessageBox.Show(oDir.FullName & vbCrLf & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    Return oColl
  End Function
  ''' <summary>
  ''' Lists the files matching awg.*.*, such as "awg.blue.css". Errors are shown the same way as in
  ''' collFolders.
  ''' </summary>
  Friend Function collFilesAWGStyle(ByVal oDir As DirectoryInfo) As Collection
    Dim oColl As New Collection
    Dim oSousDir As FileInfo
    Try
      For Each oSousDir In oDir.GetFiles("awg.*.*")
        oColl.Add(oSousDir)
      Next
    Catch ex As Exception
      'Can get some escaping errors there
      MessageBox.Show(oDir.FullName & vbCrLf & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    Return oColl
  End Function
  ''' <summary>
  ''' Keeps the files whose lowercased extension passes ExtensionEstConnu. It drops any whose name
  ''' without its last extension is "_awg.bg", e.g. "_awg.bg.jpg". Unlike the other listings, errors
  ''' here are swallowed without a message.
  ''' </summary>
  Friend Function collFilesWithoutAWG(ByVal oDir As DirectoryInfo) As Collection
    Dim oColl As New Collection
    Dim oSousDir As FileInfo

    Try
      For Each oSousDir In oDir.GetFiles("*.*")
        If ExtensionEstConnu(oSousDir.Extension.ToLower) Then
          If Path.GetFileNameWithoutExtension(oSousDir.Name) <> "_awg.bg" Then
            oColl.Add(oSousDir)
          End If
        End If
      Next
    Catch ex As Exception
      'Can get some escaping errors there
    End Try
    Return oColl
  End Function
  ''' <summary>
  ''' Skips any folder whose name minus its last dot part is "_awg", so both "_awg" and "_awg.old"
  ''' are left out.
  ''' </summary>
  Friend Function collFoldersWithoutAWG(ByVal oDir As DirectoryInfo) As Collection
    Dim oColl As New Collection
    Dim oSousDir As DirectoryInfo

    Try
      For Each oSousDir In oDir.GetDirectories("*.*")
        If Path.GetFileNameWithoutExtension(oSousDir.Name) <> "_awg" Then
          oColl.Add(oSousDir)
        End If

      Next

    Catch ex As Exception
      'Can get some escaping errors there
      MessageBox.Show(oDir.FullName & vbCrLf & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    Return oColl
  End Function

  ''' <summary>
  ''' Converts the text one character at a time through ConvCharToWeb and joins the results: True
  ''' gives HTML text, False gives URL text. DoEvents runs once per call so pending window messages
  ''' are handled between strings. Empty input never enters the loop, so the result is Nothing
  ''' rather than "".
  ''' </summary>
  Friend Function ConvStringToWeb(ByVal sChnAconvertir As String, ByVal bRéponseWebTrueUrlFalse As Boolean) As String
    System.Windows.Forms.Application.DoEvents()
    Dim l As Integer = 1
    Do While l <= Len(sChnAconvertir)
      Dim c As String = Mid(sChnAconvertir, l, 1)
      ConvStringToWeb &= ConvCharToWeb(c, bRéponseWebTrueUrlFalse)
      l += 1
    Loop
  End Function

  ''' <summary>
  ''' Maps one character through a fixed table, and the first matching Case wins. Characters not
  ''' listed, such as "/", ":" or "?", come back unchanged in both modes.
  ''' </summary>
  Friend Function ConvCharToWeb(ByVal sCar As String, ByVal bRéponseWebTrueUrlFalse As Boolean) As String
    Dim CharWeb As String, CharUrl As String, CharNormal As String
    Const bWebTrueUrlFalse As Boolean = True
    Select Case sCar
      ' A space becomes "&nbsp;" in HTML, so several spaces in a row stay visible. In URLs it
      ' becomes "%20".
      Case " "
        CharNormal = "&nbsp;"
        CharWeb = " "
        CharUrl = "%20"
      Case "!"
        CharNormal = "!"
        CharWeb = "_"
        CharUrl = "!"
      Case "#"
        CharNormal = "#"
        CharWeb = "#"
        CharUrl = "#"
      Case "$"
        CharNormal = "$"
        CharWeb = "$"
        CharUrl = "$"
      ' In URLs the percent sign itself must become "%25", or it would be read as the start of an
      ' escape.
      Case "%"
        CharNormal = "%"
        CharWeb = "%"
        CharUrl = "%25"
      Case "&"
        CharNormal = "&amp;"
        CharWeb = "&"
        CharUrl = "&"
      Case "'"
        CharNormal = "'"
        CharWeb = "'"
        CharUrl = "%27"
      Case "("
        CharNormal = "("
        CharWeb = "("
        CharUrl = "("
      Case ")"
        CharNormal = ")"
        CharWeb = ")"
        CharUrl = ")"
      Case "+"
        CharNormal = "+"
        CharWeb = "+"
        CharUrl = "+"
      Case ","
        CharNormal = ","
        CharWeb = ","
        CharUrl = ","
      Case "-"
        CharNormal = "-"
        CharWeb = "-"
        CharUrl = "-"
      Case "."
        CharNormal = "."
        CharWeb = "."
        CharUrl = "."
      Case "0"
        CharNormal = "0"
        CharWeb = "0"
        CharUrl = "0"
      Case "1"
        CharNormal = "1"
        CharWeb = "1"
        CharUrl = "1"
      Case "2"
        CharNormal = "2"
        CharWeb = "2"
        CharUrl = "2"
      Case "3"
        CharNormal = "3"
        CharWeb = "3"
        CharUrl = "3"
      Case "4"
        CharNormal = "4"
        CharWeb = "4"
        CharUrl = "4"
      Case "5"
        CharNormal = "5"
        CharWeb = "5"
        CharUrl = "5"
      Case "6"
        CharNormal = "6"
        CharWeb = "6"
        CharUrl = "6"
      Case "7"
        CharNormal = "7"
        CharWeb = "7"
        CharUrl = "7"
      Case "8"
        CharNormal = "8"
        CharWeb = "8"
        CharUrl = "8"
      Case "9"
        CharNormal = "9"
        CharWeb = "9"
        CharUrl = "9"
      Case ";"
        CharNormal = ";"
        CharWeb = ";"
        CharUrl = ";"
      Case "="
        CharNormal = "="
        CharWeb = "="
        CharUrl = "="
      Case "@"
        CharNormal = "@"
        CharWeb = "@"
        CharUrl = "@"
      Case "A"
        CharNormal = "A"
        CharWeb = "A"
        CharUrl = "A"
      Case "B"
        CharNormal = "B"
        CharWeb = "B"
        CharUrl = "B"
      Case "C"
        CharNormal = "C"
        CharWeb = "C"
        CharUrl = "C"
      Case "D"
        CharNormal = "D"
        CharWeb = "D"
        CharUrl = "D"
      Case "E"
        CharNormal = "E"
        CharWeb = "E"
        CharUrl = "E"
      Case "F"
        CharNormal = "F"
        CharWeb = "F"
        CharUrl = "F"
      Case "G"
        CharNormal = "G"
        CharWeb = "G"
        CharUrl = "G"
      Case "H"
        CharNormal = "H"
        CharWeb = "H"
        CharUrl = "H"
      Case "I"
        CharNormal = "I"
        CharWeb = "I"
        CharUrl = "I"
      Case "J"
        CharNormal = "J"
        CharWeb = "J"
        CharUrl = "J"
      Case "K"
        CharNormal = "K"
        CharWeb = "K"
        CharUrl = "K"
      Case "L"
        CharNormal = "L"
        CharWeb = "L"
        CharUrl = "L"
      Case "M"
        CharNormal = "M"
        CharWeb = "M"
        CharUrl = "M"
      Case "N"
        CharNormal = "N"
        CharWeb = "N"
        CharUrl = "N"
      Case "O"
        CharNormal = "O"
        CharWeb = "O"
        CharUrl = "O"
      Case "P"
        CharNormal = "P"
        CharWeb = "P"
        CharUrl = "P"
      Case "Q"
        CharNormal = "Q"
        CharWeb = "Q"
        CharUrl = "Q"
      Case "R"
        CharNormal = "R"
        CharWeb = "R"
        CharUrl = "R"
      Case "S"
        CharNormal = "S"
        CharWeb = "S"
        CharUrl = "S"
      Case "T"
        CharNormal = "T"
        CharWeb = "T"
        CharUrl = "T"
      Case "U"
        CharNormal = "U"
        CharWeb = "U"
        CharUrl = "U"
      Case "V"
        CharNormal = "V"
        CharWeb = "V"
        CharUrl = "V"
      Case "W"
        CharNormal = "W"
        CharWeb = "W"
        CharUrl = "W"
      Case "X"
        CharNormal = "X"
        CharWeb = "X"
        CharUrl = "X"
      Case "Y"
        CharNormal = "Y"
        CharWeb = "Y"
        CharUrl = "Y"
      Case "Z"
        CharNormal = "Z"
        CharWeb = "Z"
        CharUrl = "Z"
      Case "["
        CharNormal = "["
        CharWeb = "["
        CharUrl = "%5B"
      Case "]"
        CharNormal = "]"
        CharWeb = "]"
        CharUrl = "%5D"
      Case "^"
        CharNormal = "^"
        CharWeb = "^"
        CharUrl = "%5E"
      Case "_"
        CharNormal = "_"
        CharWeb = "_"
        CharUrl = "_"
      Case "`"
        CharNormal = "`"
        CharWeb = "`"
        CharUrl = "%60"
      Case "a"
        CharNormal = "a"
        CharWeb = "a"
        CharUrl = "a"
      Case "b"
        CharNormal = "b"
        CharWeb = "b"
        CharUrl = "b"
      Case "c"
        CharNormal = "c"
        CharWeb = "c"
        CharUrl = "c"
      Case "d"
        CharNormal = "d"
        CharWeb = "d"
        CharUrl = "d"
      Case "e"
        CharNormal = "e"
        CharWeb = "e"
        CharUrl = "e"
      Case "f"
        CharNormal = "f"
        CharWeb = "f"
        CharUrl = "f"
      Case "g"
        CharNormal = "g"
        CharWeb = "g"
        CharUrl = "g"
      Case "h"
        CharNormal = "h"
        CharWeb = "h"
        CharUrl = "h"
      Case "i"
        CharNormal = "i"
        CharWeb = "i"
        CharUrl = "i"
      Case "j"
        CharNormal = "j"
        CharWeb = "j"
        CharUrl = "j"
      Case "k"
        CharNormal = "k"
        CharWeb = "k"
        CharUrl = "k"
      Case "l"
        CharNormal = "l"
        CharWeb = "l"
        CharUrl = "l"
      Case "m"
        CharNormal = "m"
        CharWeb = "m"
        CharUrl = "m"
      Case "n"
        CharNormal = "n"
        CharWeb = "n"
        CharUrl = "n"
      Case "o"
        CharNormal = "o"
        CharWeb = "o"
        CharUrl = "o"
      Case "p"
        CharNormal = "p"
        CharWeb = "p"
        CharUrl = "p"
      Case "q"
        CharNormal = "q"
        CharWeb = "q"
        CharUrl = "q"
      Case "r"
        CharNormal = "r"
        CharWeb = "r"
        CharUrl = "r"
      Case "s"
        CharNormal = "s"
        CharWeb = "s"
        CharUrl = "s"
      Case "t"
        CharNormal = "t"
        CharWeb = "t"
        CharUrl = "t"
      Case "u"
        CharNormal = "u"
        CharWeb = "u"
        CharUrl = "u"
      Case "v"
        CharNormal = "v"
        CharWeb = "v"
        CharUrl = "v"
      Case "w"
        CharNormal = "w"
        CharWeb = "w"
        CharUrl = "w"
      Case "x"
        CharNormal = "x"
        CharWeb = "x"
        CharUrl = "x"
      Case "y"
        CharNormal = "y"
        CharWeb = "y"
        CharUrl = "y"
      Case "z"
        CharNormal = "z"
        CharWeb = "z"
        CharUrl = "z"
      Case "{"
        CharNormal = "{"
        CharWeb = "{"
        CharUrl = "%7B"
      Case "}"
        CharNormal = "}"
        CharWeb = "}"
        CharUrl = "%7D"
      Case "~"
        CharNormal = "~"
        CharWeb = "~"
        CharUrl = "%7E"
      Case ChrW(&H7F)
        CharNormal = ChrW(&H7F)
        CharWeb = "_"
        CharUrl = "%7F"
      ' From here on the HTML side uses a named entity where one exists, such as "&euro;", and
      ' otherwise a numeric reference such as "&#130;".
      Case "€"
        CharNormal = "&euro;"
        CharWeb = "E"
        CharUrl = "%80"
      Case "‚"
        CharNormal = "&#130;"
        CharWeb = "‚"
        CharUrl = "%82"
      Case "ƒ"
        CharNormal = "&#131;"
        CharWeb = "_"
        CharUrl = "%83"
      Case "„"
        CharNormal = "&#132;"
        CharWeb = "_"
        CharUrl = "%84"
      Case "…"
        CharNormal = "&#133;"
        CharWeb = "_"
        CharUrl = "%85"
      Case "†"
        CharNormal = "&#134;"
        CharWeb = "_"
        CharUrl = "%86"
      Case "‡"
        CharNormal = "&#135;"
        CharWeb = "_"
        CharUrl = "%87"
      Case "ˆ"
        CharNormal = "&#136;"
        CharWeb = "_"
        CharUrl = "%88"
      Case "‰"
        CharNormal = "&#137;"
        CharWeb = "_"
        CharUrl = "%89"
      Case "Š"
        CharNormal = "&#138;"
        CharWeb = "_"
        CharUrl = "%8A"
      Case "‹"
        CharNormal = "&#139;"
        CharWeb = "_"
        CharUrl = "%8B"
      Case "Œ"
        CharNormal = "&#140;"
        CharWeb = "_"
        CharUrl = "%8C"
      Case "'"
        CharNormal = "&#145;"
        CharWeb = "_"
        CharUrl = "%91"
      Case "'"
        CharNormal = "&#146;"
        CharWeb = "_"
        CharUrl = "%92"
      Case "o"
        CharNormal = "&#149;"
        CharWeb = "_"
        CharUrl = "%95"
      Case "-"
        CharNormal = "&#150;"
        CharWeb = "_"
        CharUrl = "%96"
      Case "-"
        CharNormal = "&#151;"
        CharWeb = "_"
        CharUrl = "%97"
      Case "˜"
        CharNormal = "&#152;"
        CharWeb = "_"
        CharUrl = "%98"
      Case "™"
        CharNormal = "&#153;"
        CharWeb = "_"
        CharUrl = "%99"
      Case "š"
        CharNormal = "&#154;"
        CharWeb = "_"
        CharUrl = "%9A"
      Case "›"
        CharNormal = "&#155;"
        CharWeb = "_"
        CharUrl = "%9B"
      Case "œ"
        CharNormal = "&#156;"
        CharWeb = "_"
        CharUrl = "%9C"
      Case "Ÿ"
        CharNormal = "&#159;"
        CharWeb = "_"
        CharUrl = "%9F"
      Case ChrW(&HA0)
        CharNormal = "&nbsp;"
        CharWeb = "_"
        CharUrl = "%A0"
      Case "¡"
        CharNormal = "&iexcl;"
        CharWeb = "_"
        CharUrl = "%A1"
      Case "¢"
        CharNormal = "&cent;"
        CharWeb = "_"
        CharUrl = "%A2"
      Case "£"
        CharNormal = "&pound;"
        CharWeb = "_"
        CharUrl = "%A3"
      Case "¤"
        CharNormal = "&curren;"
        CharWeb = "_"
        CharUrl = "%A4"
      Case "¥"
        CharNormal = "&yen;"
        CharWeb = "_"
        CharUrl = "%A5"
      Case "¦"
        CharNormal = "&brvbar;"
        CharWeb = "_"
        CharUrl = "%A6"
      Case "§"
        CharNormal = "&sect;"
        CharWeb = "_"
        CharUrl = "%A7"
      Case "¨"
        CharNormal = "&uml;"
        CharWeb = "_"
        CharUrl = "%A8"
      Case "©"
        CharNormal = "&copy;"
        CharWeb = "_"
        CharUrl = "%A9"
      Case "ª"
        CharNormal = "&ordf;"
        CharWeb = "_"
        CharUrl = "%AA"
      Case "«"
        CharNormal = "&laquo;"
        CharWeb = "_"
        CharUrl = "%AB"
      Case ""
        CharNormal = "&not;"
        CharWeb = "_"
        CharUrl = "%AC"
      Case ChrW(&HAD)
        CharNormal = "&shy;"
        CharWeb = "_"
        CharUrl = "%AD"
      Case "®"
        CharNormal = "&reg;"
        CharWeb = "_"
        CharUrl = "%AE"
      Case "¯"
        CharNormal = "&macr;"
        CharWeb = "_"
        CharUrl = "%AF"
      Case "°"
        CharNormal = "&deg;"
        CharWeb = "_"
        CharUrl = "%B0"
      Case "±"
        CharNormal = "&plusmn;"
        CharWeb = "_"
        CharUrl = "%B1"
      Case "²"
        CharNormal = "&sup2;"
        CharWeb = "_"
        CharUrl = "%B2"
      Case "³"
        CharNormal = "&sup3;"
        CharWeb = "_"
        CharUrl = "%B3"
      Case "´"
        CharNormal = "&acute;"
        CharWeb = "_"
        CharUrl = "%B4"
      Case "µ"
        CharNormal = "&micro;"
        CharWeb = "_"
        CharUrl = "%B5"
      Case ""
        CharNormal = "&para;"
        CharWeb = "_"
        CharUrl = "%B6"
      Case "·"
        CharNormal = "&middot;"
        CharWeb = "_"
        CharUrl = "%B7"
      Case "¸"
        CharNormal = "&cedil;"
        CharWeb = "_"
        CharUrl = "%B8"
      Case "¹"
        CharNormal = "&sup1;"
        CharWeb = "_"
        CharUrl = "%B9"
      Case "º"
        CharNormal = "&ordm;"
        CharWeb = "_"
        CharUrl = "%BA"
      Case "»"
        CharNormal = "&raquo;"
        CharWeb = "_"
        CharUrl = "%BB"
      Case "¼"
        CharNormal = "&frac14;"
        CharWeb = "_"
        CharUrl = "%BC"
      Case "½"
        CharNormal = "&frac12;"
        CharWeb = "_"
        CharUrl = "%BD"
      Case "¾"
        CharNormal = "&frac34;"
        CharWeb = "_"
        CharUrl = "%BE"
      Case "¿"
        CharNormal = "&iquest;"
        CharWeb = "_"
        CharUrl = "%BF"
      Case "À"
        CharNormal = "&Agrave;"
        CharWeb = "A"
        CharUrl = "%C0"
      Case "Á"
        CharNormal = "&Aacute;"
        CharWeb = "A"
        CharUrl = "%C1"
      Case "Â"
        CharNormal = "&Acirc;"
        CharWeb = "A"
        CharUrl = "%C2"
      Case "Ã"
        CharNormal = "&Atilde;"
        CharWeb = "A"
        CharUrl = "%C3"
      Case "Ä"
        CharNormal = "&Auml;"
        CharWeb = "A"
        CharUrl = "%C4"
      Case "Å"
        CharNormal = "&Aring;"
        CharWeb = "A"
        CharUrl = "%C5"
      Case "Æ"
        CharNormal = "&AElig;"
        CharWeb = "A"
        CharUrl = "%C6"
      Case "Ç"
        CharNormal = "&Ccedil;"
        CharWeb = "C"
        CharUrl = "%C7"
      Case "È"
        CharNormal = "&Egrave;"
        CharWeb = "E"
        CharUrl = "%C8"
      Case "É"
        CharNormal = "&Eacute;"
        CharWeb = "E"
        CharUrl = "%C9"
      Case "Ê"
        CharNormal = "&Ecirc;"
        CharWeb = "E"
        CharUrl = "%CA"
      Case "Ë"
        CharNormal = "&Euml;"
        CharWeb = "E"
        CharUrl = "%CB"
      Case "Ì"
        CharNormal = "&Igrave;"
        CharWeb = "I"
        CharUrl = "%CC"
      Case "Í"
        CharNormal = "&Iacute;"
        CharWeb = "I"
        CharUrl = "%CD"
      Case "Î"
        CharNormal = "&Icirc;"
        CharWeb = "I"
        CharUrl = "%CE"
      Case "Ï"
        CharNormal = "&Iuml;"
        CharWeb = "I"
        CharUrl = "%CF"
      Case "Ð"
        CharNormal = "&ETH;"
        CharWeb = "D"
        CharUrl = "%D0"
      Case "Ñ"
        CharNormal = "&Ntilde;"
        CharWeb = "N"
        CharUrl = "%D1"
      Case "Ò"
        CharNormal = "&Ograve;"
        CharWeb = "O"
        CharUrl = "%D2"
      Case "Ó"
        CharNormal = "&Oacute;"
        CharWeb = "O"
        CharUrl = "%D3"
      Case "Ô"
        CharNormal = "&Ocirc;"
        CharWeb = "O"
        CharUrl = "%D4"
      Case "Õ"
        CharNormal = "&Otilde;"
        CharWeb = "O"
        CharUrl = "%D5"
      Case "Ö"
        CharNormal = "&Ouml;"
        CharWeb = "O"
        CharUrl = "%D6"
      Case "×"
        CharNormal = "&times;"
        CharWeb = "x"
        CharUrl = "%D7"
      Case "Ø"
        CharNormal = "&Oslash;"
        CharWeb = "O"
        CharUrl = "%D8"
      Case "Ù"
        CharNormal = "&Ugrave;"
        CharWeb = "U"
        CharUrl = "%D9"
      Case "Ú"
        CharNormal = "&Uacute;"
        CharWeb = "U"
        CharUrl = "%DA"
      Case "Û"
        CharNormal = "&Ucirc;"
        CharWeb = "U"
        CharUrl = "%DB"
      Case "Ü"
        CharNormal = "&Uuml;"
        CharWeb = "U"
        CharUrl = "%DC"
      Case "Ý"
        CharNormal = "&Yacute;"
        CharWeb = "Y"
        CharUrl = "%DD"
      Case "Þ"
        CharNormal = "&THORN;"
        CharWeb = "_"
        CharUrl = "%DE"
      Case "ß"
        CharNormal = "&szlig;"
        CharWeb = "_"
        CharUrl = "%DF"
      Case "à"
        CharNormal = "&agrave;"
        CharWeb = "a"
        CharUrl = "%E0"
      Case "á"
        CharNormal = "&aacute;"
        CharWeb = "a"
        CharUrl = "%E1"
      Case "â"
        CharNormal = "&acirc;"
        CharWeb = "a"
        CharUrl = "%E2"
      Case "ã"
        CharNormal = "&atilde;"
        CharWeb = "a"
        CharUrl = "%E3"
      Case "ä"
        CharNormal = "&auml;"
        CharWeb = "a"
        CharUrl = "%E4"
      Case "å"
        CharNormal = "&aring;"
        CharWeb = "a"
        CharUrl = "%E5"
      Case "æ"
        CharNormal = "&aelig;"
        CharWeb = "a"
        CharUrl = "%E6"
      Case "ç"
        CharNormal = "&ccedil;"
        CharWeb = "c"
        CharUrl = "%E7"
      Case "è"
        CharNormal = "&egrave;"
        CharWeb = "e"
        CharUrl = "%E8"
      Case "é"
        CharNormal = "&eacute;"
        CharWeb = "e"
        CharUrl = "%E9"
      Case "ê"
        CharNormal = "&ecirc;"
        CharWeb = "e"
        CharUrl = "%EA"
      Case "ë"
        CharNormal = "&euml;"
        CharWeb = "e"
        CharUrl = "%EB"
      Case "ì"
        CharNormal = "&igrave;"
        CharWeb = "i"
        CharUrl = "%EC"
      Case "í"
        CharNormal = "&iacute;"
        CharWeb = "i"
        CharUrl = "%ED"
      Case "î"
        CharNormal = "&icirc;"
        CharWeb = "i"
        CharUrl = "%EE"
      Case "ï"
        CharNormal = "&iuml;"
        CharWeb = "i"
        CharUrl = "%EF"
      Case "ð"
        CharNormal = "&eth;"
        CharWeb = "o"
        CharUrl = "%F0"
      Case "ñ"
        CharNormal = "&ntilde;"
        CharWeb = "n"
        CharUrl = "%F1"
      Case "ò"
        CharNormal = "&ograve;"
        CharWeb = "o"
        CharUrl = "%F2"
      Case "ó"
        CharNormal = "&oacute;"
        CharWeb = "o"
        CharUrl = "%F3"
      Case "ô"
        CharNormal = "&ocirc;"
        CharWeb = "o"
        CharUrl = "%F4"
      Case "õ"
        CharNormal = "&otilde;"
        CharWeb = "o"
        CharUrl = "%F5"
      Case "ö"
        CharNormal = "&ouml;"
        CharWeb = "o"
        CharUrl = "%F6"
      Case "÷"
        CharNormal = "&divide;"
        CharWeb = "_"
        CharUrl = "%F7"
      Case "ø"
        CharNormal = "&oslash;"
        CharWeb = "_"
        CharUrl = "%F8"
      Case "ù"
        CharNormal = "&ugrave;"
        CharWeb = "u"
        CharUrl = "%F9"
      Case "ú"
        CharNormal = "&uacute;"
        CharWeb = "u"
        CharUrl = "%FA"
      Case "û"
        CharNormal = "&ucirc;"
        CharWeb = "u"
        CharUrl = "%FB"
      Case "ü"
        CharNormal = "&uuml;"
        CharWeb = "u"
        CharUrl = "%FC"
      Case "ý"
        CharNormal = "&yacute;"
        CharWeb = "y"
        CharUrl = "%FD"
      Case "þ"
        CharNormal = "&thorn;"
        CharWeb = "_"
        CharUrl = "%FE"
      Case "ÿ"
        CharNormal = "&yuml;"
        CharWeb = "y"
        CharUrl = "%FF"
      ' In HTML, angle brackets become entities so the text cannot open a tag. In URL mode they
      ' are dropped altogether.
      Case "<"
        CharNormal = "&lt;"
        CharWeb = "_"
        CharUrl = ""
      Case ">"
        CharNormal = "&gt;"
        CharWeb = "_"
        CharUrl = ""
      Case Else
        CharNormal = sCar
        CharUrl = sCar
    End Select
    ' True returns the HTML form (entities such as "&eacute;" or "&nbsp;"). False returns the URL
    ' form, where each listed non-ASCII character becomes one percent-encoded single-byte code,
    ' not a UTF-8 sequence. For example "Été 1" gives "&Eacute;t&eacute;&nbsp;1" in HTML mode and
    ' "%C9t%E9%201" in URL mode.
    If Not bRéponseWebTrueUrlFalse Then
      Return CharUrl
    ElseIf bRéponseWebTrueUrlFalse = bWebTrueUrlFalse Then
      Return CharNormal
    Else
      Return ConvCharToWeb


    End If
  End Function

#Region "Certains doivent connaitre leur voisinage"
  ''' <summary>
  ''' Looks up processes by this process's own name, a list that includes the current one. A count
  ''' above one (UBound above 0) therefore means another copy is running, and any program with the
  ''' same executable name also counts.
  ''' </summary>
  Private Function PrevInstance() As Boolean
    Dim processList As Process() = Process.GetProcessesByName(Process.GetCurrentProcess().ProcessName)
    If UBound(processList) > 0 Then

      Return True

    End If
    Return False
  End Function
#End Region


  ''' <summary>
  ''' Builds a French duration text. Days, hours and minutes appear only when non-zero, in the
  ''' singular for 1, while seconds are always written and take the singular for both 0 and 1. For
  ''' example, 1 day, 2 h, 0 min and 5 s gives "1 jour, 2 heures, 5 secondes.", and 90 s gives "1
  ''' minute et 30 secondes.".
  ''' </summary>
  Friend Function TimeStampDureeEnTexte(ByVal tsTmp As TimeSpan) As String

    Dim s As String = ""

    Select Case tsTmp.Days
      Case Is > 1
        s = s & String.Format("{0} jours, ", tsTmp.Days)
      Case 1
        s = s & String.Format("{0} jour, ", tsTmp.Days)
    End Select
    Select Case tsTmp.Hours
      Case Is > 1
        s = s & String.Format("{0} heures, ", tsTmp.Hours)
      Case 1
        s = s & String.Format("{0} heure, ", tsTmp.Hours)
    End Select
    Select Case tsTmp.Minutes
      Case Is > 1
        s = s & String.Format("{0} minutes et ", tsTmp.Minutes)
      Case 1
        s = s & String.Format("{0} minute et ", tsTmp.Minutes)
    End Select
    Select Case tsTmp.Seconds
      Case Is > 1
        s = s & String.Format("{0} secondes.", tsTmp.Seconds)
      Case Else
        s = s & String.Format("{0} seconde.", tsTmp.Seconds)
    End Select

    Return s
  End Function

  ''' <summary>
  ''' Gets the boot time by subtracting the uptime from now, and formats it with the current
  ''' culture's day and month names.
  ''' </summary>
  Friend Function OrdiAllumerDepuis() As String
    ' Environment.TickCount is a signed 32-bit count of milliseconds that turns negative after
    ' about 24.9 days. Masking it with &HFFFFFFFF reads it as unsigned, so the uptime stays right
    ' for about 49.7 days before wrapping to 0; a TickCount of -1, for example, becomes 4294967295
    ' ms.
    Dim tsUptime As TimeSpan = TimeSpan.FromSeconds((CLng(Environment.TickCount) And &HFFFFFFFFL) / 1000)
    Dim dtDemarrage As Date = DateTime.Now.Subtract(tsUptime)
    Return "L'ordinateur est démarré depuis " & dtDemarrage.ToString("dddd d MMMM yyyy, HH:mm:ss") & " soit " & TimeStampDureeEnTexte(tsUptime)
  End Function

#Region "Module de Gestion de Taille et Position des Fenetres - beta"

  ' Attention, cela suppose de sortir si la fen en min, enplein écran, etc
  ' Dans l'absolu il ne doit pas y avoir d'écriture de config if windowstate is ... bien penser à ca a l'event ondeactivate
  ' et pouvoir chopper tout de suite, mais pas à la volée parce que avec un timer de detection de changement c est cool ^^
  ' mais il y aurait toujours 1 sec de jitter visuel.... je vois pas autrement que in form deactivated suivant le sens ou
  ' quand on ferme, avec une option de placement de fenetre à l'ouverture si on le souhaite  ... bon ca marche avec les diagnostic,
  ' les extended

  Friend Sub PositionsDeFenetreSauver(ByVal oFen As Form, ByVal sInstanceID As String)
    ' Only the bounds of a normal window are stored, since a minimized or maximized form reports
    ' bounds that do not match its normal size.
    If oFen.WindowState <> FormWindowState.Normal Then Return
    Dim oCfg As New MainAWG.Cfg
    Dim sCfgFile As String = IO.Path.Combine(Application.StartupPath, "awg-config.xml")
    ' Each key joins the form name, the instance ID and the property, e.g. form Options with ID
    ' "A" gives "OptionsATop". Cfg stores keys as XML element names, so the combination must be a
    ' valid name for the value to be read back.
    oCfg.Write(oFen.Name & sInstanceID & "Top", CStr(oFen.Top), sCfgFile)
    oCfg.Write(oFen.Name & sInstanceID & "Left", CStr(oFen.Left), sCfgFile)
    oCfg.Write(oFen.Name & sInstanceID & "Width", CStr(oFen.Width), sCfgFile)
    oCfg.Write(oFen.Name & sInstanceID & "Height", CStr(oFen.Height), sCfgFile)
  End Sub
  ''' <summary>
  ''' Tiles a form into one of eight layouts on a screen's working area, which excludes the taskbar,
  ''' then advances iNextPos. Repeated calls with the same pair of counters therefore spread windows
  ''' across layouts and then across screens.
  ''' </summary>
  Friend Sub PositionsDeFenetrePlacer(ByVal oFen As Form, ByRef iNextPos As Integer, ByRef iNextEcr As Integer)
    ' https://msdn.microsoft.com/en-us/library/vstudio/system.windows.forms.screen.workingarea%28v=vs.90%29.aspx
    oFen.WindowState = FormWindowState.Normal

    Dim iNbrEcr As Integer = Screen.AllScreens.GetLength(0)
    ' Eight layouts (0 to 7) are used per screen before moving to the next screen. iNextEcr wraps
    ' to 0 once it reaches the screen count, as a saved value does after a screen is unplugged.
    ' Both counters belong to the caller and are advanced here.
    If iNextPos > 7 Then
      iNextPos = 0
      iNextEcr += 1
    End If
    If iNextEcr >= iNbrEcr Then iNextEcr = 0
    Dim r As Rectangle
    ' Screen 0 always means the primary screen, and the primary's own index stands for
    ' AllScreens(0). Other indexes come straight from AllScreens.
    If iNextEcr = 0 Then
      r = Screen.PrimaryScreen.WorkingArea
    ElseIf Screen.AllScreens(iNextEcr).Primary Then
      r = Screen.AllScreens(0).WorkingArea
    Else
      r = Screen.AllScreens(iNextEcr).WorkingArea
    End If

    ' The halves are computed in floating point and rounded when assigned to the Integer
    ' properties. For example, a 1920x1040 working area at the origin with iNextPos 1 gives Left
    ' 960, Top 520, Width 960, Height 520. Case 0 is the bottom-left quarter, 2 and 3 the
    ' top-right and top-left quarters, 4 and 5 the top and bottom halves, and 6 and 7 the left and
    ' right halves.
    Select Case iNextPos
      Case 0
        oFen.Left = r.Left + 0
        oFen.Top = r.Top + (r.Height / 2)
        oFen.Width = (r.Width / 2)
        oFen.Height = (r.Height / 2)
      Case 1
        ' 2 gde ligne en bas droite
        oFen.Left = r.Left + (r.Width / 2)
        oFen.Top = r.Top + (r.Height / 2)
        oFen.Width = (r.Width / 2)
        oFen.Height = (r.Height / 2)
      Case 2
        oFen.Left = r.Left + (r.Width / 2)
        oFen.Top = r.Top + 0
        oFen.Width = (r.Width / 2)
        oFen.Height = (r.Height / 2)
      Case 3
        oFen.Left = r.Left + 0
        oFen.Top = r.Top + 0
        oFen.Width = (r.Width / 2)
        oFen.Height = (r.Height / 2)
        ' cote à cote 2 lignes au milieu haute moitie
      Case 4
        oFen.Left = r.Left + 0
        oFen.Top = r.Top + 0
        oFen.Width = (r.Width)
        oFen.Height = (r.Height / 2)
      Case 5
        oFen.Left = r.Left + 0
        oFen.Top = r.Top + (r.Height / 2)
        oFen.Width = (r.Width)
        oFen.Height = (r.Height / 2)
      Case 6
        oFen.Left = r.Left + 0
        oFen.Top = r.Top + 0
        oFen.Width = (r.Width / 2)
        oFen.Height = (r.Height)
      Case 7
        oFen.Left = r.Left + (r.Width / 2)
        oFen.Top = r.Top + 0
        oFen.Width = (r.Width / 2)
        oFen.Height = (r.Height)
    End Select

    ' A negative iNextPos matches no Case, so the form keeps its bounds, but the counter still
    ' moves on.
    iNextPos += 1

  End Sub
  ''' <summary>
  ''' Does nothing unless a non-zero width was saved for this form and ID, so on a first run the
  ''' form keeps its designed bounds. Val reads a leading number and gives 0 for missing or
  ''' non-numeric text. The fallback values below apply only when one key is missing and the others
  ''' are present.
  ''' </summary>
  Friend Sub PositionsDeFenetreRestaurer(ByVal oFen As Form, ByVal sInstanceID As String)
    Dim oCfg As New MainAWG.Cfg
    Dim sCfgFile As String = IO.Path.Combine(Application.StartupPath, "awg-config.xml")
    If Val(oCfg.Read(oFen.Name & sInstanceID & "Width", "0", sCfgFile)) = 0 Then Return
    oFen.Width = CInt(Val(oCfg.Read(oFen.Name & sInstanceID & "Width", "250", sCfgFile)))
    oFen.Height = CInt(Val(oCfg.Read(oFen.Name & sInstanceID & "Height", "250", sCfgFile)))
    oFen.Top = CInt(Val(oCfg.Read(oFen.Name & sInstanceID & "Top", "100", sCfgFile)))
    oFen.Left = CInt(Val(oCfg.Read(oFen.Name & sInstanceID & "Left", "100", sCfgFile)))
  End Sub
#End Region

  ''' <summary>
  ''' Names the Windows release from Environment.OSVersion, reading the 9x line by minor number and
  ''' the NT line by major number. Any combination not listed, such as major 6 or later, leaves vOS
  ''' unset, so the function returns Nothing.
  ''' </summary>
  Public Function OS_Version() As String
    ' http://vb.net-informations.com/computer/vb_net-information-operating-system-os.htm

    Dim vVersion As OperatingSystem = System.Environment.OSVersion
    Dim vOS As String
    With vVersion
      Select Case .Platform
        Case PlatformID.Win32Windows
          Select Case .Version.Minor
            Case 0
              vOS = "Windows 95"
            Case 10
              If .Version.Revision.ToString() = "2222A" Then
                vOS = "Windows 98 Second Edition"
              Else
                vOS = "Windows 98"
              End If
            Case 90
              vOS = "Windows Me"
          End Select
        Case PlatformID.Win32NT
          Select Case .Version.Major
            Case 3
              vOS = "Windows NT 3.51"
            Case 4
              vOS = "Windows NT 4.0"
            Case 5
              If .Version.Minor = 0 Then
                vOS = "Windows 2000"
              ElseIf .Version.Minor = 1 Then
                vOS = "Windows XP"
              ElseIf .Version.Minor = 2 Then
                vOS = "Windows Server 2003"
              Else
                vOS = "Unknown Windows Version"
              End If
          End Select
      End Select
      Return vOS
    End With

  End Function

  ''' <summary>
  ''' Returns True for NT 5.1 and above, including every major version past 5. The 9x line, NT 3, 4
  ''' and 5.0, and any other platform give False.
  ''' </summary>
  Public Function OS_VersionIsXPAndMore() As Boolean

    Dim vVersion As OperatingSystem = System.Environment.OSVersion
    With vVersion
      Select Case .Platform
        Case PlatformID.Win32Windows
          Select Case .Version.Minor
            Case 0
              Return False
            Case 10
              If .Version.Revision.ToString() = "2222A" Then
                Return False
              Else
                Return False
              End If
            Case 90
              Return False
          End Select
        Case PlatformID.Win32NT
          Select Case .Version.Major
            Case 3
              Return False
            Case 4
              Return False
            Case 5
              If .Version.Minor = 0 Then
                Return False
              ElseIf .Version.Minor = 1 Then
                Return True
              ElseIf .Version.Minor = 2 Then
                Return True
              Else
                Return True
              End If
            Case Is > 5
              Return True
          End Select
      End Select

    End With
    Return False

  End Function

  ''' <summary>
  ''' Holds the setup steps that Main runs at each start. Both do nothing unless the startup
  ''' folder's parent has the expected name.
  ''' </summary>
  Public Class Install

    ''' <summary>
    ''' Adds a shortcut to the user's SendTo folder only once. A flag under HKEY_CURRENT_USER
    ''' records that it was made, and on later starts the flag ends the work early.
    ''' </summary>
    Friend Shared Sub SendToMaker()
      Dim bFait As Boolean
      Try
        Dim RegSendTo As Microsoft.Win32.RegistryKey

        'Software\\Microsoft\\Windows\\CurrentVersion\\Uninstall\\AWG
        'http://www.developpez.net/forums/d1575561/dotnet/langages/vb-net/modification-base-registre-permissions-defaut-compte-droits-faibles/
        'http://www.developpez.net/forums/d978696/dotnet/langages/vb-net/vb-2005-vs2005/registre/

        RegSendTo = Microsoft.Win32.Registry.CurrentUser

        ' When the key is missing, OpenSubKey returns Nothing and the following call throws, which
        ' the Catch treats as not done yet.
        RegSendTo = RegSendTo.OpenSubKey("Software\\Pelnozo\\AWG\\SendToCreated")
        Dim Valeur As Object = RegSendTo.GetValue("SendToCreated")
        RegSendTo.Close()


        ' A stored "1" converts to True under VB's string-to-Boolean rules. A value that does not
        ' convert throws and also lands in the Catch.
        bFait = Valeur.ToString()


      Catch

        bFait = False

      End Try
      Dim oEncours As FileInfo

      If bFait Then Exit Sub
      Try
        ' This FileInfo only serves to locate the startup folder and its parent; the file need not
        ' exist.
        oEncours = New FileInfo(Application.StartupPath & "\install-tmp.txt")
        ' This name test is case-sensitive, while ExpandRessources compares in lower case.
        If oEncours.Directory.Parent.Name <> "Pelnozo" Then Exit Sub

        Try
          Dim sFicLnk As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.SendTo) & "\Pelnozo - AWG Album Web Generator.lnk"
          Try
            Kill(sFicLnk)
          Catch ex As Exception

          End Try

          Dim objShell As Object
          Dim objLink As Object
          objShell = CreateObject("WScript.Shell")
          objLink = objShell.CreateShortcut(sFicLnk)
          ' The shortcut targets this executable, so an item sent to it arrives as the
          ' command-line argument that Main reads.
          objLink.TargetPath = Application.ExecutablePath
          objLink.WindowStyle = 1
          objLink.IconLocation = Path.ChangeExtension(Application.ExecutablePath, "ico") & ", 0"
          objLink.Save()

          Dim key2 As Microsoft.Win32.RegistryKey
          If Microsoft.Win32.Registry.CurrentUser.GetValue("Pelnozo\AWG\SendToCreated") = Nothing Then
            key2 = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Pelnozo\AWG\SendToCreated")

          End If
          ' The flag is written only after the shortcut is saved. If the save fails it stays
          ' unset, and the next start tries again.
          key2.SetValue("SendToCreated", "1")
          key2.Close()

        Catch ex As Exception

        End Try

      Catch ex As Exception
        Exit Sub
      End Try

    End Sub
    ''' <summary>
    ''' Runs install-res.bat from the startup folder while res\sty does not exist there, so it runs
    ''' again at each start until that folder appears. Process.Start does not wait, so Main carries
    ''' on while the batch runs.
    ''' </summary>
    Friend Shared Sub ExpandRessources()
      Dim oEncours As New FileInfo(System.IO.Path.Combine(Application.StartupPath, "install-res.bat"))

      If oEncours.Directory.Parent.Name.ToLower <> "pelnozo" Then Exit Sub
      If Directory.Exists(Path.Combine(oEncours.Directory.FullName, "res\sty")) Then Exit Sub

      Try

        Dim startInfo As New ProcessStartInfo

        startInfo.FileName = oEncours.FullName
        ' With UseShellExecute False the batch starts directly, and its working directory is the
        ' startup folder, so any relative paths inside it resolve there.
        startInfo.UseShellExecute = False
        startInfo.WorkingDirectory = oEncours.Directory.FullName
        startInfo.WindowStyle = ProcessWindowStyle.Normal
        System.Diagnostics.Process.Start(startInfo)

      Catch ex As Exception

        MsgBox(ex.Message, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly)

      End Try
    End Sub

  End Class

  ''' <summary>
  ''' Reads and writes flat settings stored as CFG child elements, each holding a Value attribute.
  ''' Every call opens the file afresh, so nothing is cached and the last writer wins.
  ''' </summary>
  Public Class Cfg

    Sub New()
    End Sub
    ''' <summary>
    ''' Creates an empty CFG file with an ISO-8859-1 declaration if none exists, then returns the
    ''' Value attribute of the root's child named sTag. With a Grv_CD element holding Value "650",
    ''' Read("Grv_CD", "700", f) gives "650", and with no such element it gives "700". Any failure,
    ''' such as an unreadable file, a tag that is not a valid XPath name or an element without
    ''' Value, also returns the default.
    ''' </summary>
    Public Function Read(ByVal sTag As String, ByVal sValDef As String, ByVal sFileCfg As String) As String
      'http://www.developpez.net/forums/d1465363/dotnet/langages/c/mise-jour-fichier-xml/#post8167713
      'http://stackoverflow.com/questions/8273078/change-xml-then-save-as-vb-net
      Dim oX As New Xml.XmlDocument
      ' Setting XmlResolver to Nothing stops the parser from fetching external DTDs or entities
      ' named in the file.
      oX.XmlResolver = Nothing
      Dim oNoeudElm As Xml.XmlElement
      Dim oNoeudNodRacineTag As Xml.XmlNode

      Try
        If Not System.IO.File.Exists(sFileCfg) Then
          oX.LoadXml("<CFG></CFG>")
          Dim xmlDec As Xml.XmlDeclaration = oX.CreateXmlDeclaration("1.0", "ISO-8859-1", Nothing)
          Dim root As Xml.XmlElement = oX.DocumentElement
          oX.InsertBefore(xmlDec, root)
          oX.Save(sFileCfg)
        Else
          oX.Load(sFileCfg)
        End If
        oNoeudElm = oX.DocumentElement
        oNoeudNodRacineTag = oNoeudElm.SelectSingleNode(sTag)
        If IsNothing(oNoeudNodRacineTag) Then Return sValDef
        Return oNoeudNodRacineTag.Attributes("Value").Value.ToString()

      Catch ex As Exception
        Return sValDef

      End Try
    End Function
    ''' <summary>
    ''' Updates the Value of the element named sTag, or adds that element, then saves the whole
    ''' document. Exceptions are swallowed, so a failed save leaves the file as it was and the
    ''' caller is not told. A null tag is replaced by a fixed error element name.
    ''' </summary>
    Public Sub Write(ByVal sTag As String, ByVal sValue As String, ByVal sFileCfg As String)
      Dim oX As New Xml.XmlDocument
      oX.XmlResolver = Nothing

      Dim oNoeudElm As Xml.XmlElement
      Dim oNoeudNodRacineTag As Xml.XmlNode
      Dim oNoeudNodRacineTagNewAttrib As Xml.XmlElement

      Try

        If Not System.IO.File.Exists(sFileCfg) Then

          oX.LoadXml("<?xml version=""1.0"" encoding=""iso-8859-1""?>" & vbCrLf & "<CFG></CFG>")
          oX.Save(sFileCfg)

        Else
          oX.Load(sFileCfg)

        End If
        oNoeudElm = oX.DocumentElement
        If IsNothing(sTag) Then sTag = "Err_sTagIsNothing"
        oNoeudNodRacineTag = oNoeudElm.SelectSingleNode(sTag)
        If IsNothing(oNoeudNodRacineTag) Then
          'http://vb.developpez.com/faq/?page=xml#XMLRec_newElement
          oNoeudNodRacineTagNewAttrib = oX.CreateElement(sTag)
          oNoeudNodRacineTagNewAttrib.SetAttribute("Value", sValue)
          ' A new element goes after the root's first child. On an empty root FirstChild is
          ' Nothing, and InsertAfter then puts the element first.
          oX.DocumentElement.InsertAfter(oNoeudNodRacineTagNewAttrib, oX.DocumentElement.FirstChild)

        Else
          oNoeudNodRacineTag.Attributes("Value").Value = sValue
        End If


        oX.Save(sFileCfg)

      Catch ex As Exception
      End Try
    End Sub
  End Class
  ''' <summary>
  ''' Supplies header strings and a writer helper for HTML output in a single-byte charset, plus a
  ''' size formatter.
  ''' </summary>
  Public Class ToolsDiv


    ''' <summary>
    ''' The declared charset matches the single-byte percent codes that ConvCharToWeb produces.
    ''' </summary>
    Friend Const sEnteteMetaCharSet As String = "<meta http-equiv=""Content-Type"" content=""text/html; charset=ISO-8859-1"">"
    Friend Const sEnteteDocType As String = "<!DOCTYPE HTML PUBLIC ""-//W3C//DTD HTML 4.0 Transitional//EN"">"

    ''' <summary>
    ''' Wraps the stream in a writer that uses the system's default ANSI code page, then moves to
    ''' the end so new text is appended after existing content. The stream must support seeking.
    ''' </summary>
    Friend Shared Function sEnteteStreamWriter(ByVal sT As Stream) As StreamWriter
      Dim oSwOut As New StreamWriter(sT, System.Text.Encoding.Default)
      oSwOut.BaseStream.Seek(0, SeekOrigin.End)
      Return oSwOut
    End Function
    ''' <summary>
    ''' Shows bytes below 1024, then Ko, Mo and Go at each step of 1024, with two decimals above
    ''' bytes; separators follow the current culture. For example, 1536 gives "1.50 Ko" ("1,50 Ko"
    ''' under a French culture), and 1048576 gives "1.00 Mo".
    ''' </summary>
    Friend Shared Function FormatSize(ByVal SizeInBytes As Double) As String

      If SizeInBytes < 1024 Then
        Return String.Format("{0:N0} Octets", SizeInBytes)
      ElseIf SizeInBytes < 1024 * 1024 Then
        Return String.Format("{0:N2} Ko", SizeInBytes / 1024)
      ElseIf SizeInBytes < 1024 * 1024 * 1024 Then
        Return String.Format("{0:N2} Mo", SizeInBytes / (1024 * 1024))
      Else
        Return String.Format("{0:N2} Go", SizeInBytes / (1024 * 1024 * 1024))
      End If
    End Function

  End Class

End Module
