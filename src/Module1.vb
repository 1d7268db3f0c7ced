' Holds the application's shared state and its entry point. Main builds the version string,
' creates an OzSpi over the SPI folder to add to the list of mergeable extensions, and then runs
' the one main form. Settings and the cell layout are kept in a text file in the startup folder:
' _OutIni writes it, and _ReadIni reads it back into the form, the splitters and _Cells, then sets
' _IniDone. _Wrt_Mrg sends _OutBMP to the clipboard or to a file. Main, the two settings routines
' and both output routines catch their own exceptions and pass them to _LogOut, while _Read_BMP
' lets them reach its caller.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Threading
Imports System.Drawing.Imaging


Module Module1

#Region "変数"

    ''' <summary>
    ''' Created when the module is first used, before Main runs. Main hands this same instance to
    ''' Application.Run, so every routine here reaches the form's controls through it.
    ''' </summary>
    Public _FormMain As FormMain = New FormMain

    '初期化中フラグ

    Public _IniDone As Boolean

    '--キー有効--

    Public _AlwKey As Boolean

    'リサイズ有効化

    Public _AlwResiz As Boolean

    '情報表示中

    Public _AbtDist As Boolean

    '作業中フラグ

    Public _InWk As Boolean

    '内部イべント

    Public _IsInternal As Boolean

    '出力サイズ定数

    Public _OutW, _OutH, _OutCellW, _OutCellH As Integer

    '--プレビュー１--

    '幅、高さ

    Public _PB1W, _PB1H As Integer

    'セルのサイズ

    Public _PB1CellW, _PB1CellH As Integer

    ''' <summary>
    ''' True for the vertical layout. _ReadIni first takes it from the designer's _RB_Lay_V and then
    ''' from the settings file, and uses it to choose the _SC07 orientation and which saved splitter
    ''' distance to apply.
    ''' </summary>
    Public _PB_V As Boolean

    '--描画--

    '出力サイズによる縮小率

    Public _OutRatio As Single

    'セルの縦横比率

    Public _CellAsp As Single

    '出力先ビットマップイメージ

    Public _OutBMP As Bitmap

    Public _CaptBMP As Bitmap

    '--Splitter--

    '幅、高さ方向のスペース

    Public _SpcX, _SpcY As Integer

    '各位置

    Public _Spl1Pos, _Spl7PosH, _Spl7PosV As Integer

    '--Selectionストリング用--

    Public _StrDrg, _StrSiz1, _StrSiz2, _StrResiz, _StrCapt, _StrCRct, _InMv, _InResz As Boolean
    Public _InWk2, _InWk3, _InMakList As Boolean

    '各矩形

    '作業エリア幅、高さ

    Public _WkRct As Rectangle

    'イメージの現在及び保存時の矩形

    Public _Rct As Rectangle

    'ストリング矩形

    Public _StrRct As Rectangle

    'Hbmp取得用

    Public _hBMP As IntPtr

    '--カーソル座標-

    Public _CurPnt2 As Point

    '現在位置

    Public _CurRow, _CurCol, _CurPos, _CurW, _CurH, _CurX, _CurY As Integer
    ''' <summary>
    ''' _OutIni writes the first _MaxPos entries of _Cells, so _MaxPos must not exceed _Cells.Count.
    ''' At zero, no [Files] section is written.
    ''' </summary>
    Public _MaxRow, _MaxCol, _MaxPos, _PrvMaxPos, _PrvPos As Integer

    'ポイント系

    'キーを押したときの座標

    Public _PrvPnt As Point

    'ストリング座標

    Public _StrPnt As Point

    'キー押した時のメニュー座標

    Public _MnuPnt As Point

    '--ListViewItem--

    Public _LVI As ListViewItem

    Public _LVIs() As ListViewItem

    '--初期設定用シートパス

    Public _SchPath(0) As String

    'ペン

    Public _Pen As Pen = New Pen(Color.Red, 3)

    '作業キュー

    Public _WkQueue As Queue(Of Point) = New Queue(Of Point)

    '結合対象拡張子

    Public _ExtList As String() =
        New String() {".jpg", ".jpeg", ".bmp", ".png", ".gif"}

    ''' <summary>
    ''' Semicolon-separated patterns for the five default extensions. Main's OzSpi step adds only to
    ''' _ExtList and leaves this string unchanged.
    ''' </summary>
    Public _Ptn As String = "*.jpg;*.bmp;*.jpeg;*.gif;*.png"

    'OutDataクラス

    Public _Cells As List(Of _Cell) = New List(Of _Cell)
    ''' <summary>
    ''' _Cell is a structure, so _WkCell and _TmpCell hold copies. Changing one leaves the entry in
    ''' _Cells as it was until the copy is stored back.
    ''' </summary>
    Public _WkCell As _Cell
    Public _TmpCell As _Cell

    '各描画オブジェクト

    Public _MRE As ManualResetEvent

    'SPI
    Public _SPI As OzSPI.OzSpi
    ''' <summary>
    ''' True only when the OzSpi object was constructed in Main without an exception.
    ''' </summary>
    Public _SPIEnb As Boolean
    ''' <summary>
    ''' After Main this is a one-element array, whichever way the OzSpi step went. The extensions it
    ''' supplied remain only in _ExtList.
    ''' </summary>
    Public _SPIExtList() As String

    '--アプリケーションフォルダ--

    Public _MyPath As String

    '現在のバージョン
    Public _VerStr As String

    '基本フォーマット
    Public _Ext As String

    'ドラッグアンドドロップ用現在のディレクトリ

    Public _CurDir As String

    ''' <summary>
    ''' Starts as SaveFile.jpg in the startup folder. _Wrt_Mrg swaps its extension for the chosen
    ''' format and keeps the path the user confirms, so the next save opens on it.
    ''' </summary>
    Public _SvFile As String

    Public _NoWk As Boolean

    Public _PrvRot As String

    Public _DistItm As String

