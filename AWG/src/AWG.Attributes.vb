' Lets a user pick a filename for a property in a property grid through a modal file dialog.
' SaveFileAttribute on the property selects a save dialog instead of an open dialog.
' FileDialogFilterAttribute supplies the dialog's filter and starting folder. The attribute's
' constructor replaces its folder argument with the "Bg" value read from awg-config.xml in the
' startup folder.
Imports System.Drawing.Design
Imports System.ComponentModel

Public Class UIFilenameEditor
    Inherits UITypeEditor

    Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
        ' The ellipsis button appears only when there is a context with a live instance; without
        ' one the style is None and the grid offers no dialog.
        If (Not context Is Nothing) AndAlso (Not (context.Instance) Is Nothing) Then
            Return UITypeEditorEditStyle.Modal
        End If

        Return UITypeEditorEditStyle.None
    End Function

    <RefreshProperties(RefreshProperties.All)> _
    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
        ' значение, возвращаемое этим методом, присваивается свойству

        If (Not context Is Nothing) AndAlso (Not provider Is Nothing) AndAlso (Not context.Instance Is Nothing) Then
            ' Определяем диалоговое окно
            Dim fileDialog As FileDialog
            ' Only the presence of the marker attribute matters; without it the user picks an
            ' existing file to open.
            If context.PropertyDescriptor.Attributes(GetType(SaveFileAttribute)) Is Nothing Then
                fileDialog = New OpenFileDialog()
            Else
                fileDialog = New SaveFileDialog()
            End If

            ' Настраиваем диалоговое окно
            fileDialog.Title = context.PropertyDescriptor.DisplayName
            fileDialog.FileName = CStr(value)
            Dim att As FileDialogFilterAttribute
            ' When the property has no filter attribute, the dialog's default filter and folder
            ' stay in place.
            att = context.PropertyDescriptor.Attributes(GetType(FileDialogFilterAttribute))
            If Not att Is Nothing Then
                fileDialog.Filter = att.Filter
                fileDialog.InitialDirectory = att.InitialDir
            End If

            ' Отображаем диалоговое окно в модальном режиме
            If (fileDialog.ShowDialog() = DialogResult.OK) Then
                ' извлекаем выбранное значение
                value = fileDialog.FileName
            End If
            ' If the user cancels, the incoming value is returned unchanged.
            fileDialog.Dispose()

            ' Возвращаем новое значение свойству
            Return value
        End If

        ' Without a context, provider or instance, editing falls back to the base editor.
        Return MyBase.EditValue(provider, value)
    End Function

End Class

<System.AttributeUsage(AttributeTargets.Property)> _
Public Class FileDialogFilterAttribute
    Inherits System.Attribute

    Private _filter As String
    Public ReadOnly Property Filter() As String
        Get
            Return _filter
        End Get
    End Property

    Private _InitialDir As String
    Public ReadOnly Property InitialDir() As String
        Get
            Return _InitialDir
        End Get
    End Property

    Public Sub New(ByVal filter As String, ByVal InitialDir As String)
        _filter = filter
        _InitialDir = InitialDir

        ' If reading the config throws, InitialDir keeps the constructor's argument.
        Try
            Dim cfg As New MainAWG.Cfg
            Dim strPath As String
            strPath = IO.Path.Combine(Application.StartupPath, "awg-config.xml")
            ' Passes the res\bg folder under the startup path along with the key and file; the
            ' result replaces the folder set above.
            _InitialDir = cfg.Read("Bg", Application.StartupPath & "\res\bg", strPath)
        Catch ex As Exception
        End Try
    End Sub

End Class

''' <summary>
''' Marker with no members: the editor checks only whether it is present.
''' </summary>
<System.AttributeUsage(AttributeTargets.Property)> _
Public Class SaveFileAttribute
    Inherits System.Attribute
End Class
