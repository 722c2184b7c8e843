' Gathers the counters and start time of one generation run and renders them as an HTML summary.
' The constructor takes a SizerResult snapshot whose counts are printed beside the run's own
' counters. Init resets the counters and the start time for a new run. EcritEnHtmlText builds the
' summary paragraphs, and EcritEnHtml wraps them in a full page written as _stat.htm in the target
' directory.
Option Strict On

Imports System.IO

Class Statistiques

    Private m_ContentBefore As SizerResult

    Friend sTitre As String = ""
    Friend sTitreParent As String = ""

    Friend NbDePgIndex As Integer = 0
    Friend NbDePgMosaic As Integer = 0
    Friend NbDePgImg As Integer = 0
    Friend NbDePgDir As Integer = 0
    Friend NbDePgDp As Integer = 0
    Friend NbDePageTotal As Integer = 0
    Friend NbDePageDiaporama As Integer = 0
    Friend NbDeDossierAWG As Integer = 0
    Friend NbDeMiniatures As Integer = 0
    ''' <summary>
    ''' Start of the run, set at construction and again by Init; the duration in the summary is
    ''' measured from it.
    ''' </summary>
    Friend oDtDémarrage As Date = Now

    Friend lTailleComplet As Double

    ' Ce compteur est loin d'égaler le nombre de fichiers existants dans le arbo
    ' Se contente de compter les fichiers reconnus et qui ont été pris en compte
    Friend NbDeFichiersCompatiblesAWG As Integer = 0

    Sub New(ByVal oSizerContent As SizerResult)
        m_ContentBefore = oSizerContent
    End Sub


    Public Property ContentBefore() As SizerResult
        Get
            Return m_ContentBefore
        End Get
        Set(ByVal Value As SizerResult)
            m_ContentBefore = Value
        End Set
    End Property

    ''' <summary>
    ''' Titles and ContentBefore are left as they are, so only the counters, the size and the start
    ''' time begin again.
    ''' </summary>
    Friend Sub Init()
        NbDePgIndex = 0
        NbDePgMosaic = 0
        NbDePgImg = 0
        NbDePgDir = 0
        NbDePgDp = 0
        NbDePageTotal = 0
        NbDePageDiaporama = 0
        NbDeDossierAWG = 0
        NbDeMiniatures = 0
        oDtDémarrage = Now
        lTailleComplet = 0
        NbDeFichiersCompatiblesAWG = 0
    End Sub

    Friend Function EcritEnHtmlText() As String
        Dim sBuf As String = ""


        sBuf &= "<p>" & sTitre & "</p>" & vbCrLf


        sBuf &= "<p>" & vbCrLf
        sBuf &= "Taille : " & MainAWG.ToolsDiv.FormatSize(lTailleComplet) & "<br>" & vbCrLf
        sBuf &= "Parent : " & sTitreParent & "<br>" & vbCrLf
        ' Day and month names follow the thread's CurrentCulture, so the same date renders
        ' differently under other cultures.
        sBuf &= "Généré : " & oDtDémarrage.ToString("dddd d MMMM yyyy, HH:mm:ss") & "<br>" & vbCrLf
        sBuf &= "Dossiers : " & NbDeDossierAWG & "<br>" & vbCrLf
        sBuf &= "Fichiers traités : " & NbDeFichiersCompatiblesAWG & "<br>" & vbCrLf
        sBuf &= "Miniatures (re)créées : " & NbDeMiniatures & "<br>" & vbCrLf

        sBuf &= "NbDePgMosaic : " & NbDePgMosaic & "<br>" & vbCrLf
        sBuf &= "NbDePgDir : " & NbDePgDir & "<br>" & vbCrLf
        sBuf &= "NbDePgImg : " & NbDePgImg & "<br>" & vbCrLf

        sBuf &= "<br>" & vbCrLf

        sBuf &= "ContentBefore.FilesAWGCount : " & ContentBefore.FilesAWGCount & "<br>" & vbCrLf
        sBuf &= "ContentBefore.FilesSize : " & ContentBefore.FilesSize & "<br>" & vbCrLf
        sBuf &= "ContentBefore.FilesCount : " & ContentBefore.FilesCount & "<br>" & vbCrLf

        sBuf &= "<br>" & vbCrLf

        Dim oTS As TimeSpan
        ' Elapsed time is taken at the moment of the call, so each later call reports a longer
        ' duration.
        oTS = Now.Subtract(oDtDémarrage)
        sBuf &= "Terminé en : " & TimeStampDureeEnTexte(oTS) & "<br>" & vbCrLf

        sBuf &= "</p>" & vbCrLf

        Return sBuf
    End Function

    Friend Sub EcritEnHtml(ByVal oDITrg As DirectoryInfo)
        Dim tsTrg As Scripting.TextStream
        Dim FSO As New Scripting.FileSystemObject
        ' True overwrites any existing _stat.htm instead of failing; the third argument False
        ' writes the file as ASCII rather than Unicode.
        tsTrg = CType(FSO.CreateTextFile(FSO.BuildPath(oDITrg.FullName, "_stat.htm"), True, False), Scripting.TextStream)
        tsTrg.WriteLine("<HTML><HEAD><TITLE>AWG</TITLE>")
        ' The stylesheet path is relative, so _awg.css is looked up in the same directory as
        ' _stat.htm.
        tsTrg.WriteLine("<LINK REL=""stylesheet"" TYPE=""text/css"" HREF=""_awg.css"">")
        tsTrg.WriteLine("<META HTTP-EQUIV=""Pragma"" CONTENT=""no-cache"">")
        tsTrg.WriteLine("</HEAD><BODY>")

        tsTrg.WriteLine(EcritEnHtmlText)

        tsTrg.WriteLine("<A HREF=""http://www.pelnozo.com"">")
        tsTrg.WriteLine("AWG")
        tsTrg.WriteLine("</A></P>")
        tsTrg.WriteLine("</BODY></HTML>")
        tsTrg.Close()

        tsTrg = Nothing
    End Sub

End Class
