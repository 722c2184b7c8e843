' Keeps the preferred UI culture name in a per-user registry value and applies it to the current
' thread's CurrentUICulture. LanguageChercher reads the stored name and applies it. If the name is
' missing or invalid, it switches to the invariant culture and opens the Language dialog through
' LanguageSelect, which saves and applies the choice on OK.
Option Explicit On

Imports Microsoft.Win32
Imports System.Globalization
Imports System.Threading


Module LanguageMod
    '=============================================================================
    ' Crée le : 30/07/2005
    ' Modifié : 30/07/2005
    '=============================================================================
    Friend LanguagePreferredUICulture As String
    ''' <summary>
    ''' Writable key returned by CreateSubKey in LanguageEcritureDuPreferredUICulture and closed
    ''' right after SetValue.
    ''' </summary>
    Private LanguageRegKey As RegistryKey


    ''' <summary>
    ''' Returns True only when the dialog ends with OK; on cancel or on an exception the function
    ''' ends without Return and so yields False.
    ''' </summary>
    Friend Function LanguageSelect() As Boolean
        Try
            Dim oFrm As New Language

            If oFrm.ShowDialog = Windows.Forms.DialogResult.OK Then
                LanguagePreferredUICulture = CStr(oFrm.cmbUICulture.SelectedValue)

                LanguageEcritureDuPreferredUICulture()
                Thread.CurrentThread.CurrentUICulture = New CultureInfo(LanguagePreferredUICulture)

                oFrm.Dispose()
                Return True
            End If

            oFrm.Dispose()
            oFrm = Nothing

        Catch ex As Exception
            MsgBox("Erreur : " & vbCrLf & ex.Message & vbCrLf & ex.TargetSite.Name, MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
        End Try
    End Function

    Friend Sub LanguageChercher()
        'Lecture de la clef de registre
        LanguageLectureDuPreferredUICulture()
        'Lecture OK 
        Try
            ' New CultureInfo throws on Nothing or on an unknown culture name, which sends control
            ' to the Catch.
            Thread.CurrentThread.CurrentUICulture = New CultureInfo(LanguagePreferredUICulture)

        Catch
            'Lecture pas OK , on demande à l'utilisateur
            Thread.CurrentThread.CurrentUICulture = New CultureInfo("", False)
            LanguageSelect()
        End Try
    End Sub

    Private Sub LanguageLectureDuPreferredUICulture()
        Try
            Dim Valeur As Object
            Dim RegAWGuiLanguageLecture As RegistryKey
            RegAWGuiLanguageLecture = Registry.CurrentUser
            RegAWGuiLanguageLecture = RegAWGuiLanguageLecture.OpenSubKey("Software\\Pelnozo\\AWG\\UILanguage")
            Valeur = RegAWGuiLanguageLecture.GetValue("UILanguage")
            RegAWGuiLanguageLecture.Close()
            ' A missing key makes OpenSubKey return Nothing, and a missing value leaves Valeur
            ' Nothing; either one throws before this assignment completes, and the Catch sets the
            ' field to Nothing.
            LanguagePreferredUICulture = Valeur.ToString

        Catch
            LanguagePreferredUICulture = Nothing
        End Try
    End Sub

    Private Sub LanguageEcritureDuPreferredUICulture()
        'Test si la clef de registre existe PAS
        If Registry.CurrentUser.GetValue("Pelnozo\AWG\UILangauge") = Nothing Then
            LanguageRegKey = Registry.CurrentUser.CreateSubKey("Software\Pelnozo\AWG\UILanguage")
        End If

        'Ecriture de la clef de registre
        LanguageRegKey.SetValue("UILanguage", LanguagePreferredUICulture)
        LanguageRegKey.Close()
    End Sub

End Module
