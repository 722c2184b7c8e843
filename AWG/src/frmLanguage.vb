Imports System.ComponentModel
Imports System.Globalization
Imports System.Threading

''' <summary>
''' One combo item. LangValue is the culture name that is saved and applied; LangDisplay is the
''' native name shown to the user.
''' </summary>
Public Class LanguageDropdown
    ' Class présenter les cultures dans la ComboBox cmbUICulture

    Private myLangValue As String
    Private myLangDisplay As String

    Public Sub New(ByVal strLangDisplay As String, ByVal strLangValue As String)
        myLangValue = strLangValue
        myLangDisplay = strLangDisplay
    End Sub

    Public ReadOnly Property LangValue() As String
        Get
            Return myLangValue
        End Get
    End Property

    Public ReadOnly Property LangDisplay() As String
        Get
            Return myLangDisplay
        End Get
    End Property

    Public Overrides Function ToString() As String
        ' For the culture "fr" this gives "fr - français".
        Return LangValue & " - " & LangDisplay
    End Function
End Class

Partial Public Class Language

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        FillUICultureComboBox(cmbUICulture)

    End Sub

    ' Add languages in the combo box as more cultures are translated
    Private Sub FillUICultureComboBox(ByVal cmb As ComboBox)

        ' List of supported languages - add more cultures here as they are translated
        Dim supportedCultures() As String = {"fr", "en", "es"}

        Dim supportedCultureObjects As New ArrayList()

        For Each cultureName As String In supportedCultures
            ' Each entry must be a culture name CultureInfo accepts, or the constructor throws and
            ' the form cannot open.
            Dim cultureInfo As New CultureInfo(cultureName)
            supportedCultureObjects.Add(New LanguageDropdown(cultureInfo.NativeName, cultureInfo.Name))
        Next

        cmbUICulture.DataSource = supportedCultureObjects
        ' DisplayMember and ValueMember must match the property names of LanguageDropdown.
        cmbUICulture.DisplayMember = "LangDisplay"
        cmbUICulture.ValueMember = "LangValue"

        ' With no saved choice, the system's language is preselected and the thread keeps its
        ' culture.
        If LanguagePreferredUICulture Is Nothing Then
            cmbUICulture.SelectedValue = CultureInfo.InstalledUICulture.TwoLetterISOLanguageName
        Else
            ' A saved value other than fr, en or es matches no item.
            cmbUICulture.SelectedValue = LanguagePreferredUICulture
        End If
    End Sub

    Private Sub cmbUICulture_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbUICulture.SelectionChangeCommitted
        ' Updates the shared value at once, so it changes even if the dialog is later cancelled.
        LanguagePreferredUICulture = CStr(cmbUICulture.SelectedValue)
    End Sub

    Private Sub Language_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
End Class
