' Replacement for the OzTNLV control library, which is not to be had: a ListView that lists a
' folder's pictures with their thumbnails. It serves its items itself (virtual mode) and draws them
' itself (owner draw), making each thumbnail when it is first shown.
Namespace OzTNLV

    Public Class OzMakeListViewCompletedEventArgs
        Inherits EventArgs

        Public ReadOnly Property AllFiles As String()

        Public Sub New(ByVal _Files As String())
            AllFiles = _Files
        End Sub

    End Class

    Public Class OzTNLV
        Inherits ListView

        Public Event OzMakeListViewCompleted(ByVal sender As Object, ByVal e As OzMakeListViewCompletedEventArgs)

        Public Property OzAutoSaveThumbnail As Boolean
        Public Property OzBackColor As Color
        Public Property OzCheckBox As Boolean
        Public Property OzColorDeapth As ColorDepth
        Public Property OzEnableZip As Boolean
        Public Property OzMultiSelect As Boolean
        Public Property OzSelectedColor As Color = Color.Red
        Public Property OzSelectedFile As String

        Private _Dir As String = ""
        Private _Files As String() = New String() {}
        Private _Thumbs As Bitmap() = New Bitmap() {}
        ' Its image size gives the items their size; the thumbnails themselves are drawn here.
        Private ReadOnly _Sizer As New ImageList

        Public Property OzThumbnailSize As Size
            Get
                Return _Sizer.ImageSize
            End Get
            Set(ByVal value As Size)
                _Sizer.ImageSize = value
                LargeImageList = _Sizer
            End Set
        End Property

        ''' <summary>
        ''' Lists the folder's pictures sorted by name and raises OzMakeListViewCompleted before it
        ''' returns.
        ''' </summary>
        Public Property OzDirectory As String
            Get
                Return _Dir
            End Get
            Set(ByVal value As String)
                _Dir = value
                Dim _List As New List(Of String)
                If Directory.Exists(value) Then
                    For Each _File As String In Directory.GetFiles(value)
                        Select Case Path.GetExtension(_File).ToLower
                            Case ".jpg", ".jpeg", ".bmp", ".png", ".gif"
                                _List.Add(Path.GetFullPath(_File))
                        End Select
                    Next
                End If
                _List.Sort(StringComparer.OrdinalIgnoreCase)
                SelectedIndices.Clear()
                For Each _Thumb As Bitmap In _Thumbs
                    If _Thumb IsNot Nothing Then _Thumb.Dispose()
                Next
                _Files = _List.ToArray
                _Thumbs = New Bitmap(_Files.Length - 1) {}
                VirtualListSize = _Files.Length
                Invalidate()
                RaiseEvent OzMakeListViewCompleted(Me, New OzMakeListViewCompletedEventArgs(_Files))
            End Set
        End Property

        Protected Overrides Sub OnRetrieveVirtualItem(ByVal e As RetrieveVirtualItemEventArgs)
            e.Item = New ListViewItem(Path.GetFileName(_Files(e.ItemIndex)))
            e.Item.ToolTipText = _Files(e.ItemIndex)
            MyBase.OnRetrieveVirtualItem(e)
        End Sub

        Protected Overrides Sub OnDrawItem(ByVal e As DrawListViewItemEventArgs)
            Dim _Box As Size = OzThumbnailSize
            Dim _Thumb As Bitmap = _Make_Thumb(e.ItemIndex)
            Dim _X As Integer = e.Bounds.X + (e.Bounds.Width - _Thumb.Width) \ 2
            Dim _Y As Integer = e.Bounds.Y + (_Box.Height - _Thumb.Height) \ 2
            e.Graphics.DrawImage(_Thumb, _X, _Y, _Thumb.Width, _Thumb.Height)
            TextRenderer.DrawText(e.Graphics, e.Item.Text, Font,
                New Rectangle(e.Bounds.X, e.Bounds.Y + _Box.Height, e.Bounds.Width, e.Bounds.Height - _Box.Height),
                ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.EndEllipsis)
            If e.Item.Selected Then
                Using _Pen As New Pen(OzSelectedColor, 2)
                    e.Graphics.DrawRectangle(_Pen, e.Bounds.X + 1, e.Bounds.Y + 1, e.Bounds.Width - 2, e.Bounds.Height - 2)
                End Using
            End If
            MyBase.OnDrawItem(e)
        End Sub

        ' A picture that cannot be read gets a blank thumbnail.
        Private Function _Make_Thumb(ByVal _Idx As Integer) As Bitmap
            If _Thumbs(_Idx) Is Nothing Then
                Dim _Box As Size = OzThumbnailSize
                Try
                    Using _Fs As New FileStream(_Files(_Idx), FileMode.Open, FileAccess.Read),
                          _Img As Image = Image.FromStream(_Fs)
                        Dim _Scale As Double = Math.Min(_Box.Width / _Img.Width, _Box.Height / _Img.Height)
                        _Thumbs(_Idx) = New Bitmap(_Img, Math.Max(1, CInt(_Img.Width * _Scale)),
                                                   Math.Max(1, CInt(_Img.Height * _Scale)))
                    End Using
                Catch ex As Exception
                    _Thumbs(_Idx) = New Bitmap(1, 1)
                End Try
            End If
            Return _Thumbs(_Idx)
        End Function

    End Class

End Namespace
