' Stand-in for the Windows Script Host's WScript.Shell object, which AWG creates with
' CreateObject to make shortcuts. A shortcut here is a small text file naming its target and icon.

Namespace WScript

    <ProgId("WScript.Shell"), ComVisible(True)>
    Public Class Shell
        Public Function CreateShortcut(ByVal sPathLink As String) As Shortcut
            Return New Shortcut(sPathLink)
        End Function
    End Class

    <ComVisible(True)>
    Public Class Shortcut
        Private ReadOnly m_PathLink As String
        Public TargetPath As String = ""
        Public WindowStyle As Integer = 1
        Public IconLocation As String = ""

        Friend Sub New(ByVal sPathLink As String)
            m_PathLink = sPathLink
        End Sub

        Public Sub Save()
            File.WriteAllLines(m_PathLink, New String() {"[Raccourci]", "Cible=" & TargetPath, "Fenetre=" & WindowStyle, "Icone=" & IconLocation})
        End Sub
    End Class

End Namespace
