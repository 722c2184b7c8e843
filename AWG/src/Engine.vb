''' <summary>
''' Generates the gallery for a source folder, either for that folder alone or recursively for each
''' subfolder returned by the MainAWG listing, and then writes run statistics. The constructor
''' validates existence and write access with a probe file, as the cleaner does. Start builds one
''' GenImg per folder and keeps the current one in oGenImg, so Abort and the WithEvents handlers
''' always target the folder being processed. GenImg progress events are relayed as ProgressChange,
''' and its Aborted event as GlobalAborted.
''' </summary>
Friend Class Engine

    Private m_DISrc As System.IO.DirectoryInfo = Nothing
    Private m_WithSubs As Boolean = False
    Private m_ProgressMax As Integer = 0
    ''' <summary>
    ''' Counts GenImg ProgressChange events summed over all folders; Start does not reset it.
    ''' </summary>
    Private m_ProgressVal As Integer = 0
    Private m_ProgressAtWorking As Boolean = False
    Private m_ProgressCanceled As Boolean = False

    Friend Event ProgressChange()
    Friend Event ProgressEnd()
    Friend Event GlobalAborted()
    Private WithEvents oGenImg As GenImg
    Friend Event ProgressStart()

    Public oSizeBefore As SizerResult
    ''' <summary>
    ''' Created with the object, before a caller can assign oSizeBefore; Start copies the current
    ''' oSizeBefore into ContentBefore before writing.
    ''' </summary>
    Public oStatistiques As New Statistiques(oSizeBefore)

    Friend Sub New(ByVal SrcPath As String, ByVal WithSubs As Boolean)
        If Not System.IO.Directory.Exists(SrcPath) Then Throw New System.IO.DirectoryNotFoundException
        Try
            m_DISrc = New System.IO.DirectoryInfo(SrcPath)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try

        Try 'TEST écriture diresque
            Dim fs As New System.IO.FileStream(System.IO.Path.Combine(m_DISrc.FullName, "_awg.~tmp"), IO.FileMode.Create, IO.FileAccess.Write)
            If Not fs.CanWrite Then Throw New Exception("")
            fs.Close()
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
        Try 'supprime temp
            If IO.File.Exists(System.IO.Path.Combine(m_DISrc.FullName, "_awg.~tmp")) Then Kill(System.IO.Path.Combine(m_DISrc.FullName, "_awg.~tmp"))
        Catch ex As Exception
        End Try

        m_WithSubs = WithSubs
    End Sub


    Friend ReadOnly Property Src() As System.IO.DirectoryInfo
        Get
            Return m_DISrc
        End Get
    End Property

    Friend ReadOnly Property FirstFile() As String
        Get
            Return System.IO.Path.Combine(m_DISrc.FullName, "index.htm")
        End Get
    End Property

    Friend ReadOnly Property ProgressVal() As Integer
        Get
            Return m_ProgressVal
        End Get
    End Property

    Friend ReadOnly Property ProgressAtWorking() As Boolean
        Get
            Return m_ProgressAtWorking
        End Get
    End Property

    Friend Property ProgressMax() As Integer
        Get
            Return m_ProgressMax
        End Get
        Set(ByVal Value As Integer)
            m_ProgressMax = Value
        End Set
    End Property

    Friend Sub Abort()
        m_ProgressCanceled = True
        ' Only the GenImg of the folder currently being generated is aborted; the flag also keeps
        ' GenerateWithSubs from starting further subfolders.
        If Not IsNothing(oGenImg) Then
            oGenImg.Abort()
        End If
    End Sub

    Friend Enum GenerateResultEnum
        Success = 0
        Canceled = 1
        NoSucces = 2
    End Enum

    Friend Function Start() As GenerateResultEnum
        Dim bSuccess As Boolean

        m_ProgressCanceled = False
        m_ProgressAtWorking = True

        RaiseEvent ProgressStart()

        If m_WithSubs Then
            bSuccess = GenerateWithSubs(m_DISrc, m_DISrc, Nothing, Nothing, Nothing)
        Else
            Me.oGenImg = New GenImg(m_DISrc, m_DISrc, Me.oStatistiques, Nothing, Nothing, Nothing)
            bSuccess = Me.oGenImg.Start
        End If

        Me.oStatistiques.ContentBefore = Me.oSizeBefore
        ' Statistics go to the application folder, not the source folder, and are written even
        ' after a cancel or failure.
        Me.oStatistiques.EcritEnHtml(New System.IO.DirectoryInfo(Application.StartupPath))

        m_ProgressAtWorking = False
        RaiseEvent ProgressEnd()

        ' Cancellation takes precedence: in recursive mode a failing GenImg sets the cancel flag,
        ' so the result is Canceled rather than NoSucces.
        If m_ProgressCanceled Then
            Return GenerateResultEnum.Canceled
        Else
            If Not bSuccess Then
                Return GenerateResultEnum.NoSucces
            Else
                Return GenerateResultEnum.Success
            End If
        End If
    End Function

    Private Function GenerateWithSubs(ByVal DIOrigine As System.IO.DirectoryInfo, ByVal DI As System.IO.DirectoryInfo, ByVal DI_Prec As System.IO.DirectoryInfo, ByVal DI_Suiv As System.IO.DirectoryInfo, ByVal m_PropPropaged As PropertiesByFolderC) As Boolean
        'génère le dossier DI et s'appelle récursivement
        'lorsqu'un sous-dossier est trouvé...
        Dim DI_NewPrec As System.IO.DirectoryInfo
        ' Each folder receives its previous and next sibling plus the propagated properties, which
        ' are passed down unchanged (Nothing when called from Start).
        Me.oGenImg = New GenImg(DIOrigine, DI, Me.oStatistiques, DI_Prec, DI_Suiv, m_PropPropaged)
        ' A failed GenImg marks the whole run canceled and returns before its subfolders are
        ' visited.
        If Not Me.oGenImg.Start Then Me.m_ProgressCanceled = True : Return False

        'appels récur
        Dim collSubs As Collection
        Dim I As Integer
        Dim DI_en_cours As System.IO.DirectoryInfo
        Try

            collSubs = MainAWG.collFoldersWithoutAWG(DI)
            For I = 1 To collSubs.Count
                DI_en_cours = collSubs.Item(I)
                ' Siblings are linked by position: for subfolders A, B, C, A gets previous Nothing
                ' and next B, B gets A and C, C gets B and Nothing.
                If I < collSubs.Count Then
                    DI_Suiv = collSubs.Item(I + 1)
                Else
                    DI_Suiv = Nothing
                End If
                ' The recursive result is ignored, so failures travel only through
                ' m_ProgressCanceled; DI_NewPrec is Nothing for the first child.
                GenerateWithSubs(DIOrigine, DI_en_cours, DI_NewPrec, DI_Suiv, m_PropPropaged)
                If m_ProgressCanceled Then Exit Try
                DI_NewPrec = DI_en_cours
            Next

        Catch ex As Exception
            ' A listing or recursion error is shown and ends this folder's children, yet the
            ' function still returns True.
            MsgBox(ex.ToString & _
                    vbCrLf & vbCrLf & "Erreur : " & _
                    vbCrLf & ex.Message & vbCrLf & ex.TargetSite.Name, MsgBoxStyle.Information)
        End Try
        GenerateWithSubs = True
    End Function

    Private Sub oGenImg_Aborted() Handles oGenImg.Aborted
        RaiseEvent GlobalAborted()
    End Sub

    Private Sub oGenImg_ProgressChange() Handles oGenImg.ProgressChange
        m_ProgressVal += 1
        RaiseEvent ProgressChange()
    End Sub

End Class