#End Region

    '====================メイン====================

    Public Sub Main()

        Try
            _VerStr = "BelvaraMultiMergePicture Ver " &
                 Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString

            _VerStr = _VerStr.Substring(0, _VerStr.Length - 2)

            _MyPath = Application.StartupPath
            ' The folder is created first so that it exists under the startup path before OzSpi is
            ' constructed with "\SPI".
            If Not Directory.Exists(_MyPath & "\SPI") Then Directory.CreateDirectory(_MyPath & "\SPI")
            ' Any failure here stays inside this block: _SPIEnb becomes False, _ExtList is left as
            ' it stands, and the program still starts.
            Try
                _SPI = New OzSPI.OzSpi("\SPI")
                _SPIEnb = True
                _SPIExtList = _SPI.CorrespondingType
                ' Guards the loop, because For Each over a Nothing array would throw and switch
                ' _SPIEnb off through the Catch.
                If Not _SPI.CorrespondingType Is Nothing Then
                    For Each _Str As String In _SPIExtList
                        ' Array.IndexOf compares exactly, so an extension that differs from a
                        ' default only in letter case is added as a new entry. With five defaults,
                        ' ReDim Preserve to upper bound 5 gives six slots, and the new extension
                        ' goes into slot 5.
                        If Array.IndexOf(_ExtList, _Str) = -1 Then
                            ReDim Preserve _ExtList(_ExtList.Length)
                            _ExtList(_ExtList.Length - 1) = _Str
                        End If
                    Next
                End If
            Catch ex As Exception
                _SPIEnb = False
            End Try
            ReDim _SPIExtList(0)
            _SPIExtList(0) = ""
            ' _ReadIni later replaces this with the saved CurDir, but only if that folder still
            ' exists.
            _CurDir = _MyPath
            _SvFile = _MyPath & "\SaveFile.jpg"

            ' Blocks until the main form closes; anything that escapes it ends up in the outer
            ' Catch.
            Application.Run(_FormMain)
        Catch ex As Exception
            _LogOut(ex)
        End Try

    End Sub

    '============================================

    Public Sub _OutIni()

        Try

            ' False overwrites the file on each call, so it holds only the current state.
            Using _Writer As New IO.StreamWriter(Application.StartupPath & "\IxveRio.txt", False, System.Text.Encoding.GetEncoding(932))

                With _Writer

                    .WriteLine("X=" & _FormMain.Location.X.ToString)
                    .WriteLine("Y=" & _FormMain.Location.Y.ToString)
                    .WriteLine("W=" & _FormMain.Width.ToString)
                    .WriteLine("H=" & _FormMain.Height.ToString)
                    .WriteLine("OutW=" & _FormMain._UD_OutW.Value.ToString)
                    .WriteLine("OutH=" & _FormMain._UD_OutH.Value.ToString)
                    .WriteLine("DivV=" & _FormMain._UD_DivV.Value.ToString)
                    .WriteLine("DivH=" & _FormMain._UD_DivH.Value.ToString)

                    ' _ReadIni maps the numbers 1 to 5 back to the same radio buttons. If none is
                    ' checked, no OutFmt line is written and the form keeps its designer choice on
                    ' the next start.
                    If _FormMain._RB_JPG.Checked Then
                        .WriteLine("OutFmt=1")
                    ElseIf _FormMain._RB_BMP.Checked Then
                        .WriteLine("OutFmt=2")
                    ElseIf _FormMain._RB_GIF.Checked Then
                        .WriteLine("OutFmt=3")
                    ElseIf _FormMain._RB_PNG.Checked Then
                        .WriteLine("OutFmt=4")
                    ElseIf _FormMain._RB_ClpBd.Checked Then
                        .WriteLine("OutFmt=5")
                    End If

                    ' Key spellings must match the Case labels in _ReadIni exactly, or those
                    ' values are skipped on reading.
                    .WriteLine("Virtical Layout=" & _PB_V.ToString)
                    .WriteLine("Splitter1 Pos=" & _Spl1Pos.ToString)
                    .WriteLine("Splitter7 Pos Horizontal=" & _Spl7PosH.ToString)
                    .WriteLine("Splitter7 Pos Virtical=" & _Spl7PosV.ToString)
                    .WriteLine("CurDir=" & _FormMain._DirTV.OzSelectedDirectory)
                    .WriteLine("SelectionColor=" & _FormMain._B_Color.BackColor.ToArgb.ToString)

                    ' _ReadIni takes every line after [Files] as a cell, so this section must stay
                    ' last in the file.
                    If _MaxPos > 0 Then

                        .WriteLine("[Files]")

                        For _Loop As Integer = 0 To _MaxPos - 1

                            ' Throws if _MaxPos exceeds _Cells.Count. The Catch logs it, and the
                            ' Using still closes the file with the lines already written.
                            _TmpCell = _Cells(_Loop)
                            ' A cell at 10,20 sized 300 by 200 gives "10,20,300,200;", then _Rot,
                            ' ";" and the path. The path comes last because _ReadIni splits into
                            ' at most three parts, so a ';' inside the path survives.
                            .WriteLine(_TmpCell._Rct.X.ToString & "," & _
                                       _TmpCell._Rct.Y.ToString & "," & _
                                       _TmpCell._Rct.Width.ToString & "," & _
                                       _TmpCell._Rct.Height.ToString & ";" & _
                                       _TmpCell._Rot & ";" & _
                                       _TmpCell._File)

                        Next

                    End If

                End With

            End Using

        Catch ex As Exception
            _LogOut(ex)
        End Try

    End Sub

    '=============================================

    Public Sub _ReadIni()

        Try

            Dim _IniFile As String = Application.StartupPath & "\IxveRio.txt"

            ' Without a settings file the designer's layout stands; _PB_V follows it.
            _PB_V = _FormMain._RB_Lay_V.Checked

            If IO.File.Exists(_IniFile) Then

                ' Reads the file _OutIni writes, with the same keys and code page.
                Using _Reader As New IO.StreamReader(_IniFile, System.Text.Encoding.GetEncoding(932))

                    Dim _InFiles As Boolean = False

                    With _FormMain

                        Do While _Reader.Peek() > -1

                            Dim _Line As String = _Reader.ReadLine

                            ' Once [Files] has been seen, each later line is treated as a cell,
                            ' even a key=value line.
                            If _InFiles Then

                                ' One cell a line: "X,Y,Width,Height;Rot;File".
                                Dim _Parts() As String = _Line.Split(New Char() {";"c}, 3)
                                Dim _Nums() As String = _Parts(0).Split(","c)
                                ' Assigning Nothing to a structure resets every field to its
                                ' default, so each line starts from an empty cell and nothing
                                ' carries over from the last one. _Image is not set here.
                                Dim _RdCell As _Cell = Nothing
                                _RdCell._Rct = New Rectangle(CInt(_Nums(0)), CInt(_Nums(1)), CInt(_Nums(2)), CInt(_Nums(3)))
                                _RdCell._Rot = _Parts(1)
                                _RdCell._File = _Parts(2)
                                ' If the picture is gone, the cell is still added, with _Width and
                                ' _Height left at 0.
                                If IO.File.Exists(_RdCell._File) Then
                                    ' Only the size is needed, so the copy is disposed at once. A
                                    ' file that cannot be decoded throws and ends the whole read
                                    ' through the Catch.
                                    Using _Bmp As Bitmap = _Read_BMP(_RdCell._File)
                                        _RdCell._Width = _Bmp.Width
                                        _RdCell._Height = _Bmp.Height
                                    End Using
                                End If
                                _Cells.Add(_RdCell)

                            ElseIf _Line = "[Files]" Then

                                _InFiles = True
                                ' Clearing here makes the saved cells replace any already in the
                                ' list instead of being appended to them.
                                _Cells.Clear()

                            Else

                                ' Splitting at the first '=' only keeps values that contain '='
                                ' whole, such as a folder path. Keys that match no Case are
                                ' skipped.
                                Dim _Kv() As String = _Line.Split(New Char() {"="c}, 2)

                                Select Case _Kv(0)
                                    Case "X" : .Left = CInt(_Kv(1))
                                    Case "Y" : .Top = CInt(_Kv(1))
                                    Case "W" : .Width = CInt(_Kv(1))
                                    Case "H" : .Height = CInt(_Kv(1))
                                    ' A NumericUpDown throws when given a value outside its
                                    ' Minimum and Maximum, and that ends the read at this line.
                                    Case "OutW" : ._UD_OutW.Value = CDec(_Kv(1))
                                    Case "OutH" : ._UD_OutH.Value = CDec(_Kv(1))
                                    Case "DivV" : ._UD_DivV.Value = CDec(_Kv(1))
                                    Case "DivH" : ._UD_DivH.Value = CDec(_Kv(1))
                                    Case "OutFmt"
                                        ' Numbered 1 to 5 in the order _OutIni writes them.
                                        Dim _Fmt() As RadioButton = {._RB_JPG, ._RB_BMP, ._RB_GIF, ._RB_PNG, ._RB_ClpBd}
                                        ' For example, OutFmt=3 gives index 2, which is _RB_GIF. A
                                        ' number outside 1 to 5 throws and is logged.
                                        _Fmt(CInt(_Kv(1)) - 1).Checked = True
                                    Case "Virtical Layout" : _PB_V = CBool(_Kv(1))
                                    Case "Splitter1 Pos" : _Spl1Pos = CInt(_Kv(1))
                                    Case "Splitter7 Pos Horizontal" : _Spl7PosH = CInt(_Kv(1))
                                    Case "Splitter7 Pos Virtical" : _Spl7PosV = CInt(_Kv(1))
                                    Case "CurDir" : If IO.Directory.Exists(_Kv(1)) Then _CurDir = _Kv(1)
                                    Case "SelectionColor"
                                        ._B_Color.BackColor = Color.FromArgb(CInt(_Kv(1)))
                                        ._PB2.OzSelectedRectangleColor = ._B_Color.BackColor
                                End Select

                            End If

                        Loop

                        ' The layout and splitters are set once all their values are read.
                        If _PB_V Then ._RB_Lay_V.Checked = True Else ._RB_Lay_H.Checked = True
                        ' In a SplitContainer, Horizontal orientation stacks the panels top and
                        ' bottom, and the vertical layout uses that.
                        ._SC07.Orientation = If(_PB_V, Orientation.Horizontal, Orientation.Vertical)
                        ' The distance is set after the orientation because it is measured along
                        ' the axis the orientation selects; in the other order, the saved value
                        ' would be applied to the wrong axis.
                        ._SC07.SplitterDistance = If(_PB_V, _Spl7PosV, _Spl7PosH)
                        ._SC01.SplitterDistance = _Spl1Pos

                    End With

                End Using

            End If

            ' Handlers wait for this flag; the folder is selected after it, so the thumbnails are listed.
            _IniDone = True
            _FormMain._DirTV.OzSelectedDirectory = _CurDir

        Catch ex As Exception
            ' Set here too, so a damaged file cannot leave every handler waiting.
            _IniDone = True
            _LogOut(ex)
        End Try

    End Sub

    '=============================================

    Public Sub _Wrt_Mrg()

        Try

            If _FormMain._RB_ClpBd.Checked Then

                ' Passing True keeps the bitmap on the clipboard after the program exits.
                Clipboard.SetDataObject(_OutBMP, True)
                _FormMain._StsMsg.Text = "クリップボードに出力しました"

            Else

                If _FormMain._RB_JPG.Checked Then
                    ' Only the extension changes: with SaveFile.jpg and PNG selected, the dialog
                    ' opens on SaveFile.png in the same folder.
                    _SvFile = IO.Path.GetDirectoryName(_SvFile) & "\" & IO.Path.GetFileNameWithoutExtension(_SvFile) & ".jpg"
                ElseIf _FormMain._RB_BMP.Checked Then
                    _SvFile = IO.Path.GetDirectoryName(_SvFile) & "\" & IO.Path.GetFileNameWithoutExtension(_SvFile) & ".bmp"
                ElseIf _FormMain._RB_GIF.Checked Then
                    _SvFile = IO.Path.GetDirectoryName(_SvFile) & "\" & IO.Path.GetFileNameWithoutExtension(_SvFile) & ".gif"
                ElseIf _FormMain._RB_PNG.Checked Then
                    _SvFile = IO.Path.GetDirectoryName(_SvFile) & "\" & IO.Path.GetFileNameWithoutExtension(_SvFile) & ".png"
                End If

                _FormMain._SavFDlg.FileName = _SvFile

                ' On Cancel nothing is written, and _SvFile keeps the rewritten name.
                If _FormMain._SavFDlg.ShowDialog = DialogResult.OK Then

                    _SvFile = _FormMain._SavFDlg.FileName

                    If _FormMain._RB_JPG.Checked Then

                        Dim prm As New EncoderParameters(1)

                        ' The quality comes from the up-down's text, so 85 shown on the control
                        ' becomes an Encoder.Quality of 85. Text that is not a number throws and
                        ' is logged.
                        prm.Param(0) = New EncoderParameter(Encoder.Quality, CType(_FormMain._UD_Qrty.Text, Integer))

                        ' The JPEG encoder is found by MIME type because a quality parameter can
                        ' only be passed through the Save overload that takes an ImageCodecInfo.
                        For Each ie As ImageCodecInfo In ImageCodecInfo.GetImageEncoders()
                            If ie.MimeType = "image/jpeg" Then
                                _OutBMP.Save(_SvFile, ie, prm)
                                Exit For
                            End If
                        Next

                    ElseIf _FormMain._RB_BMP.Checked Then

                        _OutBMP.Save(_SvFile, ImageFormat.Bmp)

                    ElseIf _FormMain._RB_GIF.Checked Then

                        _OutBMP.Save(_SvFile, ImageFormat.Gif)

                    ElseIf _FormMain._RB_PNG.Checked Then

                        _OutBMP.Save(_SvFile, ImageFormat.Png)

                    End If

                    ' Reached after any of the four file branches once Save has returned without
                    ' throwing.
                    _FormMain._StsMsg.Text = "出力しました"

                End If

            End If

        Catch ex As Exception
            _LogOut(ex)
        End Try

    End Sub
    Public Sub _Make_ClpBd()

        Try

            ' Clipboard.GetImage returns Nothing when the clipboard holds no image, and the next
            ' check handles that. Using accepts Nothing and then disposes nothing.
            Using _Img As Image = Clipboard.GetImage

                If _Img Is Nothing Then

                    _FormMain._StsMsg.Text = "クリップボードに画像がありません"

                    Exit Sub

                End If

                ' The picture is redrawn at its own size onto a new bitmap, and that bitmap is
                ' what gets saved. ClipBoard.bmp in the startup folder is overwritten on each
                ' call.
                Using _Bmp As New Bitmap(_Img.Width, _Img.Height)

                    Using _Grp As Graphics = Graphics.FromImage(_Bmp)

                        _Grp.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                        _Grp.DrawImage(_Img, 0, 0, _Img.Width, _Img.Height)
                        ' GetFullPath turns the "\" into this system's separator, which Save needs.
                        _Bmp.Save(IO.Path.GetFullPath(_MyPath & "\ClipBoard.bmp"), System.Drawing.Imaging.ImageFormat.Bmp)

                    End Using

                End Using

            End Using

        Catch ex As Exception
            _LogOut(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Reads a picture through a stream into a new bitmap, so the file is not held open.
    ''' </summary>
    Public Function _Read_BMP(ByVal _File As String) As Bitmap

        Using _Fs As New IO.FileStream(_File, IO.FileMode.Open, IO.FileAccess.Read), _Img As Image = Image.FromStream(_Fs)
            ' The copy must be made before the Using ends, because an Image from FromStream needs
            ' its stream open for its whole life, and the new Bitmap does not. Errors such as a
            ' missing or unreadable file are not caught here and reach the caller.
            Return New Bitmap(_Img)
        End Using

    End Function

    Public Sub _LogOut(ByVal _OutEx As Exception)

        ' Trace.WriteLine also runs in a release build, so an exception passed here reaches the
        ' trace listeners there too.
        Trace.WriteLine(_OutEx.ToString)

    End Sub

    ''' <summary>
    ''' Raster-operation code for BitBlt that copies the source rectangle straight to the
    ''' destination.
    ''' </summary>
    Public Const SRCCOPY As Integer = &HCC0020
    ''' <summary>
    ''' Message sent with SendMessage that turns a window's redrawing off or on through wParam.
    ''' </summary>
    Private Const WM_SETREDRAW As Int32 = &HB

#Region "API定義"

    Declare Function DeleteObject Lib "gdi32.dll" (ByVal hObject As IntPtr) As Integer

    ''' <summary>
    ''' The A aliases select the ANSI entry points, so the file name and WIN32_FIND_DATA's fixed
    ''' strings are marshalled as single-byte text. Search handles are kept as Integer.
    ''' </summary>
    Public Declare Function FindFirstFile Lib "kernel32.dll" Alias "FindFirstFileA" (ByVal FileName As String, ByRef FindFileData As WIN32_FIND_DATA) As Integer
    Public Declare Function FindNextFile Lib "kernel32.dll" Alias "FindNextFileA" (ByVal hFindFile As Integer, ByRef FindFileData As WIN32_FIND_DATA) As Integer
    Public Declare Function FindClose Lib "kernel32.dll" Alias "FindClose" (ByVal hFindFile As Integer) As Integer

    ' ファイル関連の宣言
    Public Const INVALID_HANDLE_VALUE = -1
    Public Const MAX_PATH = 260S

    ' 戻り値 ファイルハンドル
    ' 引数   lpFileName             - ファイル名
    '        dwDesiredAccess        - アクセスモード
    '        dwShareMode            - 共有モード
    '        lpSecurityAttributes   - セキュリティ属性
    '        dwCreationDisposition  - 作成方法
    '        dwFlagsAndAttributes   - ファイル属性
    '        hTemplateFile          - テンプレートファイルのハンドル
    Public Declare Function CreateFile Lib "kernel32.dll" Alias "CreateFileA" (ByVal FileName As String, ByVal desiredAccess As Integer, ByVal ShareMode As Integer, ByVal SecurityAtributes As Integer, ByVal CreateDisposition As Integer, ByVal FlagsAndAttributes As Integer, ByVal TemplateFile As Integer) As Integer

    ' アクセスモード
    Public Const GENERIC_READ = &H80000000
    Public Const GENERIC_WRITE = &H40000000

    ' 共有モード
    Public Const FILE_SHARE_READ = &H1
    Public Const FILE_SHARE_WRITE = &H2

    ' ファイルマップオブジェクトの宣言
    ' 戻り値 ハンドル
    ' 引数   Handle      - CreateFileの戻り値 または -1
    '        Attrib      - セキュリティ属性
    '        Protect     - 保護属性
    '        MaxSizeHigh - 最大サイズ上位32ビット
    '        MaxSizeLow  - 最大サイズ下位32ビット
    '        _Name       - オブジェクト名
    Public Declare Function CreateFileMapping Lib "kernel32.dll" Alias "CreateFileMappingA" (ByVal hFile As Integer, ByVal FileMapingAttributes As Integer, ByVal Protect As Integer, ByVal MaximumSizeHight As Integer, ByVal MaximumSizeLow As Integer, ByVal _Name As String) As Integer

    ' LPSECURITY_ATTRIBUTES
    Public Structure SECURITY_ATTRIBUTES
        Dim nLength As Integer
        Dim lpSecurityDescriptor As Integer
        Dim bInheritHandle As Integer
    End Structure

    ' プロテクトモード
    Public Const PAGE_READONLY = &H2
    Public Const PAGE_READWRITE = &H4
    Public Const PAGE_WRITECOPY = &H8

    ' SEC
    Public Const SEC_COMMIT = &H8000000
    Public Const SEC_IMAGE = &H1000000
    Public Const SEC_NOCACHE = &H10000000
    Public Const SEC_RESERVE = &H4000000

    ' 戻り値 ポインタ
    ' 引数   Handle で指定された Mapping Object
    '        DesiredAccess アクセスモード
    '        FileOffset から始まる MapSize バイトを Map
    Public Declare Function MapViewOfFile Lib "kernel32.dll" (ByVal hFileMappingObject As Integer, ByVal DesiredAccess As Integer, ByVal FileOffsetHigh As Integer, ByVal FileOffsetLow As Integer, ByVal NumberOfBytesToMap As Integer) As IntPtr

    ' アクセスモード
    Public Const FILE_MAP_COPY = &H1
    Public Const FILE_MAP_WRITE = &H2
    Public Const FILE_MAP_READ = &H4
    Public Const FILE_MAP_ALL_ACCESS = &HF001F

    ' 戻り値 成功ならば非ゼロが返る
    ' 引数   Handle で指定された View を解放
    Public Declare Function UnmapViewOfFile Lib "kernel32.dll" (ByVal BaseAddress As IntPtr) As Integer

    ' 戻り値 成功ならば非ゼロが返る
    ' 引数   Objet を解放
    Public Declare Function CloseHandle Lib "kernel32.dll" (ByVal hObject As Integer) As Integer

    ' FILETIME
    Public Structure FILETIME
        Dim dwLowDateTime As Integer
        Dim dwHighDateTime As Integer
    End Structure

    ' WIN32_FIND_DATA
    Public Structure WIN32_FIND_DATA
        ''' <summary>
        ''' Fields are marshalled in declaration order, so their order and sizes must follow the
        ''' native WIN32_FIND_DATA layout. Each FILETIME holds its low 32 bits before its high 32
        ''' bits.
        ''' </summary>
        Dim dwFileAttributes As Integer
        Dim ftCreationTime As FILETIME
        Dim ftLastAccessTime As FILETIME
        Dim ftLastWriteTime As FILETIME
        Dim nFileSizeHigh As Integer
        Dim nFIleSizeLow As Integer
        Dim dwReserved0 As Integer
        Dim dwReserved1 As Integer
        ''' <summary>
        ''' cFileName is a fixed buffer of MAX_PATH characters and cAlternate one of 14, matching
        ''' the native structure's sizes.
        ''' </summary>
        <VBFixedString(MAX_PATH), _
         Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=MAX_PATH)> _
        Dim cFileName As String
        <VBFixedString(14), _
         Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=14)> _
        Dim cAlternate As String
    End Structure

    ' ファイル属性
    Public Const CREATE_NEW = 1
    Public Const CREATE_ALWAYS = 2
    Public Const OPEN_EXISTING = 3
    Public Const OPEN_ALWAYS = 4
    Public Const TRUNCATE_EXSTING = 5
    Public Const FILE_ATTRIBUTE_ARCHIVE = &H20
    Public Const FILE_ATTRIBUTE_HIDDEN = &H2
    Public Const FILE_ATTRIBUTE_NORMAL = &H80
    Public Const FILE_ATTRIBUTE_OFFLINE = &H1000
    Public Const FILE_ATTRIBUTE_READONLY = &H1
    Public Const FILE_ATTRIBUTE_SYSTEM = &H4
    Public Const FILE_ATTRIBUTE_TEMPORARY = &H100
    Public Const FILE_ATTRIBUTE_COMPRESSED = &H800S
    Public Const FILE_ATTRIBUTE_DIRECTORY = &H10S

    Public Const FILE_FLAG_WRITE_THROUGH = &H80000000
    Public Const FILE_FLAG_OVERLAPPED = &H40000000
    Public Const FILE_FLAG_NO_BUFFERING = &H20000000
    Public Const FILE_FLAG_RANDOM_ACCESS = &H10000000
    Public Const FILE_FLAG_SEQUENTIAL_SCAN = &H8000000
    Public Const FILE_FLAG_DELETE_ON = &H4000000
    Public Const FILE_FLAG_POSIX_SEMANTICS = &H1000000
    Public Const FILE_FLAG_OPEN_REPARSE_POINT = &H200000
    Public Const FILE_FLAG_OPEN_NO_CALL = &H100000

    Declare Function GetDC Lib "user32.dll" Alias "GetDC" (ByVal hwnd As IntPtr) As IntPtr

    Declare Function BitBlt Lib "gdi32.dll" Alias "BitBlt" (ByVal hDestDC As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hSrcDC As IntPtr, ByVal xSrc As Integer, ByVal ySrc As Integer, ByVal dwRop As Integer) As Integer

    Declare Function ReleaseDC Lib "user32.dll" Alias "ReleaseDC" (ByVal hwnd As IntPtr, ByVal hdc As IntPtr) As IntPtr

    ''' <summary>
    ''' Takes the window as a HandleRef, which keeps the owning object from being collected until
    ''' the call returns.
    ''' </summary>
    <Runtime.InteropServices.DllImport("user32.dll")> _
    Public Function SendMessage(ByVal hWnd As System.Runtime.InteropServices.HandleRef, ByVal msg As Int32, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    End Function

    Public Const SHGFI_SMALLICON As Integer = &H1 '/* get small icon */
    Public Const SHGFI_LARGEICON As Integer = &H0
    Public Const SHGFI_DISPLAYNAME As Integer = &H200 '/* get display name */
    Public Const SHGFI_ICON As Integer = &H100 '/* get icon */
    Public Const SHGFI_TYPENAME As Integer = &H400 '   /* get type name */
    Public Const SHGFI_OPENICON As Integer = &H2 '/* get open icon */
    Public Structure SHFILEINFO
        ''' <summary>
        ''' The field order and the fixed string sizes, MAX_PATH for the display name and 80 for the
        ''' type name, follow the native SHFILEINFO layout that the SHGFI flags above go with.
        ''' </summary>
        Public hIcon As IntPtr
        Public iIcon As Integer
        Public dwAttributes As Integer
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=MAX_PATH)> Public szDisplayName As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=80)> Public szTypeName As String
    End Structure

#End Region

#Region "構造体"

    ''' <summary>
    ''' A value type: _Cells(i) returns a copy, so a caller who changes a cell must assign the
    ''' edited copy back to _Cells(i). _Rct, the _Rot string and _File are saved by _OutIni and read
    ''' back by _ReadIni. _Width and _Height are the source picture's pixel size, which _ReadIni
    ''' fills only when the file exists.
    ''' </summary>
    Public Structure _Cell

        Public _File As String
        Public _Image As Bitmap
        Public _Width As Integer
        Public _Height As Integer
        Public _Rct As Rectangle
        Public _Rot As String

    End Structure

#End Region

#Region "デリゲート"

    Public Delegate Sub _Delegate()
    Public Delegate Sub _RctDelegate(ByVal _Opt As Rectangle)
    Public Delegate Sub _IntDelegate(ByVal _Opt As Integer)
    Public Delegate Sub _TxtDelegate(ByVal _Opt As String)

#End Region

End Module
