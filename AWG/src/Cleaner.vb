''' <summary>
''' Removes generated gallery output from a folder and, optionally, its whole subfolder tree. The
''' constructor checks that the start folder exists and is writable by creating and deleting a probe
''' file, and throws otherwise. Start walks the tree through CleanMore, which calls CleanOne on each
''' folder before descending, so parents are cleaned before their children. CleanOne bumps the
''' shared progress counter, raises ProgressChange once per folder and pumps the UI message loop. It
''' stops early once Abort or a listing error has set the cancel flag, which CleanMore also checks
''' between subfolders.
''' </summary>
Friend Class Cleaner

    Public Event ProgressChange()
    Public Event ProgressStart()
    Public Event ProgressEnd()

    Private m_DIStart As System.IO.DirectoryInfo
    Private m_WithSubs As Boolean
    Private m_WithXMLs As Boolean
    Private m_ProgressMax As Integer
    Private m_ProgressCanceled As Boolean = False
    ''' <summary>
    ''' True only between ProgressStart and ProgressEnd inside Start.
    ''' </summary>
    Private m_ProgressAtWorking As Boolean = False
    ''' <summary>
    ''' Counts folders visited, one per CleanOne call; Start does not reset it, so a second run
    ''' continues counting from the earlier total.
    ''' </summary>
    Private m_ProgressValue As Integer = 0

    Public Sub New(ByVal sPathOrigine As String, ByVal WSubs As Boolean, _
                    ByVal WXMLs As Boolean, ByVal ProgressMaximum As Integer)

        If Not System.IO.Directory.Exists(sPathOrigine) Then Throw New System.IO.DirectoryNotFoundException
        Try
            m_DIStart = New System.IO.DirectoryInfo(sPathOrigine)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try


        Try 'TEST écriture diresque
            ' Write access is probed by creating a temporary file. Any failure, including access
            ' denied, is rethrown as a plain Exception carrying only the message, so callers
            ' cannot tell the original exception type.
            Dim fs As New System.IO.FileStream(System.IO.Path.Combine(m_DIStart.FullName, "_awg.~tmp"), IO.FileMode.Create, IO.FileAccess.Write)
            If Not fs.CanWrite Then Throw New Exception("")
            fs.Close()
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
        Try 'supprime temp
            ' Removing the probe file is best effort; a failure is ignored and the file may
            ' remain.
            If IO.File.Exists(System.IO.Path.Combine(m_DIStart.FullName, "_awg.~tmp")) Then Kill(System.IO.Path.Combine(m_DIStart.FullName, "_awg.~tmp"))
        Catch ex As Exception
        End Try

        m_WithXMLs = WXMLs
        m_WithSubs = WSubs
        ' ProgressMaximum is only stored for callers to read back through ProgressMax; the
        ' counting in CleanOne does not consult it.
        m_ProgressMax = ProgressMaximum
    End Sub

    Public Property DIStart() As System.IO.DirectoryInfo
        Get
            Return m_DIStart
        End Get
        Set(ByVal Value As System.IO.DirectoryInfo)
            m_DIStart = Value
        End Set
    End Property

    Public Property WithSubs() As Boolean
        Get
            Return m_WithSubs
        End Get
        Set(ByVal Value As Boolean)
            m_WithSubs = Value
        End Set
    End Property


    Friend ReadOnly Property ProgressCanceled() As Boolean
        Get
            Return m_ProgressCanceled
        End Get
    End Property

    Friend ReadOnly Property ProgressValue() As Integer
        Get
            Return Me.m_ProgressValue
        End Get
    End Property

    Friend ReadOnly Property ProgressMax() As Integer
        Get
            Return m_ProgressMax
        End Get
    End Property

    Friend ReadOnly Property ProgressAtWorking() As Boolean
        Get
            Return m_ProgressAtWorking
        End Get
    End Property

    Friend Sub Abort()
        m_ProgressCanceled = True
    End Sub

    Friend Sub Start()
        ' Clearing the flag lets an instance run again after Abort; an Abort made before Start
        ' therefore has no effect.
        m_ProgressCanceled = False
        m_ProgressAtWorking = True

        RaiseEvent ProgressStart()

        ' The recursion runs synchronously on the calling thread, so every event is raised from
        ' it, and Application.DoEvents keeps the UI responsive meanwhile.
        CleanMore(m_DIStart, m_DIStart, m_WithSubs)

        m_ProgressAtWorking = False
        RaiseEvent ProgressEnd()
    End Sub

    Private Sub CleanOne(ByVal oDirEncours As System.IO.DirectoryInfo)
        Dim I As Integer
        Dim oFile As System.IO.FileInfo
        Dim oCollF As Collection
        ' Progress is counted before the cancel check, so a folder reached after Abort still
        ' advances the value by one without being cleaned.
        Me.m_ProgressValue += 1
        RaiseEvent ProgressChange()
        Application.DoEvents()
        If m_ProgressCanceled Then Exit Sub

        Try
            ' A listing failure is reported and becomes a cancel, which also stops CleanMore from
            ' visiting further subfolders.
            oCollF = MainAWG.collFolders(oDirEncours)
        Catch ex As Exception
            MessageBox.Show(oDirEncours.Name & vbCrLf & vbCrLf & ex.Message, _
                            "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            m_ProgressCanceled = True
            Exit Sub
        End Try

        Dim oDirAWG As System.IO.DirectoryInfo
        For I = 1 To oCollF.Count
            oDirAWG = oCollF.Item(I)
            ' Matches subfolders named _awg with any extension, e.g. _awg or _awg.old; each is
            ' deleted with its contents, and deletion errors are ignored.
            If System.IO.Path.GetFileNameWithoutExtension(oDirAWG.Name) = "_awg" Then
                Try
                    oDirAWG.Delete(True)
                Catch ex As Exception
                End Try
            End If
        Next

        Dim sFicIndex As String = ""
        ' The generated index page is removed even when the settings file is kept.
        sFicIndex = System.IO.Path.Combine(oDirEncours.FullName, "index.htm")
        If IO.File.Exists(sFicIndex) Then
            Try
                IO.File.Delete(sFicIndex)
            Catch ex As Exception
            End Try
        End If
        ' The settings file is deleted only when requested; ReadOnly and Hidden are cleared first
        ' because FileInfo.Delete fails on a read-only file.
        If m_WithXMLs Then
            Dim oFXML As New System.IO.FileInfo(System.IO.Path.Combine(oDirEncours.FullName, "_awg.xml"))
            Try
                If oFXML.Exists Then
                    oFXML.Attributes = oFXML.Attributes And Not IO.FileAttributes.ReadOnly
                    oFXML.Attributes = oFXML.Attributes And Not IO.FileAttributes.Hidden
                    oFXML.Delete()
                End If
            Catch ex As Exception
            End Try
        End If

        Try
            oCollF = MainAWG.collFilesAWG(oDirEncours)
        Catch ex As Exception
            MessageBox.Show(oDirEncours.Name & vbCrLf & vbCrLf & ex.Message, _
                            "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            m_ProgressCanceled = True
            Exit Sub
        End Try

        For I = 1 To oCollF.Count
            oFile = oCollF.Item(I)
            ' _awg.xml is skipped so it survives when m_WithXMLs is False; when it is True the
            ' file was already removed above. A failure here shows a message but, unlike a listing
            ' error, does not cancel.
            If oFile.Name <> "_awg.xml" Then
                Try
                    oFile.Delete()
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            End If
        Next

    End Sub

    Private Sub CleanMore(ByVal oDirOrigine As System.IO.DirectoryInfo, _
                ByVal oDirTmp As System.IO.DirectoryInfo, _
                ByVal bAndCfg As Boolean)
        '1- traite oDirTmp
        CleanOne(oDirTmp)

        ' Without subfolders only the start folder is cleaned.
        If Not m_WithSubs Then Exit Sub

        '2- traite les sous-dossiers de oDirTmp avec récursivité
        Dim oDir As System.IO.DirectoryInfo
        Try
            For Each oDir In oDirTmp.GetDirectories()
                Application.DoEvents()
                ' The flag is checked before each child so an abort stops the descent; an
                ' exception from GetDirectories or the loop silently ends this folder's children.
                If m_ProgressCanceled Then Exit Sub
                CleanMore(oDirOrigine, oDir, bAndCfg)
            Next
        Catch ex As Exception

        End Try

    End Sub

End Class
