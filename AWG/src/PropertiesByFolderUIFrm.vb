' A Windows form that shows and edits a folder's customised properties, which live in an
' "_awg.xml" file inside that folder. Setting CurrentPath calls Actualise, which checks for that
' file and calls ShowProperties in either editable or inherited mode. ShowProperties binds a new
' properties object to the grid and shows or hides the toolbar buttons to match the mode. Toolbar
' clicks go by button Tag to add, delete or reset the file. Add and delete then call Actualise
' again, while every action first returns if oFolderProperties is Nothing.
Imports System
Imports System.ComponentModel
Imports System.Windows.Forms

Partial Public Class PropertiesByFolderUIFrm
    ''' <summary>
    ''' Folder being shown; assign it through CurrentPath so that a change rebuilds the view.
    ''' </summary>
    Private m_CurrentPath As String
    ''' <summary>
    ''' Object bound to the grid; it is Nothing after a failed load, which turns every toolbar
    ''' action into a no-op.
    ''' </summary>
    Private oFolderProperties As PropertiesByFolderC

    Public Sub New()
        MyBase.New()

        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

    End Sub

    Public Property CurrentPath() As String
        Get
            Return m_CurrentPath
        End Get
        Set(ByVal Value As String)
            ' Assigning the same path again skips Actualise, so the properties object is not
            ' rebuilt for nothing.
            If m_CurrentPath = Value Then Return
            m_CurrentPath = Value
            Me.Actualise()
        End Set
    End Property

    ''' <summary>
    ''' The object is always built for m_CurrentPath. OnReadOnly True is inherited mode: the grid is
    ''' hidden and only Add is visible. False shows the grid with Delete and Init.
    ''' </summary>
    Private Sub ShowProperties(ByVal xmlFile As String, ByVal OnReadOnly As Boolean)
        Try
            oFolderProperties = New PropertiesByFolderC(m_CurrentPath, False, True)
            PropertyGrid1.SelectedObject = oFolderProperties
            PropertyGrid1.Visible = Not OnReadOnly
            PropertyGrid1.Refresh()
            tbbAddXml.Visible = OnReadOnly
            tbbDelXml.Visible = Not OnReadOnly
            tbbInitXml.Visible = Not OnReadOnly
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The previous folder's properties are dropped, so nothing edits or saves them here.
            oFolderProperties = Nothing
            PropertyGrid1.SelectedObject = Nothing
        End Try
    End Sub

    Private Sub PropertiesByFolderUIFrm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Call Me.ResizeCtrls()
    End Sub

    Private Sub ResizeCtrls()
        Dim Marge As Integer = 3
        ' The grid sits under the toolbar with a 3-pixel side margin; for example, a client width
        ' of 400 gives a grid width of 394.
        PropertyGrid1.Top = ToolBar1.Top + ToolBar1.Height
        PropertyGrid1.Left = Marge
        PropertyGrid1.Width = Me.ClientSize.Width - (Marge * 2)
        ' With a 300-pixel client height and a 28-pixel toolbar at top 0, the height is 269,
        ' leaving 3 pixels below the grid.
        PropertyGrid1.Height = (Me.ClientSize.Height - ToolBar1.Height) - (Marge * 1)
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are matched by their Tag string, so a tag not listed here does nothing.
        Select Case e.Button.Tag
            Case "tbbPos"
                NextPos()
            Case "tbbAddXml"
                XmlAdd()
            Case "tbbDelXml"
                XmlDel()
            Case "tbbInitXml"
                XmlInit()
        End Select
    End Sub

    Private Sub XmlAdd()
        If oFolderProperties Is Nothing Then Return
        ' No file is created in the startup folder, which holds the _default.xml template copied
        ' below.
        If m_CurrentPath = Application.StartupPath Then Return
        Dim msg As String
        msg = "Ceci crée un fichier awg dans ce dossier pour mémoriser ses propriétés (sa personnalisation)."
        If Not MessageBox.Show(msg, _
                               oFolderProperties.Src.Name, _
                               MessageBoxButtons.YesNo, _
                               MessageBoxIcon.Question, _
                               MessageBoxDefaultButton.Button1 _
            ) = DialogResult.Yes Then Exit Sub
        Try
            Dim fif As New System.IO.FileInfo(System.IO.Path.Combine(Application.StartupPath, "_default.xml"))
            ' Overwrite is True, so any existing _awg.xml is replaced. Actualise below runs even
            ' if the copy failed.
            fif.CopyTo(System.IO.Path.Combine(m_CurrentPath, "_awg.xml"), True)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "AWG", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Actualise()
    End Sub

    Private Sub XmlInit()
        If oFolderProperties Is Nothing Then Return
        If Not MessageBox.Show("Êtes-vous sûr(e) de vouloir initialiser ces propriétés ?", _
                          oFolderProperties.Src.Name, _
                          MessageBoxButtons.YesNo, _
                          MessageBoxIcon.Question, _
                          MessageBoxDefaultButton.Button1 _
            ) = DialogResult.Yes Then Exit Sub
        ' The bound object is reset in place, so refreshing the grid is enough and no Actualise is
        ' needed.
        oFolderProperties.Init()
        oFolderProperties.IOFile(True)
        PropertyGrid1.Refresh()
    End Sub

    Private Sub XmlDel()
        If oFolderProperties Is Nothing Then Return
        Dim oFile As System.IO.FileInfo
        Dim msg As String = ""
        msg &= "Ceci supprime les propriétés personnalisées de ce dossier. Il héritera de la personnalisation de son dossier parent ou de celle par défaut." & vbCrLf & vbCrLf
        msg &= "Êtes-vous sûr(e) de ne plus vouloir personnaliser ce dossier ?"
        If Not MessageBox.Show(msg, _
                               oFolderProperties.Src.Name, _
                               MessageBoxButtons.YesNo, _
                               MessageBoxIcon.Question, _
                               MessageBoxDefaultButton.Button1 _
            ) = DialogResult.Yes Then Exit Sub
        Try
            oFile = New IO.FileInfo(System.IO.Path.Combine(oFolderProperties.Src.FullName, "_awg.xml"))
            If oFile.Exists Then
                ' Read-only is cleared first because FileInfo.Delete throws on a read-only file.
                oFile.Attributes = oFile.Attributes And Not IO.FileAttributes.ReadOnly
                oFile.Attributes = oFile.Attributes And Not IO.FileAttributes.Hidden
                oFile.Delete()
            End If
            ' IsDirty is cleared even when no file existed, and errors are only reported, before
            ' Actualise switches to inherited mode.
            oFolderProperties.IsDirty = False
        Catch ex As Exception
            MessageBox.Show(ex.Message, _
                            oFolderProperties.Src.Name, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Information)
        End Try
        Me.Actualise()
    End Sub

    ''' <summary>
    ''' With _awg.xml present the form shows the editable grid and "(personnalisées)" in the title;
    ''' without it, inherited mode and "(héritées)".
    ''' </summary>
    Private Sub Actualise()
        If System.IO.File.Exists( _
          System.IO.Path.Combine(m_CurrentPath, "_awg.xml") _
        ) Then
            Me.ShowProperties(m_CurrentPath, False)
            Me.Text = "Propriétés de " & New System.IO.DirectoryInfo(m_CurrentPath).Name & " (personnalisées)"
        Else
            Me.ShowProperties(Application.StartupPath, True)
            Me.Text = "Propriétés de " & New System.IO.DirectoryInfo(m_CurrentPath).Name & " (héritées)"
        End If
    End Sub

    Private Sub PropertiesByFolderUIFrm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Controls are laid out again on activation as well as on resize.
        Call Me.ResizeCtrls()
    End Sub
End Class
