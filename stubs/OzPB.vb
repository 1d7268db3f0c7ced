' Replacement for the OzPB control library, which is not to be had: a PictureBox that shows a
' picture scaled to fit and centred, turned 90 degrees right or left on request, with a selection
' rectangle that code sets or the mouse draws. The designer's other settings are kept as set.

Public Class OzRotationChangedEventArgs
    Inherits EventArgs

    Public ReadOnly Property RotationRight As Boolean
    Public ReadOnly Property RotationLeft As Boolean

    Public Sub New(ByVal _Right As Boolean, ByVal _Left As Boolean)
        RotationRight = _Right
        RotationLeft = _Left
    End Sub

End Class

Public Class OzSelectedRectangleChangedEventArgs
    Inherits EventArgs

    Public ReadOnly Property SelectedRectangle As Rectangle

    Public Sub New(ByVal _Rct As Rectangle)
        SelectedRectangle = _Rct
    End Sub

End Class

Public Class OzPB
    Inherits PictureBox

    Public Event OzRotationChanged(ByVal sender As Object, ByVal e As OzRotationChangedEventArgs)
    Public Event OzSelectedRectangleChanged(ByVal sender As Object, ByVal e As OzSelectedRectangleChangedEventArgs)

    Public Property OzAlignBottom As Boolean
    Public Property OzAlignHightCenter As Boolean
    Public Property OzAlignLeft As Boolean
    Public Property OzAlignRight As Boolean
    Public Property OzAlignTop As Boolean
    Public Property OzAlignWidthCenter As Boolean
    Public Property OzAllowClear As Boolean
    Public Property OzAllowCopyClipBoard As Boolean
    Public Property OzAllowKeyMove As Boolean
    Public Property OzAllowMenu As Boolean
    Public Property OzAllowOuterDrag As Boolean
    Public Property OzAllowPaste As Boolean
    Public Property OzAllowReset As Boolean
    Public Property OzAllowSelect As Boolean
    Public Property OzAllowWheel As Boolean
    Public Property OzAllowZip As Boolean
    Public Property OzAlpha As Single
    Public Property OzAspectRatio As Single
    Public Property OzCommentColor As Color
    Public Property OzCommentFont As Font
    Public Property OzCommentText As String
    Public Property OzCurrentScale As Single
    Public Property OzDisplayRectangle As Rectangle
    Public Property OzDotLine As Boolean
    Public Property OzDragOuter As Boolean
    Public Property OzEnableComment As Boolean
    Public Property OzEnableTooltip As Boolean
    Public Property OzFlipHorizontal As Boolean
    Public Property OzFlipVertical As Boolean
    Public Property OzGripHandleColor As Color
    Public Property OzInnerFit As Boolean
    Public Property OzMaximumHeight As Integer
    Public Property OzMaximumWidth As Integer
    Public Property OzMinimumHeight As Integer
    Public Property OzMinimumWidth As Integer
    Public Property OzNormalDrop As Boolean
    Public Property OzOuterFit As Boolean
    Public Property OzSelectedRectangleWidth As Integer = 1

    Private _Bmp As Bitmap
    Private _Owned As Boolean
    Private _File As String = ""
    Private _Right, _Left As Boolean
    Private _SelRct As Rectangle
    Private _SelColor As Color = Color.Yellow
    Private _Dragging, _RctPending As Boolean
    Private _DragFrom As PointF
    Private _DragRct As Rectangle

    Public Sub New()
        ResizeRedraw = True
    End Sub

    ''' <summary>
    ''' Loads the picture from this file; "" clears it.
    ''' </summary>
    Public Property OzImageFile As String
        Get
            Return _File
        End Get
        Set(ByVal value As String)
            Dim _New As Bitmap = Nothing
            If Not String.IsNullOrEmpty(value) Then
                Using _Fs As New FileStream(value, FileMode.Open, FileAccess.Read),
                      _Img As Image = Image.FromStream(_Fs)
                    _New = New Bitmap(_Img)
                End Using
            End If
            _Show(_New, True)
            _File = If(value, "")
        End Set
    End Property

    Public Property OzSrcBitmap As Bitmap
        Get
            Return _Bmp
        End Get
        Set(ByVal value As Bitmap)
            _Show(value, False)
            _File = ""
        End Set
    End Property

    Public ReadOnly Property OzImageSize As Size
        Get
            If _Bmp Is Nothing Then Return Size.Empty
            Return _Bmp.Size
        End Get
    End Property

    Public Property OzRotateRight As Boolean
        Get
            Return _Right
        End Get
        Set(ByVal value As Boolean)
            _Turn(value, _Left AndAlso Not value)
        End Set
    End Property

    Public Property OzRotateLeft As Boolean
        Get
            Return _Left
        End Get
        Set(ByVal value As Boolean)
            _Turn(_Right AndAlso Not value, value)
        End Set
    End Property

    Public Property OzSelectedRectangleColor As Color
        Get
            Return _SelColor
        End Get
        Set(ByVal value As Color)
            _SelColor = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' The selection in the picture's own, unturned pixels.
    ''' </summary>
    Public Property OzSelectedRectangle As Rectangle
        Get
            Return _SelRct
        End Get
        Set(ByVal value As Rectangle)
            If value = _SelRct Then Return
            _SelRct = value
            Invalidate()
            _Tell_Rct()
        End Set
    End Property

    ''' <summary>
    ''' A new bitmap of the picture cut to the selection and turned as set; the whole picture when
    ''' the selection is empty, Nothing when there is no picture.
    ''' </summary>
    Public ReadOnly Property OzSelectedImage As Bitmap
        Get
            If _Bmp Is Nothing Then Return Nothing
            Dim _Whole As New Rectangle(Point.Empty, _Bmp.Size)
            Dim _Src As Rectangle = Rectangle.Intersect(_SelRct, _Whole)
            If _Src.Width = 0 OrElse _Src.Height = 0 Then _Src = _Whole
            Dim _Cut As Bitmap = _Bmp.Clone(_Src, _Bmp.PixelFormat)
            If _Right Then _Cut.RotateFlip(RotateFlipType.Rotate90FlipNone)
            If _Left Then _Cut.RotateFlip(RotateFlipType.Rotate270FlipNone)
            Return _Cut
        End Get
    End Property

    ''' <summary>
    ''' The margin left of the shown picture.
    ''' </summary>
    Public ReadOnly Property OzSpaceLeft As Integer
        Get
            Return CInt((ClientSize.Width - _Shown_Size.Width * _Scale()) / 2)
        End Get
    End Property

    ''' <summary>
    ''' The margin above the shown picture.
    ''' </summary>
    Public ReadOnly Property OzSpaceTop As Integer
        Get
            Return CInt((ClientSize.Height - _Shown_Size.Height * _Scale()) / 2)
        End Get
    End Property

    Protected Overrides Sub OnPaint(ByVal pe As PaintEventArgs)
        If _Bmp IsNot Nothing Then
            Dim _S As Single = _Scale()
            Dim _X0 As Single = OzSpaceLeft, _Y0 As Single = OzSpaceTop
            Dim _X1 As Single = _X0 + _Shown_Size.Width * _S, _Y1 As Single = _Y0 + _Shown_Size.Height * _S
            ' Where the picture's top-left, top-right and bottom-left corners land.
            Dim _Corners As PointF()
            If _Right Then
                _Corners = {New PointF(_X1, _Y0), New PointF(_X1, _Y1), New PointF(_X0, _Y0)}
            ElseIf _Left Then
                _Corners = {New PointF(_X0, _Y1), New PointF(_X0, _Y0), New PointF(_X1, _Y1)}
            Else
                _Corners = {New PointF(_X0, _Y0), New PointF(_X1, _Y0), New PointF(_X0, _Y1)}
            End If
            pe.Graphics.DrawImage(_Bmp, _Corners)
            Dim _Rct As Rectangle = If(_Dragging, _DragRct, _To_Shown(_SelRct))
            If _Rct.Width > 0 AndAlso _Rct.Height > 0 Then
                Using _Pen As New Pen(_SelColor, OzSelectedRectangleWidth)
                    pe.Graphics.DrawRectangle(_Pen, _X0 + _Rct.X * _S, _Y0 + _Rct.Y * _S, _Rct.Width * _S, _Rct.Height * _S)
                End Using
            End If
        End If
        MyBase.OnPaint(pe)
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        If Not OzAllowSelect OrElse _Bmp Is Nothing OrElse e.Button <> MouseButtons.Left Then Return
        _DragFrom = _To_Picture(e.Location)
        _DragRct = Rectangle.Empty
        _Dragging = True
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        If Not _Dragging Then Return
        _DragRct = _Span(_DragFrom, _To_Picture(e.Location))
        Invalidate()
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        If Not _Dragging Then Return
        _Dragging = False
        _DragRct = _Span(_DragFrom, _To_Picture(e.Location))
        If _DragRct.Width > 0 AndAlso _DragRct.Height > 0 Then OzSelectedRectangle = _To_Unturned(_DragRct)
        Invalidate()
    End Sub

    Private Sub _Show(ByVal _New As Bitmap, ByVal _Own As Boolean)
        If _Owned AndAlso _Bmp IsNot Nothing Then _Bmp.Dispose()
        _Bmp = _New
        _Owned = _Own
        Invalidate()
    End Sub

    Private Sub _Turn(ByVal _R As Boolean, ByVal _L As Boolean)
        If _R = _Right AndAlso _L = _Left Then Return
        _Right = _R
        _Left = _L
        Invalidate()
        RaiseEvent OzRotationChanged(Me, New OzRotationChangedEventArgs(_Right, _Left))
    End Sub

    ' The program expects this event may come after the call that set the rectangle has
    ' returned, so once the window exists it is told through the message queue, once for the
    ' last rectangle set.
    Private Sub _Tell_Rct()
        If Not IsHandleCreated Then
            RaiseEvent OzSelectedRectangleChanged(Me, New OzSelectedRectangleChangedEventArgs(_SelRct))
        ElseIf Not _RctPending Then
            _RctPending = True
            BeginInvoke(New MethodInvoker(
                Sub()
                    _RctPending = False
                    RaiseEvent OzSelectedRectangleChanged(Me, New OzSelectedRectangleChangedEventArgs(_SelRct))
                End Sub))
        End If
    End Sub

    ' The picture's size as shown, turned or not.
    Private ReadOnly Property _Shown_Size As Size
        Get
            If _Bmp Is Nothing Then Return Size.Empty
            If _Right OrElse _Left Then Return New Size(_Bmp.Height, _Bmp.Width)
            Return _Bmp.Size
        End Get
    End Property

    Private Function _Scale() As Single
        If _Bmp Is Nothing Then Return 0
        Return Math.Min(ClientSize.Width / _Shown_Size.Width, ClientSize.Height / _Shown_Size.Height)
    End Function

    ' The part of the shown picture a selection may cover: the whole, or less where a maximum is set.
    Private Function _Limit() As Size
        Dim _W As Integer = _Bmp.Width, _H As Integer = _Bmp.Height
        If OzMaximumWidth > 0 Then _W = Math.Min(_W, OzMaximumWidth)
        If OzMaximumHeight > 0 Then _H = Math.Min(_H, OzMaximumHeight)
        If _Right OrElse _Left Then Return New Size(_H, _W)
        Return New Size(_W, _H)
    End Function

    ' A point of the control in the shown picture's pixels, held inside the limit.
    Private Function _To_Picture(ByVal _Pnt As Point) As PointF
        Dim _Lim As Size = _Limit()
        Dim _S As Single = _Scale()
        Return New PointF(Math.Max(0, Math.Min(_Lim.Width, (_Pnt.X - OzSpaceLeft) / _S)),
                          Math.Max(0, Math.Min(_Lim.Height, (_Pnt.Y - OzSpaceTop) / _S)))
    End Function

    ' The rectangle dragged from one point to another, its height/width held to OzAspectRatio when
    ' that is above 0, and kept inside the limit.
    Private Function _Span(ByVal _From As PointF, ByVal _To As PointF) As Rectangle
        Dim _Lim As Size = _Limit()
        Dim _Dx As Single = _To.X - _From.X, _Dy As Single = _To.Y - _From.Y
        Dim _W As Single = Math.Abs(_Dx), _H As Single = Math.Abs(_Dy)
        If OzAspectRatio > 0 Then _H = _W * OzAspectRatio
        Dim _MaxW As Single = If(_Dx >= 0, _Lim.Width - _From.X, _From.X)
        Dim _MaxH As Single = If(_Dy >= 0, _Lim.Height - _From.Y, _From.Y)
        If _W > _MaxW Then
            _W = _MaxW
            If OzAspectRatio > 0 Then _H = _W * OzAspectRatio
        End If
        If _H > _MaxH Then
            _H = _MaxH
            If OzAspectRatio > 0 Then _W = _H / OzAspectRatio
        End If
        Return Rectangle.Truncate(New RectangleF(If(_Dx >= 0, _From.X, _From.X - _W),
                                                 If(_Dy >= 0, _From.Y, _From.Y - _H), _W, _H))
    End Function

    ' From the picture's unturned pixels to the shown picture's.
    Private Function _To_Shown(ByVal _Rct As Rectangle) As Rectangle
        If _Right Then Return New Rectangle(_Bmp.Height - _Rct.Bottom, _Rct.X, _Rct.Height, _Rct.Width)
        If _Left Then Return New Rectangle(_Rct.Y, _Bmp.Width - _Rct.Right, _Rct.Height, _Rct.Width)
        Return _Rct
    End Function

    ' From the shown picture's pixels back to the picture's unturned ones.
    Private Function _To_Unturned(ByVal _Rct As Rectangle) As Rectangle
        If _Right Then Return New Rectangle(_Rct.Y, _Bmp.Height - _Rct.Right, _Rct.Height, _Rct.Width)
        If _Left Then Return New Rectangle(_Bmp.Width - _Rct.Bottom, _Rct.X, _Rct.Height, _Rct.Width)
        Return _Rct
    End Function

End Class
