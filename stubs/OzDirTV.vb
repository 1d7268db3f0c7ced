' Replacement for the OzDirTV control library, which is not to be had: a TreeView of folders that
' loads each folder as it is expanded and tells when a folder is selected.
Namespace OzDirTV

    Public Class OzDirectoryChangedEventArgs
        Inherits EventArgs

        Public ReadOnly Property SelectedDirectory As String

        Public Sub New(ByVal _Dir As String)
            SelectedDirectory = _Dir
        End Sub

    End Class

    Public Class OzDirTreeView
        Inherits TreeView

        Public Event OzDirectoryChanged(ByVal sender As Object, ByVal e As OzDirectoryChangedEventArgs)

        Public Property OzEnableHover As Boolean
        Public Property OzEnableThumb As Boolean
        Public Property OzEnableZip As Boolean

        Private _Drive As String = ""

        ''' <summary>
        ''' The drive whose folders the tree shows ("C" or "C:"). Where there are no drive letters
        ''' the tree shows the file-system root whatever is set.
        ''' </summary>
        Public Property OzSelectedDrive As String
            Get
                Return _Drive
            End Get
            Set(ByVal value As String)
                _Drive = value
                Dim _Root As String = Path.DirectorySeparatorChar
                If Path.VolumeSeparatorChar = ":"c Then _Root = value.Substring(0, 1) & ":" & _Root
                Nodes.Clear()
                _Add(Nodes, _Root, _Root)
            End Set
        End Property

        ''' <summary>
        ''' The selected folder's full path. Setting it expands the tree down to that folder and
        ''' selects it; a folder that is not in the tree is ignored.
        ''' </summary>
        Public Property OzSelectedDirectory As String
            Get
                If SelectedNode Is Nothing Then Return Nothing
                Return CStr(SelectedNode.Tag)
            End Get
            Set(ByVal value As String)
                If String.IsNullOrEmpty(value) OrElse Nodes.Count = 0 Then Return
                Dim _Node As TreeNode = Nodes(0)
                Dim _Full As String = Path.GetFullPath(value)
                If Not _Full.StartsWith(CStr(_Node.Tag), StringComparison.OrdinalIgnoreCase) Then Return
                For Each _Part As String In _Full.Substring(CStr(_Node.Tag).Length).Split(
                        New Char() {Path.DirectorySeparatorChar}, StringSplitOptions.RemoveEmptyEntries)
                    _Fill(_Node)
                    Dim _Next As TreeNode = Nothing
                    For Each _Child As TreeNode In _Node.Nodes
                        If _Child.Text = _Part Then _Next = _Child : Exit For
                    Next
                    If _Next Is Nothing Then Return
                    _Node = _Next
                Next
                _Node.EnsureVisible()
                ' Selecting the node that is already selected raises no AfterSelect, so the change
                ' is told here.
                If SelectedNode Is _Node Then
                    RaiseEvent OzDirectoryChanged(Me, New OzDirectoryChangedEventArgs(CStr(_Node.Tag)))
                Else
                    SelectedNode = _Node
                End If
            End Set
        End Property

        Protected Overrides Sub OnBeforeExpand(ByVal e As TreeViewCancelEventArgs)
            _Fill(e.Node)
            MyBase.OnBeforeExpand(e)
        End Sub

        Protected Overrides Sub OnAfterSelect(ByVal e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            If e.Node.Tag IsNot Nothing Then
                RaiseEvent OzDirectoryChanged(Me, New OzDirectoryChangedEventArgs(CStr(e.Node.Tag)))
            End If
        End Sub

        ' Each folder node holds one empty child until it is loaded, so that it can be expanded.
        Private Sub _Add(ByVal _To As TreeNodeCollection, ByVal _Text As String, ByVal _Dir As String)
            Dim _Node As TreeNode = _To.Add(_Text)
            _Node.Tag = _Dir
            _Node.Nodes.Add("")
        End Sub

        Private Sub _Fill(ByVal _Node As TreeNode)
            If _Node.Nodes.Count <> 1 OrElse _Node.Nodes(0).Tag IsNot Nothing Then Return
            _Node.Nodes.Clear()
            Dim _Dirs As String()
            Try
                _Dirs = Directory.GetDirectories(CStr(_Node.Tag))
            Catch ex As UnauthorizedAccessException
                Return
            End Try
            Array.Sort(_Dirs, StringComparer.OrdinalIgnoreCase)
            For Each _Dir As String In _Dirs
                _Add(_Node.Nodes, Path.GetFileName(_Dir), _Dir)
            Next
        End Sub

    End Class

End Namespace
