' Stages a folder for burning through the Windows shell: it copies the chosen folder into the
' user's CD Burning staging folder, can add autorun files and an index page there, then opens the
' burner in Explorer so the shell handles the burn itself. The burner path and the autorun choice
' are read from awg-config.xml in the startup folder when the form loads, and saved there when it
' closes. The caller must set _DISrc before the burn button is clicked, because the click handler
' reads its FullName.
Option Explicit On
Option Strict On

Public Class BurnViaWindows

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Asks the Scripting runtime for every drive and returns the letter of the first CD-ROM drive,
    ''' with no colon or backslash, or an empty string if there is none. If an exception is caught,
    ''' execution leaves the function without a Return, so the result is Nothing.
    ''' </summary>
    Friend Function Graver_TrouverGraveur() As String
        Try
            Dim lecteur As Scripting.Drive
            With New Scripting.FileSystemObject
                For Each lecteur In .Drives
                    If lecteur.DriveType = Scripting.DriveTypeConst.CDRom Then
                        Return lecteur.DriveLetter
                    End If
                Next
            End With
            Return ""
        Catch ex As Exception
            ' Continue
        End Try
    End Function

    Friend Sub Graver(ByVal sDoss As String)
        Dim oDossGraveur As IO.DirectoryInfo
        Dim oDossBurning As IO.DirectoryInfo
        Dim oAlbumAGraver As IO.DirectoryInfo
        Dim oFileSystem As Scripting.FileSystemObject
        Dim sDossBurning As String


        Dim sGrveur As String = txtGrv.Text
        ' An empty burner setting ends the burn with no message.
        If sGrveur = "" Then Exit Sub
        ' The detected default is a bare drive letter, which stands for its root; a folder chosen
        ' in the dialog is already a full path.
        If sGrveur.Length = 1 Then sGrveur &= ":\"
        ' Lets the form repaint before the copy, which blocks the UI thread.
        Application.DoEvents()

        ' Ctrl grveur
        Try
            ' The DirectoryInfo constructor rejects malformed path strings but does not check that
            ' the folder exists, so this catch only covers bad paths.
            oDossGraveur = New IO.DirectoryInfo(sGrveur)
        Catch ex As Exception
            MessageBox.Show("Graveur" & ControlChars.NewLine & ControlChars.NewLine, "AWG", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

        ' Ctrl Doss Burning
        sDossBurning = String.Concat(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "\Microsoft\CD Burning")
        oDossBurning = New IO.DirectoryInfo(sDossBurning)

        If Not oDossBurning.Exists Then
            MessageBox.Show(oDossBurning.Name & ControlChars.NewLine & ControlChars.NewLine, "AWG", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Ctrl album à graver
        oAlbumAGraver = New IO.DirectoryInfo(sDoss)

        ' Copie de album dans Doss Burning
        oFileSystem = New Scripting.FileSystemObject
        Try
            ' Because the destination ends with a backslash, CopyFolder places the album folder
            ' itself inside the staging folder as a subfolder. Passing True overwrites files left
            ' there from an earlier run.
            oFileSystem.CopyFolder(oAlbumAGraver.FullName, oDossBurning.FullName & "\", True)
        Catch ex As Exception
            MsgBox(ex.ToString)
            Exit Sub
        End Try

        ' Ajout auto run si coché
        If chkAutoRun.Checked Then Graver_PrepAutoRun(oDossBurning, oAlbumAGraver, sGrveur)

        ' Lancement do burning
        Try
            Dim oPSI As New ProcessStartInfo
            oPSI.FileName = "Explorer.exe"
            oPSI.UseShellExecute = True
            ' The quotes keep a path that contains spaces as a single Explorer argument.
            oPSI.Arguments = """" & sGrveur & """"
            oPSI.WindowStyle = ProcessWindowStyle.Normal
            Process.Start(oPSI)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "AWG", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Writes autorun.inf, which points to autorun.bat, which in turn starts index.htm. All three
    ''' files go in the staging root, and FileMode.Create replaces earlier copies. With On Error
    ''' Resume Next, a failing step is skipped and the following steps still run.
    ''' </summary>
    Friend Function Graver_PrepAutoRun(ByVal oDossBurning As IO.DirectoryInfo, ByVal oDossAGraver As IO.DirectoryInfo, ByVal sGrveur As String) As Boolean
        On Error Resume Next

        Dim bAvecIndex As Boolean
        Dim sCheminBurning As String = oDossBurning.FullName

        Dim oFS_AutoRunInf As New IO.FileStream(IO.Path.Combine(sCheminBurning, "autorun.inf"), IO.FileMode.Create, IO.FileAccess.Write)
        Dim oSW_AutoRunInf As IO.StreamWriter = MainAWG.ToolsDiv.sEnteteStreamWriter(oFS_AutoRunInf)
        oSW_AutoRunInf.WriteLine("[autorun]")
        oSW_AutoRunInf.WriteLine("open=autorun.bat")
        oSW_AutoRunInf.Flush()
        oSW_AutoRunInf.Close()
        oFS_AutoRunInf.Close()

        Dim oFS_AutoRunBat As New IO.FileStream(IO.Path.Combine(sCheminBurning, "autorun.bat"), IO.FileMode.Create, IO.FileAccess.Write)
        Dim oSW_AutoRunBat As IO.StreamWriter = MainAWG.ToolsDiv.sEnteteStreamWriter(oFS_AutoRunBat)
        oSW_AutoRunBat.WriteLine("@Start index.htm")
        oSW_AutoRunBat.WriteLine("@Exit")
        oSW_AutoRunBat.Flush()
        oSW_AutoRunBat.Close()
        oFS_AutoRunBat.Close()

        ' Graver already exits when the burner setting is empty, so when it calls this method the
        ' index is always written.
        bAvecIndex = (sGrveur <> "")

        If bAvecIndex Then

            Dim oFS_Idx As New IO.FileStream(IO.Path.Combine(sCheminBurning, "index.htm"), IO.FileMode.Create, IO.FileAccess.Write)
            Dim oSW_Idx As IO.StreamWriter = MainAWG.ToolsDiv.sEnteteStreamWriter(oFS_Idx)

            oSW_Idx.WriteLine("<HTML><HEAD><TITLE>Albums AWG</TITLE>")
            oSW_Idx.WriteLine("<STYLE>")
            oSW_Idx.WriteLine("#autorun_item_p")
            oSW_Idx.WriteLine("{    FONT-SIZE: large;    TEXT-ALIGN: center}")
            oSW_Idx.WriteLine("BODY{    COLOR: white;    FONT-FAMILY: 'Century Gothic', Verdana, Arial;    BACKGROUND-COLOR: black}")
            oSW_Idx.WriteLine("A{}")
            oSW_Idx.WriteLine("A:active{    FONT-WEIGHT: bolder;    COLOR: white;    TEXT-DECORATION: none}")
            oSW_Idx.WriteLine("A:link{    COLOR: white;    TEXT-DECORATION: none}")
            oSW_Idx.WriteLine("A:visited{    COLOR: silver;    TEXT-DECORATION: none}")
            oSW_Idx.WriteLine("A:hover{    COLOR: black;    BACKGROUND-COLOR: white}")
            oSW_Idx.WriteLine("</STYLE>")
            oSW_Idx.WriteLine("</HEAD><BODY><TABLE WIDTH=""100%"" HEIGHT=""100%"">")
            oSW_Idx.WriteLine("<TR><TD>")
            ' Lists the top-level folders already present on the burner path and links to each
            ' one's index.htm, then adds the album being staged. For example, a disc holding Rome
            ' with the album Paris gives the links Rome\index.htm and Paris\index.htm.
            ' ConvStringToWeb gets False for the link target and True for the visible text.
            Dim oDossCDWriter As New IO.DirectoryInfo(sGrveur)
            Dim aDossCDWriter() As IO.DirectoryInfo = oDossCDWriter.GetDirectories
            For Each DI As IO.DirectoryInfo In aDossCDWriter
                oSW_Idx.WriteLine("<P ID=autorun_item_p>")
                oSW_Idx.WriteLine("<A HREF=""" & MainAWG.ConvStringToWeb(DI.Name, False) & "\index.htm"">")
                oSW_Idx.WriteLine(MainAWG.ConvStringToWeb(DI.Name, True))
                oSW_Idx.WriteLine("</A></P>")
            Next
            oSW_Idx.WriteLine("<P ID=autorun_item_p>")
            oSW_Idx.WriteLine("<A HREF=""" & MainAWG.ConvStringToWeb(oDossAGraver.Name, False) & "\index.htm"">")
            oSW_Idx.WriteLine(MainAWG.ConvStringToWeb(oDossAGraver.Name, True))
            oSW_Idx.WriteLine("</A></P>")
            oSW_Idx.WriteLine("</TD></TR></TABLE>")
            oSW_Idx.WriteLine("</BODY></HTML>")
            oSW_Idx.Flush()
            oSW_Idx.Close()
            oFS_Idx.Close()

        End If

    End Function

    Private Sub btnBurn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBurn.Click
        Graver(_DISrc.FullName)
    End Sub

    ''' <summary>
    ''' Source folder to burn; it must be assigned before btnBurn is clicked.
    ''' </summary>
    Friend _DISrc As IO.DirectoryInfo
    Private Sub BurnViaWindows_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sConfigFile As String
        Dim oConf As New MainAWG.Cfg()
        sConfigFile = IO.Path.Combine(Application.StartupPath, "awg-config.xml")
        ' Read is given the freshly detected drive letter as its default value.
        txtGrv.Text = oConf.Read("Grv", Graver_TrouverGraveur(), sConfigFile)
        ' The stored flag is the string "1" or "0", and CBool turns it into True or False.
        chkAutoRun.Checked = CBool(oConf.Read("GrvWindAutoRun", "0", sConfigFile))
    End Sub

    Private Sub cmdSelGrv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSelGrv.Click
        Dim oFBD As New FolderBrowserDialog
        oFBD.Description = ""
        oFBD.ShowNewFolderButton = False
        Dim sGrveur As String = txtGrv.Text
        If sGrveur <> "" Then
            Try
                ' If the text is not a path the dialog accepts, the error is ignored and the
                ' dialog opens without a preselected folder.
                oFBD.SelectedPath = sGrveur
            Catch
            End Try
        End If

        If oFBD.ShowDialog = DialogResult.OK Then
            If oFBD.SelectedPath <> "" Then
                txtGrv.Text = oFBD.SelectedPath
                ' Selects the whole new path so the user can see it or replace it.
                txtGrv.SelectionStart = 0
                txtGrv.SelectionLength = txtGrv.Text.Length
            End If
        End If
    End Sub

    Private Sub BurnViaWindows_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim sConfigFile As String
        Dim oConf As New MainAWG.Cfg()
        sConfigFile = IO.Path.Combine(Application.StartupPath, "awg-config.xml")
        ' Grv is written only when the text differs from what Read returns, and that default runs
        ' drive detection again. The autorun flag is always written as "1" or "0", the format the
        ' Load handler reads back.
        If txtGrv.Text <> oConf.Read("Grv", Graver_TrouverGraveur(), sConfigFile) Then
            oConf.Write("Grv", txtGrv.Text, sConfigFile)
        End If
        oConf.Write("GrvWindAutoRun", CStr(IIf(chkAutoRun.Checked, "1", "0")), sConfigFile)
    End Sub
End Class
