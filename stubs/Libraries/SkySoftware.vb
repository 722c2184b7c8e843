' Stand-in for Sky Software's shell controls: FolderView, a tree of this machine's folders, and
' FileView, the files of the folder selected in the FolderView linked to it.
Namespace SkySoftware.FolderViewControl

    Public Enum BorderStyles
        None = 0
        FixedSingle = 1
        Fixed3D = 2
    End Enum

    Public Class FolderViewEventArgs
        Inherits EventArgs
    End Class

    Public Class FolderNode
        Inherits TreeNode

        Public ReadOnly Path As String

        Friend Sub New(ByVal sPath As String, ByVal sText As String)
            MyBase.New(sText)
            Path = sPath
            ' Placeholder child, replaced by the real subfolders when the node first expands.
            Nodes.Add("")
        End Sub
    End Class

    Public Class FolderView
        Inherits Control

        Public Event AfterSelect(ByVal sender As Object, ByVal e As FolderViewEventArgs)

        Private ReadOnly m_Tree As New TreeView

        Public Property AllowDragDrop As Boolean
        Public Property ShowHiddenObjects As Boolean
        Public Property ShowSpecialFolders As Boolean
        Public Property BorderStyle As BorderStyles
        Public Property FileView As FileViewControl.FileView

        Public Sub New()
            m_Tree.Dock = DockStyle.Fill
            m_Tree.HideSelection = False
            Controls.Add(m_Tree)
            AddHandler m_Tree.BeforeExpand, AddressOf Tree_BeforeExpand
            AddHandler m_Tree.AfterSelect, AddressOf Tree_AfterSelect
            FillRoots()
        End Sub

        Public ReadOnly Property SelectedNode As FolderNode
            Get
                Return CType(m_Tree.SelectedNode, FolderNode)
            End Get
        End Property

        Private Sub FillRoots()
            m_Tree.Nodes.Clear()
            For Each sRoot As String In Directory.GetLogicalDrives()
                If IO.Path.GetPathRoot(sRoot) = sRoot Then m_Tree.Nodes.Add(New FolderNode(sRoot, sRoot))
            Next
        End Sub

        Private Sub LoadChildren(ByVal oNode As FolderNode)
            If oNode.Nodes.Count <> 1 OrElse TypeOf oNode.Nodes(0) Is FolderNode Then Return
            oNode.Nodes.Clear()
            Try
                Dim aDirs As DirectoryInfo() = New DirectoryInfo(oNode.Path).GetDirectories()
                Array.Sort(aDirs, Function(a, b) String.Compare(a.Name, b.Name, StringComparison.CurrentCultureIgnoreCase))
                For Each oDir As DirectoryInfo In aDirs
                    If ShowHiddenObjects OrElse Not (oDir.Name.StartsWith(".") OrElse (oDir.Attributes And FileAttributes.Hidden) <> 0) Then
                        oNode.Nodes.Add(New FolderNode(oDir.FullName, oDir.Name))
                    End If
                Next
            Catch ex As Exception
                ' An unreadable folder simply shows no subfolders.
            End Try
        End Sub

        Private Sub Tree_BeforeExpand(ByVal sender As Object, ByVal e As TreeViewCancelEventArgs)
            LoadChildren(CType(e.Node, FolderNode))
        End Sub

        Private Sub Tree_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs)
            If FileView IsNot Nothing Then FileView.ShowFolder(SelectedNode.Path)
            RaiseEvent AfterSelect(Me, New FolderViewEventArgs)
        End Sub

        ''' <summary>
        ''' Opens the tree down to sPath and selects it; a path not in the tree throws.
        ''' </summary>
        Public Sub SelectNode(ByVal sPath As String, ByVal oParent As Object, ByVal bExpand As Boolean)
            Dim sFull As String = IO.Path.GetFullPath(sPath).TrimEnd(IO.Path.DirectorySeparatorChar)
            Dim oNodes As TreeNodeCollection = m_Tree.Nodes
            Dim oFound As FolderNode = Nothing
            Do
                Dim oNext As FolderNode = Nothing
                For Each oNode As FolderNode In oNodes
                    Dim sNode As String = oNode.Path.TrimEnd(IO.Path.DirectorySeparatorChar)
                    If sFull = sNode OrElse sFull.StartsWith(sNode & IO.Path.DirectorySeparatorChar) OrElse sNode = "" Then oNext = oNode
                Next
                If oNext Is Nothing Then Throw New DirectoryNotFoundException(sPath)
                oFound = oNext
                If oFound.Path.TrimEnd(IO.Path.DirectorySeparatorChar) = sFull Then Exit Do
                LoadChildren(oFound)
                oNodes = oFound.Nodes
            Loop
            If bExpand Then oFound.Expand()
            m_Tree.SelectedNode = oFound
            oFound.EnsureVisible()
        End Sub

        ''' <summary>
        ''' Reloads the tree from the disk and selects the same folder again.
        ''' </summary>
        Public Sub RefreshView()
            Dim oSel As FolderNode = SelectedNode
            FillRoots()
            If oSel IsNot Nothing Then SelectNode(oSel.Path, Nothing, True)
        End Sub
    End Class

