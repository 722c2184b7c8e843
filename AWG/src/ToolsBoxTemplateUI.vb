' Cycles a tool window through preset placements on each F12 press and remembers where the cycle
' stands across sessions. On load, the next layout index and screen index are read from
' awg-config.xml beside the executable, under keys prefixed with the form's Name. The MainAWG
' helper then restores the window with an empty instance suffix. On disposal the same keys are
' written back, but only when the window is in its normal state. NextPos both reads and advances
' the two counters, so the saved values decide which layout the first F12 after a restart applies.
Option Strict On
Imports System.IO

Public Class ToolsBoxTemplateUI

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Index of the layout NextPos applies next. After layout 7 it holds 8 until the next call
    ''' wraps it to 0 and advances the screen, so 8 can also end up saved to the config.
    ''' </summary>
    Private m_NextPosition As Integer = 0
    ''' <summary>
    ''' Index into Screen.AllScreens of the screen NextPos places the window on, with 0 standing for
    ''' the primary screen.
    ''' </summary>
    Private m_NextScreen As Integer = 0

    Private Sub ToolsBoxTemplateUI_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim oCfg As MainAWG.Cfg = New MainAWG.Cfg
        Dim sCfgFile As String = Path.Combine(Application.StartupPath, "awg-config.xml")
        ' Val turns a missing or non-numeric stored value into 0, so a first run starts at layout
        ' 0 on the primary screen.
        Me.m_NextPosition = CInt(Val(oCfg.Read(Me.Name & "m_NextPosition", "0", sCfgFile)))
        Me.m_NextScreen = CInt(Val(oCfg.Read(Me.Name & "m_NextScreen", "0", sCfgFile)))
        MainAWG.PositionsDeFenetreRestaurer(Me, "")
    End Sub

    Private Sub ToolsBoxTemplateUI_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        ' A minimized or maximized window skips saving entirely, which leaves the previously
        ' stored placement and counters in the config.
        If Me.WindowState <> FormWindowState.Normal Then Exit Sub
        Dim oCfg As MainAWG.Cfg = New MainAWG.Cfg
        Dim sCfgFile As String = Path.Combine(Application.StartupPath, "awg-config.xml")
        MainAWG.PositionsDeFenetreSauver(Me, "")
        oCfg.Write(Me.Name & "m_NextPosition", CStr(Me.m_NextPosition), sCfgFile)
        oCfg.Write(Me.Name & "m_NextScreen", CStr(Me.m_NextScreen), sCfgFile)
    End Sub

    Private Sub ToolsBoxTemplateUI_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F12
                NextPos()
        End Select
    End Sub

    ''' <summary>
    ''' Cycles eight layouts on a screen, then moves to the next screen and wraps back to screen 0.
    ''' Screen 0 always means PrimaryScreen, and the primary's own index stands for AllScreens(0).
    ''' </summary>
    Friend Sub NextPos()
        ' Returning to the normal state first lets the bounds set below take effect on a window
        ' that was maximized or minimized.
        Me.WindowState = FormWindowState.Normal
        Dim iNbScreen As Integer = Screen.AllScreens.GetLength(0)
        Dim ScreenWS As Rectangle
        If Me.m_NextPosition > 7 Then
            Me.m_NextPosition = 0
            m_NextScreen += 1
        End If
        ' A saved index past the screens, as after a screen is unplugged, also wraps.
        If Me.m_NextScreen >= iNbScreen Then Me.m_NextScreen = 0
        If Me.m_NextScreen = 0 Then
            ScreenWS = Screen.PrimaryScreen.WorkingArea
        ElseIf Screen.AllScreens(Me.m_NextScreen).Primary Then
            ScreenWS = Screen.AllScreens(0).WorkingArea
        Else
            ScreenWS = Screen.AllScreens(Me.m_NextScreen).WorkingArea
        End If
        ' Layouts 0 to 3 are quarters in the order bottom-left, bottom-right, top-right, top-left.
        ' Layouts 4 and 5 are the top and bottom halves at full width, and 6 and 7 are the left
        ' and right halves at full height. For a 1920 by 1040 working area at the origin, layout 1
        ' gives Left 960, Top 520 and a 960 by 520 size.
        Select Case Me.m_NextPosition
            Case 0
                Me.Left = ScreenWS.Left + 0
                ' CInt rounds halves to even, so an odd working height such as 1041 gives 520 for
                ' both the Top offset and the Height.
                Me.Top = CInt(ScreenWS.Top + ScreenWS.Height / 2)
                Me.Width = CInt(ScreenWS.Width / 2)
                Me.Height = CInt(ScreenWS.Height / 2)
            Case 1
                Me.Left = CInt(ScreenWS.Left + ScreenWS.Width / 2)
                Me.Top = CInt(ScreenWS.Top + ScreenWS.Height / 2)
                Me.Width = CInt(ScreenWS.Width / 2)
                Me.Height = CInt(ScreenWS.Height / 2)
            Case 2
                Me.Left = CInt(ScreenWS.Left + ScreenWS.Width / 2)
                Me.Top = ScreenWS.Top + 0
                Me.Width = CInt(ScreenWS.Width / 2)
                Me.Height = CInt(ScreenWS.Height / 2)
            Case 3
                Me.Left = ScreenWS.Left + 0
                Me.Top = ScreenWS.Top + 0
                Me.Width = CInt(ScreenWS.Width / 2)
                Me.Height = CInt(ScreenWS.Height / 2)
            Case 4
                Me.Left = ScreenWS.Left + 0
                Me.Top = ScreenWS.Top + 0
                Me.Width = ScreenWS.Width
                Me.Height = CInt(ScreenWS.Height / 2)
            Case 5
                Me.Left = ScreenWS.Left + 0
                Me.Top = CInt(ScreenWS.Top + ScreenWS.Height / 2)
                Me.Width = ScreenWS.Width
                Me.Height = CInt(ScreenWS.Height / 2)
            Case 6
                Me.Left = ScreenWS.Left + 0
                Me.Top = ScreenWS.Top + 0
                Me.Width = CInt(ScreenWS.Width / 2)
                Me.Height = ScreenWS.Height
            Case 7
                Me.Left = CInt(ScreenWS.Left + ScreenWS.Width / 2)
                Me.Top = ScreenWS.Top + 0
                Me.Width = CInt(ScreenWS.Width / 2)
                Me.Height = ScreenWS.Height
        End Select
        ' Incremented after placing, so the stored value always names the layout still to come
        ' rather than the one on screen.
        Me.m_NextPosition += 1
    End Sub

    Private Sub ToolsBoxTemplateUI_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Centering runs only when activation finds the form not yet visible; a form that is
        ' already visible keeps its position.
        If Me.Visible = True Then Exit Sub
        MyBase.CenterToScreen()
    End Sub

End Class
