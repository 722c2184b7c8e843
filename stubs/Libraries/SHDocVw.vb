' Stand-in for Internet Explorer's browser control (the AxSHDocVw wrapper and the SHDocVw events
' it hands on). It renders nothing: a navigated page is shown as its plain text.

Namespace SHDocVw

    ''' <summary>
    ''' Navigate2 raises BeforeNavigate2, stops if it is cancelled, shows the page, then raises
    ''' NavigateComplete; GetOcx returns the control itself, which carries that event.
    ''' </summary>
    Public Delegate Sub DWebBrowserEvents_NavigateCompleteEventHandler(ByVal URL As String)

    Public Interface DWebBrowserEvents_Event
        Event NavigateComplete As DWebBrowserEvents_NavigateCompleteEventHandler
    End Interface

End Namespace

Namespace AxSHDocVw

    Public Class DWebBrowserEvents2_BeforeNavigate2Event
        Public uRL As Object
        Public cancel As Boolean

        Public Sub New(ByVal uRL As Object)
            Me.uRL = uRL
        End Sub
    End Class

    Public Delegate Sub DWebBrowserEvents2_BeforeNavigate2EventHandler(ByVal sender As Object, ByVal e As DWebBrowserEvents2_BeforeNavigate2Event)

    Public Class AxWebBrowser
        Inherits Control
        Implements ISupportInitialize, SHDocVw.DWebBrowserEvents_Event

        Public Event BeforeNavigate2 As DWebBrowserEvents2_BeforeNavigate2EventHandler
        Public Event NavigateComplete As SHDocVw.DWebBrowserEvents_NavigateCompleteEventHandler Implements SHDocVw.DWebBrowserEvents_Event.NavigateComplete

        Private ReadOnly m_Page As New TextBox

        Public Property ContainingControl As ContainerControl
        Public Property OcxState As AxHost.State
        Public Shadows Property RightToLeft As Boolean

        Public Sub New()
            m_Page.Multiline = True
            m_Page.ReadOnly = True
            m_Page.ScrollBars = ScrollBars.Vertical
            m_Page.Dock = DockStyle.Fill
            Controls.Add(m_Page)
        End Sub

        Public Function GetOcx() As Object
            Return Me
        End Function

        Public Sub Navigate2(ByVal URL As String)
            Dim e As New DWebBrowserEvents2_BeforeNavigate2Event(URL)
            RaiseEvent BeforeNavigate2(Me, e)
            If e.cancel Then Return
            Dim oUri As New Uri(URL)
            If oUri.IsFile Then
                Dim sHtml As String = File.ReadAllText(oUri.LocalPath, System.Text.Encoding.Default)
                m_Page.Text = System.Net.WebUtility.HtmlDecode(Regex.Replace(Regex.Replace(sHtml, "<(script|style)[^>]*>.*?</\1>", "", RegexOptions.IgnoreCase Or RegexOptions.Singleline), "<[^>]*>", " ")).Trim()
            Else
                m_Page.Text = URL
            End If
            ' Raised before Navigate2 returns, unlike the real control, which navigates
            ' asynchronously and raises it later.
            RaiseEvent NavigateComplete(URL)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
