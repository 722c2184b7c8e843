' Stand-in for the vendor's licence library (Pelnozo.Register). It stands for a licence server
' that always refuses: no copy is ever registered, and the 30-day trial counts from the first run
' on this machine, a date kept in the current user's registry.

Namespace Pelnozo

    Public Class Register
        Private Const JoursEssai As Integer = 30
        Private Const sCle As String = "Software\Pelnozo\AWG\Essai"
        Private ReadOnly m_PremierLancement As Date

        Public Sub New(ByVal sExecutablePath As String)
            Dim oCle As RegistryKey = Registry.CurrentUser.CreateSubKey(sCle)
            Dim sDate As String = CStr(oCle.GetValue("PremierLancement", ""))
            If sDate = "" Then
                m_PremierLancement = Date.Today
                oCle.SetValue("PremierLancement", m_PremierLancement.ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture))
            ElseIf Not Date.TryParseExact(sDate, "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, m_PremierLancement) OrElse m_PremierLancement > Date.Today Then
                ' A date that can't be read, or one still to come, ends the trial.
                m_PremierLancement = Date.MinValue
            End If
            oCle.Close()
        End Sub

        Public ReadOnly Property IsRegistered() As Boolean
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property RegisteredBy() As String
            Get
                Return ""
            End Get
        End Property

        Private ReadOnly Property JoursRestants() As Integer
            Get
                Return JoursEssai - CInt((Date.Today - m_PremierLancement).TotalDays)
            End Get
        End Property

        Public ReadOnly Property IsExpired() As Boolean
            Get
                Return JoursRestants <= 0
            End Get
        End Property

        Public ReadOnly Property sExpired() As String
            Get
                If IsExpired Then Return "Version d'évaluation : la période d'essai de " & JoursEssai & " jours est terminée."
                Return "Version d'évaluation : il reste " & JoursRestants & " jour(s) d'essai sur " & JoursEssai & "."
            End Get
        End Property

        Public Sub Register()
            MessageBox.Show("L'enregistrement de la licence a été refusé." & vbCrLf & vbCrLf & sExpired, "AWG - Licence", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Sub
    End Class

End Namespace
