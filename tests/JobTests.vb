' Drives the running main window through each job a user does and checks the result in its
' controls and in the program's shared state. Every test uses the one form the fixture provides,
' and xUnit's Collection attribute keeps the tests of "Program" from running alongside one
' another. Tests that need a known grid begin with Fresh, and cells are filled from the fixture's
' Pics folder with Put. Changes to controls are passed to Run and readings of them to Get, as
' lambdas.
Imports IxveRio.Tests.ProgramFixture

''' <summary>
''' One test for each job of the program, in the running window.
''' </summary>
<Collection("Program")>
Public Class JobTests

    ''' <summary>
    ''' The same form for every test in the collection, so state left by one test is seen by the
    ''' next unless Fresh or a reset clears it.
    ''' </summary>
    Private ReadOnly F As FormMain = _FormMain

    <Fact>
    Public Sub Start_OpensTheWindowWithTheSavedSettings()
        ' The first two start-up values are the versioned title and the working folder.
        Assert.StartsWith("BelvaraMultiMergePicture Ver ", AtStart(0))
        Assert.Equal(Folder, AtStart(1))
        ' The rest comes from the settings file the fixture wrote before the start.
        Assert.Equal({"3", "True", Color.Lime.ToArgb.ToString, "6", "{X=0,Y=0,Width=200,Height=150}R400"}, AtStart.Skip(2))
    End Sub

    <Fact>
    Public Sub PicturePlugins_AreLoadedAtStart_AndHereAddNoTypes()
        Assert.True(_SPIEnb)
        Assert.Equal({".jpg", ".jpeg", ".bmp", ".png", ".gif"}, _ExtList)
    End Sub

    <Fact>
    Public Sub BrowseFolders_ListsTheFolderPictures()
        Run(Sub() F._DirTV.OzSelectedDirectory = Pics)
        Assert.Equal(Pics, _CurDir)
        ' The expected order ignores case: an ordinal, case-sensitive sort would put "D.BMP"
        ' first, because "D" comes before "a".
        Assert.Equal({"a.jpg", "b.png", "c.gif", "D.BMP"}, [Get](Function() Enumerable.Range(0, F._FileLV.VirtualListSize).Select(Function(_I) F._FileLV.Items(_I).Text).ToArray))
    End Sub

    <Fact>
    Public Sub PutAPictureIntoACell_ShowsItInThePreviewListAndCurrentPicture()
        Fresh(2, 2)
        Put(1, "a.jpg")
        Assert.Equal(Path.Combine(Pics, "a.jpg"), _Cells(1)._File)
        Assert.Equal(1, _CurPos)
        ' The list holds a file name for a filled cell, so item 1 reads "a.jpg" rather than its
        ' number.
        Assert.Equal("a.jpg", [Get](Function() F._SelLB.Items(1).ToString))
        Assert.Equal(New Size(400, 300), F._PB2.OzImageSize)
        ' Cell 1 of a 2 x 2 grid on the 1024-wide output begins at x = 1024 / 2 = 512, so this
        ' point is 100 pixels into it, inside the picture's yellow top-left quarter.
        Assert.True(Near(_OutBMP, 512 + 100, 100, Color.Yellow))
    End Sub

    <Fact>
    Public Sub ChooseTheCurrentCell_ShowsItsPictureCropAndFolder()
        Fresh(3, 2)
        Put(2, "a.jpg")
        ' Moving the tree away from Pics lets the checks below show that choosing cell 2 brings
        ' its folder back.
        Run(Sub() F._DirTV.OzSelectedDirectory = Folder)
        Put(4, "b.png")
        Raise(F._PB1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, Cell(2).X, Cell(2).Y, 0))
        ' On a 3 x 2 grid, cell 2 is the first row and third column, and the labels count from 1.
        ' The picture is 400 x 300.
        Assert.Equal({"1行目", "3列目", "400", "300"}, [Get](Function() {F._L_PosV.Text, F._L_PosH.Text, F._L_OrgW.Text, F._L_OrgH.Text}))
        Assert.Equal(Path.Combine(Pics, "a.jpg"), F._PB2.OzImageFile)
        Assert.Equal(_Cells(2)._Rct, New Rectangle(CInt(F._UD_RctX.Value), CInt(F._UD_RctY.Value), CInt(F._UD_RctW.Value), CInt(F._UD_RctH.Value)))
        Assert.Equal(Pics, F._DirTV.OzSelectedDirectory)
        ' a.jpg is first in the sorted list, so index 0 is selected.
        Assert.Equal({0}, [Get](Function() F._FileLV.SelectedIndices.Cast(Of Integer).ToArray))
    End Sub

    <Fact>
    Public Sub CropACell_ByTheBoxes_ShowsJustThatPart()
        Fresh(2, 2)
        Put(0, "a.jpg")
        Run(Sub()
                F._UD_RctW.Value = 200
                F._UD_RctH.Value = 150
            End Sub)
        ' 200 x 150 is the top-left quarter of the 400 x 300 picture.
        Assert.Equal(New Rectangle(0, 0, 200, 150), _Cells(0)._Rct)
        ' The yellow quarter now fills the cell.
        Assert.True(Near(_OutBMP, 500, 370, Color.Yellow))
    End Sub

    <Fact>
    Public Sub RotateACell_TurnsItInThePreviewAndCurrentPicture()
        Fresh(2, 2)
        Put(0, "a.jpg")
        Run(Sub() F._RB_RotR.PerformClick())
        Assert.Equal("R", _Cells(0)._Rot)
        Assert.True(F._PB2.OzRotateRight)
        ' A right turn moves the yellow top-left quarter to the top right of the cell.
        Assert.True(Near(_OutBMP, 400, 100, Color.Yellow))
        Run(Sub() F._RB_RotL.PerformClick())
        Assert.True(F._PB2.OzRotateLeft)
        ' After a left turn, the yellow quarter sits at the bottom left instead.
        Assert.True(Near(_OutBMP, 100, 300, Color.Yellow))
        Assert.True(Near(_OutBMP, 400, 100, Color.Red))
    End Sub

    <Fact>
    Public Sub GridAndOutputSize_RebuildTheGridAndKeepThePictures()
        Fresh(2, 2)
        Put(1, "a.jpg")
        Run(Sub() F._UD_DivH.Value = 3)
        ' At the 1024 x 768 output, 1024 / 3 = 341.3 shows as 341, and 768 / 2 = 384.
        Assert.Equal({"341", "384"}, [Get](Function() {F._L_CellW.Text, F._L_CellH.Text}))
        ' The grid grows to 3 x 2 = 6 cells. Cell 1 keeps its picture, and each empty cell is
        ' listed by its 1-based number.
        Assert.Equal({"1", "a.jpg", "3", "4", "5", "6"}, [Get](Function() F._SelLB.Items.Cast(Of String).ToArray))
        Run(Sub() F._MI_640.PerformClick())
        Assert.Equal(New Size(640, 480), _OutBMP.Size)
        ' At 640 x 480, 640 / 3 = 213.3 gives 213 and 480 / 2 = 240.
        Assert.Equal({"213", "240"}, [Get](Function() {F._L_CellW.Text, F._L_CellH.Text}))
    End Sub

    <Fact>
    Public Sub WriteTheMergedImage_InTheChosenFormat()
        Fresh(2, 2)
        Put(0, "a.jpg")
        For Each _Fmt As RadioButton In {F._RB_JPG, F._RB_PNG}
            Run(Sub() _Fmt.Checked = True)
            Dim _Proposed As String = Nothing
            Answer(F._B_Wrt, Sub(_Dialog) _Proposed = F._SavFDlg.FileName)
            Assert.EndsWith("SaveFile" & If(_Fmt Is F._RB_JPG, ".jpg", ".png"), _Proposed)
            Assert.Equal("出力しました", [Get](Function() F._StsMsg.Text))
            Using _Fs As New FileStream(_SvFile, FileMode.Open), _Img As New Bitmap(_Fs)
                ' The format is compared by its Guid, which names the file's real encoding
                ' whatever the extension.
                Assert.Equal(If(_Fmt Is F._RB_JPG, Imaging.ImageFormat.Jpeg, Imaging.ImageFormat.Png).Guid, _Img.RawFormat.Guid)
                Assert.Equal(New Size(1024, 768), _Img.Size)
                Assert.True(Near(_Img, 100, 100, Color.Yellow))
            End Using
        Next
    End Sub

    <Fact>
    Public Sub ACellsSourceMenu_CapturesTheScreenIntoTheCell()
        Fresh(3, 2)
        Menu(4, F._MI_Capt)
        Assert.Equal(Path.Combine(Folder, "Capture.bmp"), _Cells(4)._File)
        ' The captured picture takes the primary screen's full size.
        Assert.Equal([Get](Function() Screen.PrimaryScreen.Bounds.Size), New Size(_Cells(4)._Width, _Cells(4)._Height))
    End Sub

    <Fact>
    Public Sub Reset_ClearsEveryCellAndTheDivisions()
        Fresh(3, 2)
        Put(1, "a.jpg")
        Run(Sub() F._B_Clr.PerformClick())
        Assert.Equal({"1"}, [Get](Function() F._SelLB.Items.Cast(Of String).ToArray))
        ' A reset leaves a 1 x 1 grid, whose one empty cell is listed as "1".
        Assert.Equal({1D, 1D}, {F._UD_DivH.Value, F._UD_DivV.Value})
        Assert.True(_Cells.All(Function(_C) String.IsNullOrEmpty(_C._File)))
        ' Again on the 1 x 1 grid, whose boxes do not change: the cell still takes a picture.
        Put(0, "b.png")
        Run(Sub() F._B_Clr.PerformClick())
        Put(0, "a.jpg")
        Assert.Equal({"a.jpg"}, [Get](Function() F._SelLB.Items.Cast(Of String).ToArray))
    End Sub

    <Fact>
    Public Sub SelectionColour_DrawsTheCropInTheChosenColour()
        Answer(F._B_Color, Sub(_Dialog) F._ColDlg.Color = Color.Magenta)
        ' The colours are compared by ARGB because Color equality also compares name and
        ' known-colour state, so Magenta would not equal the same value built from numbers.
        Assert.Equal(Color.Magenta.ToArgb, F._B_Color.BackColor.ToArgb)
        Assert.Equal(Color.Magenta.ToArgb, F._PB2.OzSelectedRectangleColor.ToArgb)
    End Sub

    <Fact>
    Public Sub Layout_SetsThePicturesSideBySideOrOneAboveTheOther()
        Fresh(2, 2)
        Put(1, "a.jpg")
        Run(Sub() F._RB_RotR.PerformClick())
        Run(Sub() F._RB_Lay_H.PerformClick())
        ' The horizontal layout puts the panels side by side, which WinForms calls a vertical
        ' splitter orientation.
        Assert.Equal(Orientation.Vertical, F._SC07.Orientation)
        Assert.False(_PB_V)
        ' The preview is measured again for its new size, and the current cell keeps its turn.
        Assert.Equal("R", _Cells(1)._Rot)
        Run(Sub() F._RB_Lay_V.PerformClick())
        Assert.Equal(Orientation.Horizontal, F._SC07.Orientation)
        Assert.True(_PB_V)
    End Sub

    <Fact>
    Public Sub Settings_AreWrittenAndReadBackOnTheNextStart()
        Fresh(3, 2)
        Put(1, "a.jpg")
        Run(Sub()
                F._RB_RotR.PerformClick()
                F._RB_GIF.Checked = True
                F._RB_Lay_H.Checked = True
                ' The settings are written before the reset and the changes that follow, so each
                ' value checked after the restart can only have come back from the file.
                _OutIni()
                F._B_Clr.PerformClick()
                F._RB_JPG.Checked = True
                F._RB_Lay_V.Checked = True
                F._DirTV.OzSelectedDirectory = Folder
                _IniDone = False
            End Sub)
        ' The start's own path: the window's Shown event.
        Raise(F, "OnShown", EventArgs.Empty)
        Assert.Equal({3D, 2D}, {F._UD_DivH.Value, F._UD_DivV.Value})
        Assert.True(F._RB_GIF.Checked)
        Assert.Equal(Orientation.Vertical, F._SC07.Orientation)
        Assert.False(_PB_V)
        Assert.Equal(Pics, F._DirTV.OzSelectedDirectory)
        Assert.Equal(Path.Combine(Pics, "a.jpg"), _Cells(1)._File)
        Assert.Equal("R", _Cells(1)._Rot)
        ' The crop is full height and centred across the 400-pixel width: 67 + 266 + 67 = 400.
        Assert.Equal(New Rectangle(67, 0, 266, 300), _Cells(1)._Rct)
        Assert.Equal(400, _Cells(1)._Width)
    End Sub

End Class
