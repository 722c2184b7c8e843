''' <summary>
''' Dialog with a property grid, a Yes/No-confirmed reset of Custo to defaults, and a help button;
''' Custo must be assigned before the reset handler runs, since it is used without a null check.
''' </summary>
Public Class PropertiesByFolderUIDlg
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

    End Sub

    Friend WithEvents Custo As PropertiesByFolderC

    Private Sub btnInitDefault_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInitDefault.Click
        Dim Reponse As MsgBoxResult

        Reponse = MessageBox.Show("Êtes-vous sûr(e) de vouloir utiliser les options par défaut ?", "AWG", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If Reponse = MsgBoxResult.Yes Then
            Me.Custo.Init()
            ' The grid is redrawn after Init so it shows the values that are current now.
            Me.PropertyGrid1.Refresh()
            ' Marks the reset as a pending change.
            Me.Custo.IsDirty = True
        End If

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        MainAWG.AfficheAide("15")
    End Sub
End Class
