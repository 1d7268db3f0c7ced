' Manages the picture grid on FormMain. It sizes the output bitmap and the _PB1 preview grid,
' draws each cell's cropped and turned picture into _OutBMP, and fills cells from a screen
' capture, the clipboard or a file through the _PB1 context menu. _Measure_BMP has to run first,
' because _Make_OutBMP and _Hit_MnuPnt use the cell sizes and margins it stores. Changes flow from
' _Set_Cell or _Chg_Div into _Set_PB2, which fits a crop and writes the cell back into _Cells, and
' then into _Make_SelLB, whose list mirrors _Cells by index. _NoWk is raised around some of these
' calls, and _Make_PB1 reads it to skip rebuilding the list.
Imports System.ComponentModel
Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    Private Sub _CMS_Src_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) _
     Handles _CMS_Src.Opening
        Try
            ' The cursor position is saved here, in _PB1's client coordinates, because by the time
            ' a menu item is clicked the cursor has moved onto the menu; _Hit_MnuPnt tests this
            ' saved point instead.
            _MnuPnt = _PB1.PointToClient(Cursor.Position)
        Catch ex As System.Exception
            _LogOut(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Makes the cell under the point saved when the menu opened the current cell. Returns False
    ''' when the point is on no cell.
    ''' </summary>
    Private Function _Hit_MnuPnt() As Boolean
        Try
            ' An empty grid has no cells to hit. This also keeps the row and column arithmetic
            ' below from running with _MaxCol at zero.
            If _MaxPos = 0 Then Return False
            For _Loop As Integer = 0 To _MaxPos - 1
                ' Row and column come from the flat index, counting row by row. With _MaxCol = 3,
                ' index 7 gives row 7 \ 3 = 2 and column 7 Mod 3 = 1.
                Dim _WkRow As Integer = _Loop \ _MaxCol
                Dim _WkCol As Integer = _Loop Mod _MaxCol
                ' This is the cell's area in _PB1 using the cell sizes and margins from _Measure_BMP,
                ' as _PB1_MouseUp and _PB1_Paint place it. The first cell that contains the point
                ' wins.
                Dim _Rect As New Rectangle(_SpcX + _WkCol * _PB1CellW, _SpcY + _WkRow * _PB1CellH, _PB1CellW, _PB1CellH)
                If _Rect.Contains(_MnuPnt) Then
                    _CurPos = _Loop
                    _CurRow = _WkRow
                    _CurCol = _WkCol
                    _StrCapt = True
                    _StrCRct = False
                    Return True
                End If
            Next
        Catch ex As System.Exception
            _LogOut(ex)
        End Try
        Return False
    End Function
    ''' <summary>
    ''' The cell takes a copy of the screen, saved as Capture.bmp in the program's folder.
    ''' </summary>
    Private Sub _MI_Capt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _MI_Capt.Click
        Try
            ' The hit test runs first, so a click outside every cell captures nothing and changes
            ' no cell.
            If Not _Hit_MnuPnt() Then Exit Sub
            Dim _Bounds As Rectangle = Screen.PrimaryScreen.Bounds
            ' The previous capture is disposed before the field is replaced, so only one capture
            ' bitmap is held at a time.
            If Not _CaptBMP Is Nothing Then _CaptBMP.Dispose()
            _CaptBMP = New Bitmap(_Bounds.Width, _Bounds.Height)
            Using _G As Graphics = Graphics.FromImage(_CaptBMP)
                ' Only the primary screen's bounds are copied.
                _G.CopyFromScreen(_Bounds.Location, Point.Empty, _Bounds.Size)
            End Using
            ' GetFullPath turns the "\" into this system's separator, which Save needs.
            _CaptBMP.Save(IO.Path.GetFullPath(_MyPath & "\Capture.bmp"), Imaging.ImageFormat.Bmp)
            ' _Set_Cell reads the picture back from the saved file, which fixes the cell's full
            ' path, width and height.
            _Set_Cell(_CurPos, _MyPath & "\Capture.bmp")
        Catch ex As System.Exception
            _LogOut(ex)
        End Try
    End Sub
    ''' <summary>
    ''' The cell takes the clipboard's picture through ClipBoard.bmp; with no picture there,
    ''' _Make_ClpBd says so and it leaves before the hit test, so the current cell stays the one
    ''' shown.
    ''' </summary>
    Private Sub _MI_CpyFrmCB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _MI_CpyFrmCB.Click
        Try
            _Make_ClpBd()
            If Not Clipboard.ContainsImage OrElse Not _Hit_MnuPnt() Then Exit Sub
            _Set_Cell(_CurPos, _MyPath & "\ClipBoard.bmp")
        Catch ex As System.Exception
            _LogOut(ex)
        End Try
    End Sub
    Private Sub _MI_Clr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _MI_Clr.Click
        Try
            If Not _Hit_MnuPnt() Then Exit Sub
            ' An empty path makes _Set_Cell store a cell with no file, which _Make_OutBMP then
            ' leaves white.
            _Set_Cell(_CurPos, "")
        Catch ex As System.Exception
            _LogOut(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Each preset below sets width and then height. A value outside an up-down's range throws and
    ''' is logged, and any value already set stays.
    ''' </summary>
    Private Sub _MI_640_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _MI_640.Click
        Try
            _UD_OutW.Value = 640
            _UD_OutH.Value = 480
        Catch ex As System.Exception
            _LogOut(ex)
        End Try
    End Sub
    Private Sub _MI_800_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _MI_800.Click
        Try
            _UD_OutW.Value = 800
            _UD_OutH.Value = 600
        Catch ex As System.Exception
            _LogOut(ex)
        End Try
    End Sub
    Private Sub _MI_1024_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _MI_1024.Click
        Try
            _UD_OutW.Value = 1024
            _UD_OutH.Value = 768
        Catch ex As System.Exception
            _LogOut(ex)
        End Try
    End Sub
    Private Sub _MI_1280_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _MI_1280.Click
        Try
            _UD_OutW.Value = 1280
            _UD_OutH.Value = 960
        Catch ex As System.Exception
            _LogOut(ex)
        End Try
    End Sub
    Private Sub _MI_1600_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _MI_1600.Click
        Try
            _UD_OutW.Value = 1600
            _UD_OutH.Value = 1200
        Catch ex As System.Exception
            _LogOut(ex)
        End Try
    End Sub
    Private Sub _MI_1920_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _MI_1920.Click
        Try
            _UD_OutW.Value = 1920
            _UD_OutH.Value = 1440
        Catch ex As System.Exception
            _LogOut(ex)
        End Try
    End Sub
    Public Sub _Measure_BMP()
        Try
            _OutW = CInt(_UD_OutW.Value)
            _OutH = CInt(_UD_OutH.Value)
            _MaxCol = CInt(_UD_DivH.Value)
            _MaxRow = CInt(_UD_DivV.Value)
            ' Example: 3 columns and 2 rows give _MaxPos = 6.
            _MaxPos = _MaxRow * _MaxCol
            If _Cells Is Nothing Then Exit Sub
            ' _Cells only grows, padding with _TmpCell until it has at least _MaxPos entries, so
            ' cells beyond a smaller grid keep their contents.
            For _Loop As Integer = 0 To _MaxPos - 1
                If _Loop > _Cells.Count - 1 Then
                    _Cells.Add(_TmpCell)
                End If
            Next
            ' Returning here, before any division, keeps _OutCellW, _OutCellH and the preview
            ' sizes at their old values when any size is zero.
            If _OutW = 0 OrElse _OutH = 0 OrElse _MaxCol = 0 OrElse _MaxRow = 0 Then Exit Sub
            ' CInt rounds to the nearest whole number, so 800 across 3 columns gives 267.
            _OutCellW = CInt(_OutW / _MaxCol)
            _OutCellH = CInt(_OutH / _MaxRow)
            ' The old output bitmap is disposed and a new one is made at the output size; it is
            ' only filled once _Make_OutBMP draws the cells.
            If Not _OutBMP Is Nothing Then _OutBMP.Dispose()
            _OutBMP = New Bitmap(_OutW, _OutH)

            ' A short-lived OzPB the size of _PB1, given a bitmap of the output size, reports the
            ' left and top margins _PB1 shows around that picture; the margins are then kept for
            ' hit tests and painting.
            Using _PB As New OzPB
                Using _BMP As New Bitmap(_OutW, _OutH)
                    Using _G As Graphics = Graphics.FromImage(_BMP)
                        _G.Clear(Color.Black)
                        _PB.Size = _PB1.Size
                        _PB.OzSrcBitmap = _BMP
                        _PB1W = _PB1.Width
                        _PB1H = _PB1.Height
                        _SpcX = _PB.OzSpaceLeft
                        _SpcY = _PB.OzSpaceTop
                        ' Example: _PB1 600 wide with _SpcX 50 and 3 columns gives (600 - 100) \ 3
                        ' = 166 per preview cell.
                        _PB1CellW = (_PB1W - (2 * _SpcX)) \ _MaxCol
                        _PB1CellH = (_PB1H - (2 * _SpcY)) \ _MaxRow
                    End Using
                End Using
            End Using

        Catch ex As System.Exception
            _LogOut(ex)
        End Try
    End Sub
    ''' <summary>
    ''' After the divisions or the output size change: measures again and redraws every cell, with
    ''' the current position kept inside the grid.
    ''' </summary>
    Public Sub _Chg_Div()
        Try
            _Measure_BMP()
            ' Before Module1 makes _Cells, while FormMain is being made.
            If _Cells Is Nothing Then Exit Sub
            ' The cell size labels show the size _Measure_BMP gives the cells.
            _L_CellW.Text = _OutCellW.ToString
            _L_CellH.Text = _OutCellH.ToString
            ' Example: _CurPos 8 in a grid shrunk to 2 by 2 (_MaxPos 4) becomes 3. With _MaxPos 0
            ' it becomes 0.
            _CurPos = Math.Max(0, Math.Min(_CurPos, _MaxPos - 1))
            ' The handlers that _Set_PB2 sets off store _WkCell at _CurPos, so it must be that cell.
            _WkCell = _Cells(_CurPos)
            _Make_PB1(True, _CurPos)
        Catch ex As System.Exception
            _LogOut(ex)
        End Try
    End Sub
    ''' <summary>
    ''' The _CurPos parameter hides the member of the same name, so this method uses the position
    ''' passed in.
    ''' </summary>
    Public Sub _Make_PB1(ByVal _All As Boolean, ByVal _CurPos As Integer)
        Try
            If _Cells Is Nothing Then Exit Sub
            ' True redraws every cell into _OutBMP, as after a grid change; False redraws only the
            ' given cell.
            If _All = True Then
                For _Loop As Integer = 0 To _MaxPos - 1
                    _Make_OutBMP(_Loop, _Cells(_Loop))
                Next
            Else
                _Make_OutBMP(_CurPos, _Cells(_CurPos))
            End If
            _PB1.Invalidate()
            _Set_PB2(_CurPos, _Cells(_CurPos))
            ' With _NoWk raised by the caller, the list is not rebuilt or reselected.
            If _NoWk = True Then Exit Sub
            _Make_SelLB()
            ' After a rebuild, the selection goes to the first entry rather than to the given
            ' position.
            _SelLB.SelectedIndex = 0
        Catch ex As System.Exception
            _LogOut(ex)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Draws cell _Pos into _OutBMP: its picture read from _File, cut to _Rct (the whole picture
    ''' when that is empty), turned by _Rot and drawn to fill the cell. An empty cell stays cleared.
    ''' </summary>
    Private Sub _Make_OutBMP(ByVal _Pos As Integer, ByVal _WkCell As _Cell)
        Try
            ' Example: _Pos 4, _MaxCol 3 and 267 by 200 cells put the cell at column 1, row 1,
            ' which is (267, 200, 267, 200).
            Dim _Dst As New Rectangle((_Pos Mod _MaxCol) * _OutCellW, (_Pos \ _MaxCol) * _OutCellH, _OutCellW, _OutCellH)
            Using _G As Graphics = Graphics.FromImage(_OutBMP)
                ' The clip limits Clear and DrawImage to this cell, so the other cells in _OutBMP
                ' stay as drawn.
                _G.SetClip(_Dst)
                _G.Clear(Color.White)
                ' Leaving here still disposes _G through the Using block.
                If _WkCell._File = "" Then Exit Sub
                Using _BMP As Bitmap = _Read_BMP(_WkCell._File)
                    Dim _Whole As New Rectangle(0, 0, _BMP.Width, _BMP.Height)
                    Dim _Src As Rectangle = Rectangle.Intersect(_WkCell._Rct, _Whole)
                    ' A crop that misses the picture or has zero size falls back to the whole
                    ' picture.
                    If _Src.Width = 0 OrElse _Src.Height = 0 Then _Src = _Whole
                    Using _Cut As Bitmap = _BMP.Clone(_Src, _BMP.PixelFormat)
                        ' "R" turns the cut a quarter clockwise and "L" a quarter
                        ' counter-clockwise. Any other value draws it unturned.
                        If _WkCell._Rot = "R" Then _Cut.RotateFlip(RotateFlipType.Rotate90FlipNone)
                        If _WkCell._Rot = "L" Then _Cut.RotateFlip(RotateFlipType.Rotate270FlipNone)
                        _G.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                        ' DrawImage stretches the cut to fill _Dst exactly, so the cell's shape
                        ' comes from the crop's ratio.
                        _G.DrawImage(_Cut, _Dst)
                    End Using
                End Using
            End Using
        Catch ex As System.Exception
            _LogOut(ex)
        End Try
    End Sub
    Public Sub _Chg_PB1_Size()
        Try
            If _PB1 Is Nothing Then Exit Sub
            _PB1W = _PB1.Width
            _PB1H = _PB1.Height
            If (_MaxCol <> 0 AndAlso _MaxRow <> 0) Then
                ' These cell sizes use integer division, which truncates; _Measure_BMP rounds them
                ' again when _Chg_Div calls it.
                _OutCellW = _OutW \ _MaxCol
                _OutCellH = _OutH \ _MaxRow
                _L_CellW.Text = _OutCellW.ToString
                _L_CellH.Text = _OutCellH.ToString
            End If
            ' _Chg_Div catches its own errors, so _NoWk is always lowered again. While it is
            ' raised, _Make_PB1 skips rebuilding the list.
            _NoWk = True
            _Chg_Div()
            _NoWk = False
        Catch ex As System.Exception
            _LogOut(ex)
        Finally
        End Try
    End Sub
    Private Sub _Set_PB2(ByVal _CurPos As Integer, ByVal _WkCell As _Cell)
        Try
            _CurRow = _CurPos \ _MaxCol
            _CurCol = _CurPos Mod _MaxCol
            If Me.InvokeRequired Then
                ' Only these three labels are marshalled to the form's thread; they show the
                ' one-based column and row.
                Me.Invoke(New _TxtDelegate(AddressOf _L_PosH_Txt), New Object() {(_CurCol + 1).ToString + "列目"})
                Me.Invoke(New _TxtDelegate(AddressOf _L_PosV_Txt), New Object() {(_CurRow + 1).ToString + "行目"})
                Me.Invoke(New _TxtDelegate(AddressOf _L_Curfile_Txt), New Object() {_WkCell._File})
            Else
                _L_PosH.Text = (_CurCol + 1).ToString + "列目"
                _L_PosV.Text = (_CurRow + 1).ToString + "行目"
                _L_CurFile.Text = _WkCell._File
            End If
            Select Case _WkCell._Rot
                Case "R"
                    _RB_RotR.Checked = True
                Case "L"
                    _RB_RotL.Checked = True
                Case Else
                    _RB_NoRot.Checked = True
            End Select
            _L_OrgW.Text = _WkCell._Width.ToString
            _L_OrgH.Text = _WkCell._Height.ToString
            _PB2.OzImageFile = _WkCell._File
            ' "R" sets only OzRotateRight and "L" only OzRotateLeft. Both flags are cleared only
            ' for other values.
            If _WkCell._Rot = "R" Then
                _PB2.OzRotateRight = True
            ElseIf _WkCell._Rot = "L" Then
                _PB2.OzRotateLeft = True
            Else
                _PB2.OzRotateRight = False
                _PB2.OzRotateLeft = False
            End If
            ' A cell with no crop yet gets one fitted to the cell's ratio below.
            Dim _NewRct As Boolean = (_WkCell._Rct.Width = 0 OrElse _WkCell._Rct.Height = 0)
            If _WkCell._Rct.Width = 0 Then _WkCell._Rct.Width = _PB2.OzImageSize.Width
            If _WkCell._Rct.Height = 0 Then _WkCell._Rct.Height = _PB2.OzImageSize.Height
            ' When there is no image (for example an empty cell) the crop is still zero-sized, so
            ' the method exits before updating _PB2's crop or writing back to _Cells.
            If _WkCell._Rct.Width = 0 OrElse _WkCell._Rct.Height = 0 Then Exit Sub
            Dim _Asp As Single
            _PB2.OzMaximumWidth = _WkCell._Width
            _PB2.OzMaximumHeight = _WkCell._Height
            If Not _OutCellW = 0 Then
                ' The cell ratio is height over width. A 267 by 200 cell gives about 0.749.
                _Asp = CSng(_OutCellH / _OutCellW)
                _PB2.OzAspectRatio = _Asp
                ' Only a new crop is fitted; a crop the cell already has is kept as it is.
                If _WkCell._Width <> 0 AndAlso _NewRct Then
                    Dim _OrgAsp As Single = CSng(_WkCell._Height / _WkCell._Width)
                    ' A picture taller than the cell keeps its full width, and its height is cut
                    ' and centred. For 1000 by 1000: height CInt(1000 × 0.749) = 749, Y = CInt(251
                    ' / 2) = 126, since CInt rounds halves to even.
                    If _OrgAsp > _Asp Then
                        _WkCell._Rct.Height = CInt(_WkCell._Rct.Width * _Asp)
                        _WkCell._Rct.Y = CInt((_WkCell._Height - _WkCell._Rct.Height) / 2)
                    ElseIf _OrgAsp < _Asp Then
                        _WkCell._Rct.Width = CInt(_WkCell._Rct.Height / _Asp)
                        _WkCell._Rct.X = CInt((_WkCell._Width - _WkCell._Rct.Width) / 2)
                    End If
                End If
            End If
            ' The crop is passed to _PB2, the selected image is read back into the cell, and the
            ' cell is stored at _CurPos.
            _PB2.OzSelectedRectangle = _WkCell._Rct
            _WkCell._Image = _PB2.OzSelectedImage
            _Cells(_CurPos) = _WkCell
        Catch ex As System.Exception
            _LogOut(ex)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Cell _Pos takes the file ("" empties it), with no crop and no turn, and becomes the current
    ''' cell, shown in the preview, the list and _PB2.
    ''' </summary>
    Public Sub _Set_Cell(ByVal _Pos As Integer, ByVal _File As String)
        Try
            Dim _NewCell As _Cell = Nothing
            ' "-" matches neither "R" nor "L", so the new cell is drawn and shown unturned.
            _NewCell._Rot = "-"
            If Not _File = "" Then
                ' The picture is opened only to learn its size. If reading fails, the Catch logs
                ' the error and _Cells is left unchanged.
                Using _BMP As Bitmap = _Read_BMP(_File)
                    _NewCell._File = IO.Path.GetFullPath(_File)
                    _NewCell._Width = _BMP.Width
                    _NewCell._Height = _BMP.Height
                End Using
            End If
            _Cells(_Pos) = _NewCell
            _CurPos = _Pos
            _WkCell = _NewCell
            ' _Set_PB2 fits the new crop to the cell before the list's selection draws the cell.
            _NoWk = True
            _Set_PB2(_Pos, _NewCell)
            _NoWk = False
            _Make_SelLB()
            ' Selecting the cell's own entry makes the list's selection show this cell.
            _SelLB.SelectedIndex = _Pos
        Catch ex As System.Exception
            _NoWk = False
            _LogOut(ex)
        End Try
    End Sub
    ''' <summary>
    ''' The first dropped file when its extension, in any case, is in _ExtList; otherwise "".
    ''' </summary>
    Public Function _Drop_File(ByVal e As DragEventArgs) As String
        Try
            ' When the drop holds no file list, this is Nothing and indexing it throws; the error
            ' is logged and "" is returned.
            Dim _Drops() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            ' GetExtension includes the leading dot, so _ExtList entries must include it too, as
            ' in ".bmp".
            Dim _Ext As String = IO.Path.GetExtension(_Drops(0))
            If Array.Exists(_ExtList, Function(_X) String.Equals(_X, _Ext, StringComparison.OrdinalIgnoreCase)) Then
                Return _Drops(0)
            End If
        Catch ex As System.Exception
            _LogOut(ex)
        End Try
        Return ""
    End Function
    Public Sub _Make_SelLB()
        Try
            ' The list is left alone before setup is done (_IniDone) or while the output size or
            ' grid is zero.
            If _IniDone = False OrElse _OutH = 0 OrElse _OutW = 0 OrElse _MaxPos = 0 Then Exit Sub
            If Me.InvokeRequired Then
                Me.Invoke(New _Delegate(AddressOf _SelLB_Clr))
            Else
                _SelLB_Clr()
            End If
            ' When _Cells holds fewer entries than the grid, the list stays cleared.
            If _Cells.Count = 0 OrElse _MaxPos > _Cells.Count Then Exit Sub
            For _Loop As Integer = 0 To _MaxPos - 1
                Dim _WkCell As _Cell = _Cells(_Loop)
                ' A cell with a file is listed by file name and an empty cell by its one-based
                ' number, so list index always equals cell position.
                If Not _WkCell._File = "" Then
                    If Me.InvokeRequired Then
                        Me.Invoke(New _IntDelegate(AddressOf _SelLB_Add1), New Object() {(_Loop)})
                    Else
                        _SelLB_Add1(_Loop)
                    End If
                Else
                    If Me.InvokeRequired Then
                        Me.Invoke(New _IntDelegate(AddressOf _SelLB_Add2), New Object() {(_Loop)})
                    Else
                        _SelLB_Add2(_Loop)
                    End If
                End If
            Next
        Catch ex As System.Exception
            _LogOut(ex)
        Finally
        End Try
    End Sub
    Public Sub _UD_Rct_Val(ByVal _Rct As Rectangle)
        Try
            ' Each Tag is set before its Value, so the Tag already holds the new number when the
            ' up-down's Value changes. An out-of-range Value throws, and the remaining up-downs
            ' keep their old values.
            _UD_RctX.Tag = _Rct.X.ToString
            _UD_RctX.Value = _Rct.X
            _UD_RctY.Tag = _Rct.Y.ToString
            _UD_RctY.Value = _Rct.Y
            _UD_RctW.Tag = _Rct.Width.ToString
            _UD_RctW.Value = _Rct.Width
            _UD_RctH.Tag = _Rct.Height.ToString
            _UD_RctH.Value = _Rct.Height
        Catch ex As System.Exception
            _LogOut(ex)
        End Try
    End Sub
    Public Sub _StsTxt(ByVal _Txt As String)
        Try
            _StsMsg.Text = _Txt
            ' Refresh repaints the status strip at once, so the message shows even while the
            ' form's thread stays busy.
            _Sts.Refresh()
        Catch ex As System.Exception
            _LogOut(ex)
        End Try
    End Sub
    Public Sub _L_PosH_Txt(ByVal _Txt As String)
        Try
            _L_PosH.Text = _Txt
        Catch ex As System.Exception
            _LogOut(ex)
        End Try
    End Sub
    Public Sub _L_PosV_Txt(ByVal _Txt As String)
        Try
            _L_PosV.Text = _Txt
        Catch ex As System.Exception
            _LogOut(ex)
        End Try
    End Sub
    Public Sub _L_Curfile_Txt(ByVal _Txt As String)
        Try
            _L_CurFile.Text = _Txt
            _Sts.Refresh()
        Catch ex As System.Exception
            _LogOut(ex)
        End Try
    End Sub
    Public Sub _SelLB_Clr()
        Try
            _SelLB.Items.Clear()
        Catch ex As System.Exception
            _LogOut(ex)
        End Try
    End Sub
    Public Sub _SelLB_Add1(ByVal _Idx As Integer)
        Try
            ' This expects _Idx to be a filled cell; only its file name is shown.
            _SelLB.Items.Add(IO.Path.GetFileName(_Cells(_Idx)._File))
        Catch ex As System.Exception
            _LogOut(ex)
        End Try
    End Sub
    Public Sub _SelLB_Add2(ByVal _Idx As Integer)
        Try
            ' Empty cells are shown by their one-based position.
            _SelLB.Items.Add((_Idx + 1).ToString)
        Catch ex As System.Exception
            _LogOut(ex)
        End Try
    End Sub
End Class
