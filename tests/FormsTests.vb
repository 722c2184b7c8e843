''' <summary>
''' Opens each screen in turn and walks all its nested controls. Every named control must be visible
''' and enabled with a nonzero size, apart from the names passed as hidden, which must be invisible.
''' </summary>
Public Class FormsTests

    Private Shared Sub VerifierControles(oForm As Form, ParamArray aCaches() As String)
        Using New Dialogues()
            oForm.Show()
            ' Lets the form finish showing and laying out before visibility and sizes are read.
            Application.DoEvents()
            Dim aPile As New Stack(Of Control)
            aPile.Push(oForm)
            While aPile.Count > 0
                Dim c As Control = aPile.Pop()
                For Each cc As Control In c.Controls
                    aPile.Push(cc)
                Next
                ' Children were pushed before this skip, so named controls inside an unnamed
                ' container are still checked.
                If c Is oForm OrElse c.Name = "" Then Continue While
                If Array.IndexOf(aCaches, c.Name) >= 0 Then
                    Assert.False(c.Visible, oForm.Name & "." & c.Name)
                Else
                    Assert.True(c.Visible AndAlso c.Enabled AndAlso c.Width > 0 AndAlso c.Height > 0, oForm.Name & "." & c.Name & " " & c.Bounds.ToString)
                End If
            End While
            oForm.Close()
            oForm.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub EveryScreenOpensWithItsControlsVisibleAndSized()
        Dim oMain As New MainUI
        Assert.Equal("Générer", oMain.cmdBuild.Text)
        Assert.True(oMain.MainMenu1.MenuItems(0).Enabled AndAlso oMain.MainMenu1.MenuItems(0).Visible)
        VerifierControles(oMain, "ProgressBar1")
        VerifierControles(New Language)
        VerifierControles(New PropertiesByFolderUIDlg)
        VerifierControles(New PropertiesByFolderUIFrm)
        VerifierControles(New SkyTreeViewUI, "SplitterH")
        VerifierControles(New ToolsBoxTemplateUI)
        VerifierControles(New ViewerUI)
        VerifierControles(New ViewerText, "StatusBar1")
        VerifierControles(New BurnViaWindows)
    End Sub

End Class
