''' <summary>
''' A settings form that fills its text boxes with a background folder, the path of an external
''' program with an argument template, and a disc capacity in megabytes. The folder and program
''' paths come from preset buttons, a context menu or file and folder dialogs. cmdTry_Click builds a
''' command line from the template and _CheminEncours, asks for confirmation, then starts the
''' program through the shell. Nothing in this class assigns _CheminEncours, so the code that opens
''' the form must set it before the test button is used. Several event handlers are empty.
''' </summary>
Public Class CfgUI
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Path quoted into the launch arguments by cmdTry_Click; if it is left unset, a pair of empty
    ''' quotes is passed instead.
    ''' </summary>
    Friend _CheminEncours As String

    Private Sub Cfg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub cmdDirBgDef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDirBgDef.Click
        ' Builds the default folder under the common program files directory; nothing checks that
        ' the folder exists.
        txtBg.Text = Environment.GetFolderPath(Environment.SpecialFolder.CommonProgramFiles) + "\Microsoft Shared\Papier à lettres"
    End Sub

    Private Sub cmdSelBg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelBg.Click
        Dim oFBD As New FolderBrowserDialog

        oFBD.Description = ""
        oFBD.ShowNewFolderButton = False
        ' The current text seeds the dialog so it opens at the folder already chosen; an empty box
        ' leaves the dialog at its own default.
        Dim sTmp As String = txtBg.Text
        If sTmp <> "" Then
            Try
                ' Any exception from assigning the current text is ignored, so a bad value still
                ' lets the dialog open.
                oFBD.SelectedPath = sTmp
            Catch
            End Try
        End If

        Dim result As DialogResult = oFBD.ShowDialog()

        If result = DialogResult.OK Then
            ' Si le nom du répertoire est vide alors cancel
            If oFBD.SelectedPath <> "" Then
                txtBg.Text = oFBD.SelectedPath
                ' Selecting the whole path leaves its start visible and lets the user replace it
                ' by typing.
                txtBg.SelectionStart = 0
                txtBg.SelectionLength = txtBg.Text.Length
            End If
        End If
        ' The dialog is created on each click and released after both OK and Cancel.
        oFBD.Dispose()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
    End Sub

    Private Sub CfgUI_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
    End Sub

    Private Sub FolderBrowserDialog1_HelpRequest(ByVal sender As Object, ByVal e As System.EventArgs) Handles FolderBrowserDialog1.HelpRequest

    End Sub

    Private Sub cmdDefinir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefinir.Click
        ' The menu opens at the button's top-left corner, in form coordinates, so the preset
        ' choices appear over the button.
        ContextMenu1.Show(Me, New System.Drawing.Point(cmdDefinir.Left, cmdDefinir.Top))
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Microsoft Assistant de publication Web
        txtWPW.Text = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) + "\Publication Web\WPWIZ.EXE"
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' Same preset program under another folder name; neither preset checks that the file is
        ' there.
        txtWPW.Text = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) + "\Web Publish\WPWIZ.EXE"
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim lien As String = "http://download.microsoft.com/msdownload/webpubwiz/1.52/x86/en/wpie415-x86.exe"

        Try
            Dim psi As New System.Diagnostics.ProcessStartInfo()
            psi.FileName = lien
            ' Shell execution lets the system open the address with its default handler; a failure
            ' is shown as a message instead of being raised.
            psi.UseShellExecute = True
            psi.WindowStyle = ProcessWindowStyle.Normal
            System.Diagnostics.Process.Start(psi)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "AWG", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles MenuItem7.Click
        MainAWG.AfficheAide("5")
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        ' Executables are listed first, so they are the default filter; Cancel leaves txtWPW
        ' unchanged.
        OpenFileDialog1.Filter = "Applications *.exe|*.exe|Tous les fichiers *.*|*.*"
        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then
            Return
        Else
            txtWPW.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub cmdTry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTry.Click
        Dim Argument As String

        ' The text is a String.Format template where {0} becomes the quoted album path, e.g. "/s
        ' {0}" gives /s "C:\Album". A lone brace or an index above 0 is shown as an error and
        ' launches nothing.
        If txtWPWArg.Text <> "" Then
            ' On remplace {0} par le nom du fichier
            Try
                Argument = String.Format(txtWPWArg.Text, """" + _CheminEncours + """")
            Catch ex As FormatException
                MessageBox.Show(ex.Message, "AWG", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End Try
        Else
            ' Without a template, the quoted path alone is the whole argument string.
            Argument = """" + _CheminEncours + """"
        End If

        ' The prompt shows the exact program and arguments; any answer but OK stops before
        ' anything is launched.
        If MessageBox.Show(txtWPW.Text + ControlChars.NewLine + _
            Argument + ControlChars.NewLine + ControlChars.NewLine + _
            "Ceci lance l'application suivante avec sa ligne de commande. " + _
            "Continuer ?", "", MessageBoxButtons.OKCancel, MessageBoxIcon.Information _
        ) <> DialogResult.OK Then
            Return
        End If

        Try
            Dim psi As New System.Diagnostics.ProcessStartInfo()
            ' With shell execution, this may be any file the shell can open, not only an .exe. A
            ' missing file or other start error ends up in the message box below.
            psi.FileName = txtWPW.Text
            psi.UseShellExecute = True
            psi.Arguments = Argument
            psi.WindowStyle = ProcessWindowStyle.Normal
            System.Diagnostics.Process.Start(psi)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "AWG", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub cmdDirBgDefRes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDirBgDefRes.Click
        ' Envoi le chemin d'installation d'AWG
        txtBg.Text = Application.StartupPath + "\res\bg"
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        MainAWG.AfficheAide("")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim Capacite As String = Me.TextBox1.Text
        ' InputBox returns an empty string on Cancel, so the previous value is offered as the
        ' default and kept unless a new one passes the checks.
        Capacite = InputBox("Entrez la capacité du support pour la fonction 'Graver' en Mo : la valeur 700 est la plus courante.", "AWG", Capacite)
        ' Quitté par Cancel ou click sur Ok sans rien entré !
        If Capacite = "" Then Return
        ' Anti booster en mots ;-)
        If Val(Capacite) = 0 Then Return
        ' Val reads only the leading number, so "700 Mo" counts as 700 and is accepted, while "5"
        ' is rejected here. The bounds 10 and 100000 are themselves allowed.
        If Val(Capacite) < 10 Or Val(Capacite) > 100000 Then
            MessageBox.Show("La valeur doit inclue entre 10 et 100 000", "AWG", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        ' The raw text is stored, not the parsed number, so "700 Mo" is kept with its suffix.
        Me.TextBox1.Text = Capacite
    End Sub

End Class