End Namespace

Namespace SkySoftware.FileViewControl

    Public Enum ViewStyles
        LargeIcons = 0
        SmallIcons = 1
        List = 2
        Details = 3
    End Enum

    Public Enum BorderStyles
        None = 0
        FixedSingle = 1
        Fixed3D = 2
    End Enum

    Public Class FileViewItem
        Public ReadOnly Path As String

        Friend Sub New(ByVal sPath As String)
            Path = sPath
        End Sub
    End Class

    Public Class FileViewEventArgs
        Inherits EventArgs

        Public ReadOnly Item As FileViewItem

        Friend Sub New(ByVal oItem As FileViewItem)
            Item = oItem
        End Sub
    End Class

    Public Class FileView
        Inherits Control

        Public Event AfterSelectionChange(ByVal sender As Object, ByVal e As FileViewEventArgs)

        Private ReadOnly m_List As New ListView

        Public Property ShowHiddenItems As Boolean
        Public Property ShowSpecialFolders As Boolean
        Public Property BorderStyle As BorderStyles

        Public Sub New()
            m_List.Dock = DockStyle.Fill
            m_List.View = View.Details
            m_List.FullRowSelect = True
            m_List.Columns.Add("Nom", 200)
            m_List.Columns.Add("Taille", 80, HorizontalAlignment.Right)
            m_List.Columns.Add("Modifié le", 130)
            Controls.Add(m_List)
            AddHandler m_List.SelectedIndexChanged, AddressOf List_SelectedIndexChanged
        End Sub

        Public Property ViewStyle As ViewStyles
            Get
                Return CType(m_List.View, ViewStyles)
            End Get
            Set(ByVal Value As ViewStyles)
                m_List.View = CType(Value, View)
            End Set
        End Property

        Friend Sub ShowFolder(ByVal sPath As String)
            m_List.Items.Clear()
            Try
                For Each oFI As FileInfo In New DirectoryInfo(sPath).GetFiles()
                    If ShowHiddenItems OrElse Not (oFI.Name.StartsWith(".") OrElse (oFI.Attributes And FileAttributes.Hidden) <> 0) Then
                        Dim oItem As New ListViewItem(New String() {oFI.Name, oFI.Length.ToString("N0"), oFI.LastWriteTime.ToString("g")})
                        oItem.Tag = oFI.FullName
                        m_List.Items.Add(oItem)
                    End If
                Next
            Catch ex As Exception
                ' An unreadable folder simply shows no files.
            End Try
        End Sub

        Private Sub List_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
            If m_List.SelectedItems.Count = 0 Then Return
            RaiseEvent AfterSelectionChange(Me, New FileViewEventArgs(New FileViewItem(CStr(m_List.SelectedItems(0).Tag))))
        End Sub
    End Class

End Namespace
