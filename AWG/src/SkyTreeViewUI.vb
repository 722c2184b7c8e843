''' <summary>
''' Shows a folder tree linked to a file list, so that picking a folder fills the list, and reports
''' the chosen folder and file to its owner through the PathChange and FileChange events. Layout,
''' splitter size and window placement are read from awg-config.xml in the startup folder on Load
''' and written back on Disposed. Every key starts with the form name plus _InstanceID, so each
''' instance keeps its own values. The toolbar switches the tree between a left and a top layout,
''' places the window, and refreshes both views.
''' </summary>
Public Class SkyTreeViewUI

    Public Sub New()
        MyBase.New()

        'Cet appel est requis par le Concepteur de formulaires Windows.
        InitializeComponent()

        With FileView1
            .ViewStyle = SkySoftware.FileViewControl.ViewStyles.Details
            .BorderStyle = SkySoftware.FileViewControl.BorderStyles.None
            .ShowHiddenItems = False
            .ShowSpecialFolders = False
        End With
        With FolderView1
            .AllowDragDrop = False
            .ShowHiddenObjects = False
            .ShowSpecialFolders = False
            .BorderStyle = SkySoftware.FolderViewControl.BorderStyles.None
            ' Linking the file list here is what makes a folder selection fill it.
            .FileView = FileView1
        End With
        ' Going through the property rather than the field sets the toolbar button, docking and
        ' splitters to the left layout before Load applies the saved choice.
        _ShowHorizontal = False
    End Sub

    ''' <summary>
    ''' Appended to every settings key. For example, a name of SkyTreeViewUI with ID "2" gives
    ''' "SkyTreeViewUI2m_NextPosition". A non-empty ID also stops PathChange from being raised.
    ''' </summary>
    Friend _InstanceID As String = ""

    Private Sub SkyTreeViewUI_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cfg As New MainAWG.Cfg
        Dim fl As String = System.IO.Path.Combine(Application.StartupPath, "awg-config.xml")

        ' Val turns a missing or non-numeric stored string into 0.
        m_NextPosition = Val(cfg.Read(Me.Name & _InstanceID & "m_NextPosition", "0", fl))
        m_NextScreen = Val(cfg.Read(Me.Name & _InstanceID & "m_NextScreen", "0", fl))

        ' The _ShowHorizontal assignment below resets the docked dimension to half the form, so
        ' one of these two values is overwritten.
        FolderView1.Width = Val(cfg.Read(Me.Name & _InstanceID & "FolderView1.Width", "200", fl))
        FolderView1.Height = Val(cfg.Read(Me.Name & _InstanceID & "FolderView1.Height", "200", fl))

        ' Any non-zero stored number selects the top layout.
        _ShowHorizontal = 0 <> Val(cfg.Read(Me.Name & _InstanceID & "_ShowHorizontal", "0", fl))

        MainAWG.PositionsDeFenetreRestaurer(Me, _InstanceID)
    End Sub
    Private Sub SkyTreeViewUI_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        ' Settings are written only while the window is in its normal state, so a minimized or
        ' maximized close leaves the stored values as they were.
        If Me.WindowState <> FormWindowState.Normal Then Return

        Dim cfg As New MainAWG.Cfg
        Dim fl As String = System.IO.Path.Combine(Application.StartupPath, "awg-config.xml")

        MainAWG.PositionsDeFenetreSauver(Me, _InstanceID)

        cfg.Write(Me.Name & _InstanceID & "m_NextPosition", m_NextPosition.ToString, fl)
        cfg.Write(Me.Name & _InstanceID & "m_NextScreen", m_NextScreen.ToString, fl)

        cfg.Write(Me.Name & _InstanceID & "FolderView1.Width", FolderView1.Width.ToString, fl)
        cfg.Write(Me.Name & _InstanceID & "FolderView1.height", FolderView1.Height.ToString, fl)

        cfg.Write(Me.Name & _InstanceID & "_ShowHorizontal", IIf(m_ShowHorizontal, "1", "0"), fl)
    End Sub

    Private m_ShowHorizontal As Boolean
    ''' <summary>
    ''' The setter applies the layout. When on, the tree docks at the top at half the form height,
    ''' so a 600-high form gives a 300-high tree. When off, it docks left at half the width. Only
    ''' the matching splitter is shown.
    ''' </summary>
    Private Property _ShowHorizontal() As Boolean
        Get
            Return m_ShowHorizontal
        End Get
        Set(ByVal Value As Boolean)
            m_ShowHorizontal = Value
            tbb_ShowHorizontal.Pushed = m_ShowHorizontal
            If m_ShowHorizontal Then

                FolderView1.Dock = DockStyle.Top

                FolderView1.Height = Me.Height / 2
            Else
                FolderView1.Dock = DockStyle.Left

                FolderView1.Width = Me.Width / 2
            End If

            SplitterH.Visible = m_ShowHorizontal
            SplitterV.Visible = Not m_ShowHorizontal
        End Set
    End Property

    Private m_CurrentPath As String
    Public Property _CurrentPath() As String
        Get
            Return m_CurrentPath
        End Get
        Set(ByVal Value As String)
            ' The field is set before SelectNode, so the AfterSelect that follows sees an equal
            ' path and raises no PathChange. Selection errors are ignored, and the new path stays
            ' stored.
            If m_CurrentPath = Value Then Exit Property
            m_CurrentPath = Value
            Try
                FolderView1.SelectNode(m_CurrentPath, Nothing, True)
            Catch caught As Exception
            End Try
        End Set
    End Property

    Private m_CurrentFile As String
    Public Property _CurrentFile() As String
        Get
            Return m_CurrentFile
        End Get
        Set(ByVal Value As String)
            ' Stores the value only and does not select anything in the file list.
            If m_CurrentFile = Value Then Exit Property
            m_CurrentFile = Value
            Try
            Catch caught As Exception
            End Try
        End Set
    End Property

    Private m_NextPosition As Integer = 0
    Private m_NextScreen As Integer = 0
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Runs the first branch whose button is the one clicked.
        Select Case True
            Case e.Button.Equals(tbb_ShowHorizontal)
                _ShowHorizontal = Not _ShowHorizontal
            Case e.Button.Equals(tbbPos)
                MainAWG.PositionsDeFenetrePlacer(Me, m_NextPosition, m_NextScreen)
            Case e.Button.Equals(tbbRefresh)
                FolderView1.RefreshView()
                FileView1.Update()
        End Select
    End Sub

    Public Event PathChange()
    Private Sub FolderView1_AfterSelect(ByVal sender As Object, ByVal e As SkySoftware.FolderViewControl.FolderViewEventArgs) Handles FolderView1.AfterSelect
        ' Only the instance with an empty ID reports folder changes. Others still navigate but
        ' stay silent.
        If _InstanceID <> "" Then Exit Sub
        With FolderView1.SelectedNode
            ' Nodes without a real directory, and reselecting the current folder, raise nothing.
            If Not IO.Directory.Exists(.Path) Then Exit Sub
            If m_CurrentPath = .Path Then Exit Sub
            m_CurrentPath = .Path
            RaiseEvent PathChange()
        End With
    End Sub

    ''' <summary>
    ''' F12 does the same as the position toolbar button.
    ''' </summary>
    Private Sub SkyTreeViewUI_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F12
                MainAWG.PositionsDeFenetrePlacer(Me, m_NextPosition, m_NextScreen)
        End Select
    End Sub


    Public Event FileChange()
    Private Sub FileView1_AfterSelectionChange(ByVal sender As Object, ByVal e As SkySoftware.FileViewControl.FileViewEventArgs) Handles FileView1.AfterSelectionChange
        ' Raises FileChange only for an existing file that differs from the current one. Unlike
        ' PathChange, this does not depend on the instance ID, and any exception is ignored.
        Try
            If Not IO.File.Exists(e.Item.Path) Then Exit Try
            If m_CurrentFile = e.Item.Path Then Exit Try
            m_CurrentFile = e.Item.Path
            RaiseEvent FileChange()
        Catch ex As Exception
        End Try
    End Sub

End Class
