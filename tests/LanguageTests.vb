Public Class LanguageTests

    <Fact>
    Public Sub ChoosingEnglishReloadsMainUIInEnglishAndIsAppliedAtTheNextStart()
        Dim oCulture As CultureInfo = Threading.Thread.CurrentThread.CurrentUICulture
        ' The user's own choice is put back afterwards.
        Const sCle As String = "HKEY_CURRENT_USER\Software\Pelnozo\AWG\UILanguage"
        Dim sAvant As Object = Registry.GetValue(sCle, "UILanguage", Nothing)
        Try
            Dim oMain As New MainUI
            oMain.Show()
            Using o As New Dialogues(New Func(Of Form, DialogResult)(
                Function(f)
                    CType(f, Language).cmbUICulture.SelectedValue = "en"
                    Return DialogResult.OK
                End Function))
                oMain.mnuLng.PerformClick()
            End Using
            Assert.True(oMain.ReLoad)
            oMain.Dispose()
            Dim oReloaded As New MainUI
            Assert.Equal("Generate", oReloaded.cmdBuild.Text)
            Assert.Equal("&File", oReloaded.MainMenu1.MenuItems(0).Text)
            ' Shown with the placement that the first window saved, Browse and Generate stand at
            ' the right edge, beside the path box.
            oReloaded.Show()
            Assert.True(oReloaded.btnParcourir.Left > oReloaded.ComboBox1.Right)
            Assert.True(oReloaded.cmdBuild.Left > oReloaded.btnParcourir.Right)
            Assert.InRange(oReloaded.cmdBuild.Right, oReloaded.ClientSize.Width - 10, oReloaded.ClientSize.Width)
            oReloaded.Dispose()

            ' Mono keeps registry writes in memory for a while: flushing the key stands for the
            ' program's exit before its next start.
            Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Pelnozo\AWG\UILanguage").Flush()
            Threading.Thread.CurrentThread.CurrentUICulture = CultureInfo.InvariantCulture
            LanguageMod.LanguageChercher()
            Assert.Equal("en", Threading.Thread.CurrentThread.CurrentUICulture.Name)

            ' With no choice saved, the dialog leaves the interface's culture as it is and offers
            ' the system's language.
            LanguageMod.LanguagePreferredUICulture = Nothing
            Using f As New Language
                Assert.Equal("en", Threading.Thread.CurrentThread.CurrentUICulture.Name)
                Assert.Equal(CultureInfo.InstalledUICulture.TwoLetterISOLanguageName, f.cmbUICulture.SelectedValue)
            End Using
        Finally
            Threading.Thread.CurrentThread.CurrentUICulture = oCulture
            If sAvant IsNot Nothing Then Registry.SetValue(sCle, "UILanguage", sAvant) Else Registry.CurrentUser.OpenSubKey("Software\Pelnozo\AWG\UILanguage", True).DeleteValue("UILanguage")
        End Try
    End Sub

End Class
