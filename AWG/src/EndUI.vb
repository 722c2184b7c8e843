''' <summary>
''' Shown once an album is generated (MainUI.Generer) or by Résultat: the callers set the album's
''' name and path, its folder and its first page. From here the album is opened, burned or given a
''' shortcut on the desktop.
''' </summary>
Public Class EndUI

    Friend strDossierSrc As String
    Friend strFirstFile As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub btnOuvrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOuvrir.Click
        Try
            Process.Start(strFirstFile)
        Catch ex As Exception
            MessageBox.Show(strFirstFile & vbCrLf & vbCrLf & ex.Message, "AWG", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub btnGraverWindows_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGraverWindows.Click
        MainAWG.ShowBurnDialogWithWindows(strDossierSrc, Me)
    End Sub

    Private Sub btnGraverNero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGraverNero.Click
        MainAWG.ShowBurnDialogWithNero(strDossierSrc, Me)
    End Sub

    Private Sub btnRaccourci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRaccourci.Click
        MainAWG.Raccourci(TextBox1.Text, strFirstFile)
    End Sub

End Class
