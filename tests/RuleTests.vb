Imports IxveRio.Tests.ProgramFixture

''' <summary>
''' The rules, branches and error paths that the jobs rest on.
''' </summary>
<Collection("Program")>
Public Class RuleTests

    Private ReadOnly F As FormMain = _FormMain

    <Fact>
    Public Sub ADroppedFile_IsTakenOnlyWhenItsExtensionIsInExtList_InAnyCase()
        Fresh(2, 2)
        Put(1, "a.jpg")
        Dim _OnPB2 As Point = OnScreen(F._PB2, New Point(10, 10))
        Drop(F._PB2, _OnPB2, Path.Combine(Pics, "e.txt"))
        Assert.Equal(Path.Combine(Pics, "a.jpg"), _Cells(1)._File)
        Drop(F._PB2, _OnPB2, Path.Combine(Pics, "D.BMP"))
        Assert.Equal(Path.Combine(Pics, "D.BMP"), _Cells(1)._File)
    End Sub

    <Fact>
    Public Sub ADropOnTheList_GoesToTheEntryUnderThePoint_ElseToTheCurrentCell()
        Fresh(2, 2)
        Dim _Entry2 As Rectangle = [Get](Function() F._SelLB.GetItemRectangle(2))
        Drop(F._SelLB, OnScreen(F._SelLB, New Point(5, _Entry2.Y + 2)), Path.Combine(Pics, "a.jpg"))
        Assert.Equal(Path.Combine(Pics, "a.jpg"), _Cells(2)._File)
        Drop(F._SelLB, OnScreen(F._SelLB, New Point(5, [Get](Function() F._SelLB.Height) - 3)), Path.Combine(Pics, "b.png"))
        Assert.Equal(Path.Combine(Pics, "b.png"), _Cells(2)._File)
    End Sub

    <Fact>
    Public Sub ANewPicture_GetsACropOfTheCellsRatio_Centred()
        Fresh(2, 2)
        Put(0, "b.png")
        Assert.Equal(New Rectangle(0, 88, 300, 225), _Cells(0)._Rct)
        Fresh(3, 2)
        Put(0, "a.jpg")
        Assert.Equal(New Rectangle(67, 0, 266, 300), _Cells(0)._Rct)
    End Sub

    <Fact>
    Public Sub ClickingAnEmptyCellAfterATurnedOne_LeavesItEmpty()
        Fresh(2, 2)
        Put(0, "a.jpg")
        Run(Sub() F._RB_RotR.PerformClick())
        Raise(F._PB1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, Cell(3).X, Cell(3).Y, 0))
        Assert.Equal(3, _CurPos)
        Assert.True(String.IsNullOrEmpty(_Cells(3)._File))
        Assert.Equal("R", _Cells(0)._Rot)
    End Sub

    <Fact>
    Public Sub TheCropBoxes_AreHeldInsideThePicture()
        Fresh(2, 2)
        Put(0, "a.jpg")
        Run(Sub()
                F._UD_RctW.Value = 9999
                F._UD_RctY.Value = 9999
            End Sub)
        Assert.Equal(400, _Cells(0)._Rct.Width)
        Assert.Equal(300, _Cells(0)._Rct.Y)
    End Sub

    <Fact>
    Public Sub AMouseCrop_HoldsTheCellsRatio_InsideThePicture()
        Fresh(3, 2)
        Put(0, "a.jpg")
        ' From the picture's middle to far past its bottom-right corner.
        Dim _Mid As New Point([Get](Function() F._PB2.Width) \ 2, [Get](Function() F._PB2.Height) \ 2)
        Raise(F._PB2, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, _Mid.X, _Mid.Y, 0))
        Raise(F._PB2, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, _Mid.X + 2000, _Mid.Y + 900, 0))
        Raise(F._PB2, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, _Mid.X + 2000, _Mid.Y + 900, 0))
        Dim _Rct As Rectangle = _Cells(0)._Rct
        ' Taller than the picture's ratio, so it stops at the picture's bottom.
        Assert.InRange(_Rct.Y, 148, 152)
        Assert.InRange(_Rct.Bottom, 299, 300)
        Assert.InRange(_Rct.Right, 250, 400)
        Assert.InRange(_Rct.Height / _Rct.Width, 1.1, 1.15)
        Assert.Equal(_Rct.Width, CInt(F._UD_RctW.Value))
    End Sub

    <Fact>
    Public Sub TheCellMenu_ClearsTheCellUnderThePoint_BesideTheMargins()
        Fresh(3, 2)
        Put(4, "a.jpg")
        Put(5, "b.png")
        Assert.True(_SpcX > 0)
        ' Near the right edge of cell 4, where the grid without its margin would put cell 5.
        Dim _At As Point = [Get](Function() Cell(4) + New Size(_PB1CellW * 2 \ 5, 0))
        Run(Sub()
                Cursor.Position = F._PB1.PointToScreen(_At)
                F._CMS_Src.Show(F._PB1, _At)
                F._MI_Clr.PerformClick()
            End Sub)
        Assert.True(String.IsNullOrEmpty(_Cells(4)._File))
        Assert.Equal(Path.Combine(Pics, "b.png"), _Cells(5)._File)
        Assert.Equal("5", [Get](Function() F._SelLB.Items(4).ToString))
        Assert.True(Near(_OutBMP, 341 + 170, 384 + 190, Color.White))
    End Sub

    <Fact>
    Public Sub ClipboardCopy_WithNoPictureThere_SaysSoAndLeavesTheCell()
        Fresh(3, 2)
        Put(4, "a.jpg")
        Using _Old As New Bitmap(5, 5)
            _Old.Save(Path.Combine(Folder, "ClipBoard.bmp"))
        End Using
        Run(Sub() Clipboard.Clear())
        Menu(1, F._MI_CpyFrmCB)
        Assert.Equal("クリップボードに画像がありません", [Get](Function() F._StsMsg.Text))
        ' Cell 4 stays the current cell, so the turn goes to it and cell 1 stays empty.
        Run(Sub() F._RB_RotL.PerformClick())
        Assert.True(String.IsNullOrEmpty(_Cells(1)._File))
        Assert.Equal(Path.Combine(Pics, "a.jpg"), _Cells(4)._File)
        Assert.Equal("L", _Cells(4)._Rot)
    End Sub

    <Fact>
    Public Sub WritingToTheClipboard_SaysSo()
        Run(Sub()
                F._RB_ClpBd.Checked = True
                F._B_Wrt.PerformClick()
            End Sub)
        Assert.Equal("クリップボードに出力しました", [Get](Function() F._StsMsg.Text))
    End Sub

    <Fact>
    Public Sub TheSplitter_IsKeptForEachLayout()
        Run(Sub()
                F._RB_Lay_H.Checked = True
                F._SC07.SplitterDistance = 250
                F._RB_Lay_V.Checked = True
                F._SC07.SplitterDistance = 200
                F._RB_Lay_H.Checked = True
            End Sub)
        Assert.Equal(250, F._SC07.SplitterDistance)
        Run(Sub() F._RB_Lay_V.Checked = True)
        Assert.Equal(200, F._SC07.SplitterDistance)
    End Sub

    <Fact>
    Public Sub FewerColumns_GiveNoCellAnotherCellsPicture()
        Fresh(3, 2)
        Put(5, "a.jpg")
        Run(Sub() F._RB_RotR.PerformClick())
        ' Cell 5 leaves the grid; the current cell moves to the last one, cell 3, which is empty.
        Run(Sub() F._UD_DivH.Value = 2)
        Assert.True(String.IsNullOrEmpty(_Cells(3)._File))
        Assert.Equal("R", _Cells(5)._Rot)
    End Sub

    <Fact>
    Public Sub WithNoSettingsFile_TheValuesStand()
        Fresh(3, 2)
        File.Delete(Path.Combine(Folder, "IxveRio.txt"))
        Run(Sub()
                _IniDone = False
                _ReadIni()
            End Sub)
        Assert.True(_IniDone)
        Assert.Equal({3D, 2D}, {F._UD_DivH.Value, F._UD_DivV.Value})
        Assert.True(_PB_V)
    End Sub

End Class
