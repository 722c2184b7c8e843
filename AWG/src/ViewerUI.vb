' Shows a folder's index.htm in an embedded web browser, or the startup folder's _blank.htm when
' that file is missing, each time CurrentPath takes a new value. BeforeNavigate2 cancels
' navigation to URLs that can't be parsed and to local files that don't exist. When a page has
' loaded, NavigateComplete on the older event interface records the page's folder in
' oDICurrentPath and raises PathChange when the folder is new. The window position and the two
' placement counters are read from awg-config.xml on load and written back on dispose.
Imports SHDocVw
Imports System.IO
''' <summary>
''' Description résumée de ViewerUI.
''' </summary>
Public Class ViewerUI
    Public Event PathChange()
    Private WithEvents doc As SHDocVw.DWebBrowserEvents_Event

    Private m_CurrentPath As String
    Friend oDICurrentPath As DirectoryInfo

    Public Sub New()
        MyBase.New()

        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()
        ' AxWebBrowser1 only exists after InitializeComponent, so the event source must be taken
        ' here and not earlier.
        doc = AxWebBrowser1.GetOcx()

    End Sub

    Private Sub ViewerUI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim oCfg As New MainAWG.Cfg
        Dim sFile As String = Path.Combine(Application.StartupPath, "awg-config.xml")
        ' Keys are prefixed with the form name so each form keeps its own entries, and Val turns a
        ' missing or non-numeric value into 0.
        m_NextPosition = Val(oCfg.Read(Me.Name & "m_NextPosition", "0", sFile))
        m_NextScreen = Val(oCfg.Read(Me.Name & "m_NextScreen", "0", sFile))
        MainAWG.PositionsDeFenetreRestaurer(Me, "")
    End Sub

    Private Sub ViewerUI_ResizeA()
        Dim nBord As Integer = 3
        ' The panel fills the area below the toolbar with a 3-pixel margin left, right and bottom;
        ' with an 800-pixel client width it sits at left 3 and is 794 wide.
        Panel1.Top = ToolBar1.Top + ToolBar1.Height
        Panel1.Left = nBord
        Panel1.Width = ClientSize.Width - (nBord * 2)
        Panel1.Height = ClientSize.Height - ToolBar1.Height - (nBord * 1)
    End Sub

    Private Sub ViewerUI_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ViewerUI_ResizeA()
    End Sub

    Private Sub ViewerUI_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        'Ne pas sauvegarder si l'appli est minimisée!
        If Me.WindowState <> FormWindowState.Normal Then Exit Sub

        ' Only the Normal state saves, so a maximized window skips saving as well.
        Dim oCfg As New MainAWG.Cfg
        Dim sFile As String = Path.Combine(Application.StartupPath, "awg-config.xml")
        MainAWG.PositionsDeFenetreSauver(Me, "")
        oCfg.Write(Me.Name & "m_NextPosition", CStr(m_NextPosition), sFile)
        oCfg.Write(Me.Name & "m_NextScreen", CStr(m_NextScreen), sFile)
    End Sub

    Private Sub ViewerUI_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F12 Then
            MainAWG.PositionsDeFenetrePlacer(Me, m_NextPosition, m_NextScreen)
        End If
    End Sub

    ''' <summary>
    ''' These counters are handed to PositionsDeFenetrePlacer by both F12 and the "tbbPos" button,
    ''' and they are persisted per form.
    ''' </summary>
    Private m_NextPosition As Integer
    Private m_NextScreen As Integer

    Public Property CurrentPath() As String
        Get
            Return m_CurrentPath
        End Get
        Set(ByVal Value As String)

            ' Assigning the same path does not reload the page; call RefreshPage to force a
            ' reload.
            If m_CurrentPath = Value Then Exit Property
            m_CurrentPath = Value
            RefreshPage()
        End Set
    End Property

    Friend Sub RefreshPage()
        If File.Exists(Path.Combine(m_CurrentPath, "index.htm")) Then
            ShowPage(Path.Combine(m_CurrentPath, "index.htm"))
        Else
            ShowPage(Path.Combine(Application.StartupPath, "_blank.htm"))
        End If
    End Sub

    Private Sub ShowPage(ByVal sFileHtml As String)
        Dim ex As Exception
        ' Navigation errors are swallowed, so the previous page stays shown.
        Try
            AxWebBrowser1.Navigate2(sFileHtml)
        Catch ex
        End Try
    End Sub

    Private Sub AxWebBrowser1_BeforeNavigate2(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_BeforeNavigate2Event) Handles AxWebBrowser1.BeforeNavigate2
        Dim oUri As Uri
        Try
            oUri = New Uri(e.uRL)
        Catch ex As Exception
            e.cancel = True
            Exit Sub
        End Try
        ' Only file URLs are checked for existence; other schemes pass through.
        If oUri.IsFile Then
            If Not File.Exists(oUri.LocalPath) Then
                e.cancel = True
            End If
        End If
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Only the "tbbPos" tag is handled; other buttons do nothing.
        Select Case e.Button.Tag
            Case "tbbPos"
                MainAWG.PositionsDeFenetrePlacer(Me, m_NextPosition, m_NextScreen)
        End Select
    End Sub

    Private Sub doc_NavigateComplete(ByVal URL As String) Handles doc.NavigateComplete  'Evènement déclenché quand une nouvelle vue a été chargée à partir d'une page. 
        ' A URL that FileInfo can't handle throws, and the Catch below drops it without raising
        ' PathChange.
        Try
            Dim oFileINfoIndexhtm As New FileInfo(URL)
            ' The blank page never counts as a folder change, the first page included.
            If oFileINfoIndexhtm.Name = "_blank.htm" Then Exit Sub
            If Not oDICurrentPath Is Nothing Then
                ' Only when a folder is already known: the same folder or an "_awg" folder never
                ' counts as a folder change.
                If oDICurrentPath.FullName = oFileINfoIndexhtm.Directory.FullName Then Exit Sub
                If Path.GetFileNameWithoutExtension(oFileINfoIndexhtm.Directory.Name) = "_awg" Then Exit Sub
            End If
            ' With no folder known yet, an "_awg" folder is still recorded here, but the next
            ' check raises no event; for example, after C:\a\_awg\x.htm, a later C:\b\index.htm
            ' differs and raises PathChange.
            oDICurrentPath = New DirectoryInfo(oFileINfoIndexhtm.Directory.FullName)
            If Not oFileINfoIndexhtm Is Nothing AndAlso Path.GetFileNameWithoutExtension(oFileINfoIndexhtm.Directory.Name) = "_awg" Then
                Exit Sub
            End If
            RaiseEvent PathChange()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub ViewerUI_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ViewerUI_ResizeA()
        ' Centering happens only while the form isn't visible yet; resizing runs on every
        ' activation.
        If Me.Visible = False Then Me.CenterToScreen()
    End Sub
End Class
