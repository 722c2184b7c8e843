' Probes a folder for write access when constructed, then on Start walks it depth-first. The walk
' tallies folders, files and total bytes, plus the count and bytes of files whose lowercased
' extension ExtensionEstConnu accepts. All totals accumulate in one SizerResult, which Start
' zeroes first and Results hands out. DoEvents calls inside the walk let the UI call Abort, which
' sets a flag the walk polls. Progress events pass the current folder name through ProgressValue.
Imports System.IO
Imports AWG.modRessources

' *****************************************************************************
'   Class Sizer : Calcul de la taille d'un répertoire et de son contenu
' *****************************************************************************
''' <summary>
''' Checks that a folder can be written to, then totals its folders and files, optionally
''' recursively. Progress and cancellation run on the UI thread through DoEvents.
''' </summary>
Friend Class Sizer

    ''' <summary>
    ''' ProgressChange fires once per scanned folder, after ProgressValue is set, except for folders
    ''' whose name without extension is "_awg".
    ''' </summary>
    Public Event ProgressChange()
    Public Event ProgressStart()
    Public Event ProgressEnd()

    Private m_DIStart As DirectoryInfo
    Private m_WithSubs As Boolean
    Public ContenuAvant As SizerResult

    Private m_ProgressCanceled As Boolean = False
    Private m_ProgressAtWorking As Boolean = False
    Private m_ProgressValue As String = ""

    ''' <summary>
    ''' Throws DirectoryNotFoundException for a missing path. Any failure creating the probe file is
    ''' rethrown as a plain Exception carrying only the original message, so callers lose the
    ''' original exception type.
    ''' </summary>
    Public Sub New(ByVal sPathOrigine As String, ByVal WSubs As Boolean)
        If Directory.Exists(sPathOrigine) = False Then
            Throw New DirectoryNotFoundException()
        End If
        Try
            m_DIStart = New DirectoryInfo(sPathOrigine)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try

        Try
            'On teste le droit à l'écriture UNC
            Dim fs As System.IO.FileStream = New FileStream(System.IO.Path.Combine(m_DIStart.FullName, "_awg.~tmp"), FileMode.Create, FileAccess.Write)
            If (fs.CanWrite = False) Then Throw New Exception("")
            fs.Close()
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try

        Try
            ' Deleting the probe file is best effort: errors here are swallowed, so construction
            ' succeeds even if the file stays behind.
            If System.IO.File.Exists(System.IO.Path.Combine(m_DIStart.FullName, "_awg.~tmp")) Then
                Kill(System.IO.Path.Combine(m_DIStart.FullName, "_awg.~tmp"))
            End If
        Catch ex As Exception
        End Try

        ContenuAvant = New SizerResult
        m_WithSubs = WSubs
    End Sub

#Region " *** PROPRIETES *** "

    ''' <summary>
    ''' Setting this replaces the folder Start walks without repeating the write probe; the
    ''' recursion choice stays the one given at construction.
    ''' </summary>
    Public Property DIStart() As DirectoryInfo
        Get
            Return (m_DIStart)
        End Get
        Set(ByVal Value As DirectoryInfo)
            m_DIStart = Value
        End Set
    End Property

    Friend ReadOnly Property ProgressCanceled() As Boolean
        Get
            Return m_ProgressCanceled
        End Get
    End Property
    Friend ReadOnly Property ProgressValue() As String
        Get
            Return m_ProgressValue
        End Get
    End Property
    Friend ReadOnly Property ProgressAtWorking() As Boolean
        Get
            Return m_ProgressAtWorking
        End Get
    End Property

    Friend ReadOnly Property Results() As SizerResult
        Get
            Results = ContenuAvant
        End Get
    End Property

#End Region

#Region " *** METHODES *** "

    ''' <summary>
    ''' Only raises the flag; the walk stops at its next check after a DoEvents call.
    ''' </summary>
    Friend Sub Abort()
        m_ProgressCanceled = True
    End Sub

    ' ------------------------------------------------------------------------------
    '-     *** DirSize2 ***
    '- Calcule la taille d'un répertoire
    Friend Function DirSize2_un(ByVal d As DirectoryInfo) As Boolean
        ' Folders named "_awg" or "_awg.old" both give "_awg" here, so neither raises a progress
        ' event.
        If Path.GetFileNameWithoutExtension(d.Name) <> "_awg" Then
            m_ProgressValue = "AWG - " & d.Name
            RaiseEvent ProgressChange()
        End If

        Dim fi As FileInfo

        ' Ajoute la taille de tous les fichiers de ce répertoire.
        Dim afi() As FileInfo = d.GetFiles
        For Each fi In afi
            Windows.Forms.Application.DoEvents()
            ' Cancelling here keeps the files already seen in the totals but skips the
            ' FoldersCount increment for this folder.
            If m_ProgressCanceled Then Exit Function
            ' This tests the folder name, not the file, so every file in an "_awg" folder counts
            ' toward FilesCount and FilesSize but never toward the AWG totals.
            If (Path.GetFileNameWithoutExtension(d.Name) <> "_awg") Then
                If ExtensionEstConnu(fi.Extension.ToLower) Then
                    ContenuAvant.FilesAWGCount = ContenuAvant.FilesAWGCount + 1
                    ContenuAvant.FilesAWGSize = ContenuAvant.FilesAWGSize + CDbl(fi.Length)
                End If
            End If
            ContenuAvant.FilesCount = ContenuAvant.FilesCount + 1
            ContenuAvant.FilesSize = ContenuAvant.FilesSize + CDbl(fi.Length)
        Next
        ContenuAvant.FoldersCount = ContenuAvant.FoldersCount + 1
    End Function
    ' Ajoute récursivement la taille de ses sous-répertoires.
    Friend Function DirSize2_plusieurs(ByVal d As DirectoryInfo, ByVal bRecursive As Boolean) As Boolean
        Dim dd As DirectoryInfo
        Windows.Forms.Application.DoEvents()
        If m_ProgressCanceled = False Then
            DirSize2_un(d)
            If bRecursive = True Then
                Windows.Forms.Application.DoEvents()
                If m_ProgressCanceled = False Then
                    ' The walk is pre-order and depth-first. For example, a start folder with two
                    ' subfolders gives FoldersCount 3 when recursive and 1 when not.
                    Dim adi() As DirectoryInfo = d.GetDirectories
                    For Each dd In adi
                        DirSize2_plusieurs(dd, True)
                    Next
                End If
            End If
        End If
    End Function
    ' ------------------------------------------------------------------------------

    Public Sub Start()
        m_ProgressAtWorking = True
        m_ProgressCanceled = False
        RaiseEvent ProgressStart()
        ' Counters are reset on the same SizerResult instance, so a reference taken earlier from
        ' Results shows the new run's totals.
        ContenuAvant.FoldersCount = 0
        ContenuAvant.FilesAWGCount = 0
        ContenuAvant.FilesAWGSize = 0
        ContenuAvant.FilesCount = 0
        ContenuAvant.FilesSize = 0
        DirSize2_plusieurs(m_DIStart, m_WithSubs)
        m_ProgressAtWorking = False
        RaiseEvent ProgressEnd()
    End Sub

#End Region
End Class
