' Stand-in for the Windows Script runtime's Scripting library (scrrun.dll): the members of
' FileSystemObject that AWG calls, done with System.IO.
Namespace Scripting

    Public Enum DriveTypeConst
        UnknownType = 0
        Removable = 1
        Fixed = 2
        Remote = 3
        CDRom = 4
        RamDisk = 5
    End Enum

    Public Class FileSystemObject

        ''' <summary>
        ''' Writes a new text file, in UTF-16 when bUnicode is True, else in the system's code page.
        ''' </summary>
        Public Function CreateTextFile(ByVal sFileName As String, ByVal bOverwrite As Boolean, ByVal bUnicode As Boolean) As TextStream
            If Not bOverwrite AndAlso File.Exists(sFileName) Then Throw New IOException("Le fichier existe déjà : " & sFileName)
            Return New TextStream(New StreamWriter(sFileName, False, If(bUnicode, Text.Encoding.Unicode, Text.Encoding.Default)))
        End Function

        Public Function BuildPath(ByVal sPath As String, ByVal sName As String) As String
            Return Path.Combine(sPath, sName)
        End Function

        ''' <summary>
        ''' This machine's drives; a drive's letter is its root without the colon and separator, or
        ''' its mount point where the system has no letters.
        ''' </summary>
        Public ReadOnly Property Drives() As List(Of Drive)
            Get
                Dim lst As New List(Of Drive)
                For Each oDI As DriveInfo In DriveInfo.GetDrives()
                    lst.Add(New Drive(oDI))
                Next
                Return lst
            End Get
        End Property

        ''' <summary>
        ''' Copies the folder tree sSource. A destination ending in a separator receives the folder
        ''' itself; otherwise the destination becomes the copy.
        ''' </summary>
        Public Sub CopyFolder(ByVal sSource As String, ByVal sDestination As String, ByVal bOverwrite As Boolean)
            Dim sTrg As String = sDestination.TrimEnd("\"c, "/"c)
            If sDestination.EndsWith("\") OrElse sDestination.EndsWith("/") Then
                sTrg = Path.Combine(sTrg, New DirectoryInfo(sSource).Name)
            End If
            CopyTree(New DirectoryInfo(sSource), sTrg, bOverwrite)
        End Sub

        Private Sub CopyTree(ByVal oSrc As DirectoryInfo, ByVal sTrg As String, ByVal bOverwrite As Boolean)
            Directory.CreateDirectory(sTrg)
            For Each oFI As FileInfo In oSrc.GetFiles()
                oFI.CopyTo(Path.Combine(sTrg, oFI.Name), bOverwrite)
            Next
            For Each oSub As DirectoryInfo In oSrc.GetDirectories()
                CopyTree(oSub, Path.Combine(sTrg, oSub.Name), bOverwrite)
            Next
        End Sub
    End Class

    Public Class TextStream
        Private ReadOnly m_Writer As StreamWriter

        Friend Sub New(ByVal oWriter As StreamWriter)
            m_Writer = oWriter
        End Sub

        Public Sub WriteLine(ByVal sText As String)
            m_Writer.WriteLine(sText)
        End Sub

        Public Sub Close()
            m_Writer.Close()
        End Sub
    End Class

    Public Class Drive
        Private ReadOnly m_Info As DriveInfo

        Friend Sub New(ByVal oInfo As DriveInfo)
            m_Info = oInfo
        End Sub

        Public ReadOnly Property DriveLetter() As String
            Get
                If m_Info.Name Like "?:\" Then Return m_Info.Name.Substring(0, 1)
                Return m_Info.Name
            End Get
        End Property

        Public ReadOnly Property DriveType() As DriveTypeConst
            Get
                Select Case m_Info.DriveType
                    Case IO.DriveType.Removable : Return DriveTypeConst.Removable
                    Case IO.DriveType.Fixed : Return DriveTypeConst.Fixed
                    Case IO.DriveType.Network : Return DriveTypeConst.Remote
                    Case IO.DriveType.CDRom : Return DriveTypeConst.CDRom
                    Case IO.DriveType.Ram : Return DriveTypeConst.RamDisk
                End Select
                Return DriveTypeConst.UnknownType
            End Get
        End Property
    End Class

End Namespace
