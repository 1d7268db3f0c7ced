' Handles the main form's events for a tool that places image files into a grid of cells shown as
' one output bitmap. Load sets control defaults; Shown then reads settings, builds the grid and
' selects the first list entry, and closing saves settings. Files dropped on the selection list,
' the grid preview _PB1 or the cell editor _PB2 go through _Drop_File and _Set_Cell. Clicks and
' list selection move the current cell (_CurPos, _WkCell), and rotation or crop edits are stored
' back into _Cells and redrawn with _Make_PB1. The flags _IniDone, _NoWk, _NoResize and _InMakList
' hold handlers back until setup is done, or while a redraw, a window resize or a folder relisting
' is in progress.
Imports System
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Windows.Forms

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "イベント処理"

#Region "フォームイベント"
    ''' <summary>
    ''' Sets control options and layout defaults before the form is shown; the saved settings are
    ''' read afterwards, in Me_Shown.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles MyBase.Load
        Try
            '### フォーム読込時 ###
            '■フォーム・コントロール設定
            Me.Text = _VerStr                           'Version
            _PB1.AllowDrop = True                       'ドラッグアンドするか #_PB1# 
            _PB1.OzAllowMenu = False                    'コンテキストメニューは無し #_PB1# 
            _PB1.OzAllowWheel = False                   'マウスホイールは無し #_PB1# 
            _PB2.AllowDrop = True                       'ドラッグアンドするか #_PB2# 
            _PB2.OzAllowMenu = False                    'コンテキストメニューは無し #_PB2# 
            _PB2.OzAllowWheel = False                   'マウスホイールは無し #_PB2# 

            '■グローバル変数初期値設定
            _OutW = _PB1.Width                          '出力幅・高さ 
            _OutH = _PB1.Height                         '
            _OutBMP = New Bitmap(_OutW, _OutH)          '出力結果 Bitmap
            _SC01.SplitterDistance = 180                '水平0 =フォーム:出力部分/ファイル部分
            _SC02.SplitterDistance = 260                '水平1
            _SC03.SplitterDistance = 185                '水平2
            _SC04.SplitterDistance = 210                '水平3
            _SC05.SplitterDistance = 160                '垂直1 =選択リスト/設定リスト部分
            _SC06.SplitterDistance = 155                '垂直2
            _SC07.SplitterDistance = 290                '水平4

            ' These remembered splitter positions are what Me_ResizeEnd and _RB_Layout_Changed put
            ' back; _SC07 keeps one value for each layout orientation.
            _Spl1Pos = _SC01.SplitterDistance           '水平0の値を記録
            _Spl7PosH = _SC07.SplitterDistance          '水平4値
            ' The vertical-layout position starts at 60% of the container width, for example 300
            ' for a width of 500.
            _Spl7PosV = _SC07.Width * 0.6
            ' The first two characters of the current folder give the drive, for example "C:" from
            ' "C:\Images".
            _DirTV.OzSelectedDrive = _CurDir.Substring(0, 2)
            _DirTV.OzSelectedDirectory = _CurDir        '初期表示フォルダをカレントフォルダに


            _StsMsg.Text = "Message"
            _L_CurFile.Text = "CurrentFile"
            _Sts.Refresh()
        Catch ex As Exception
            _LogOut(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Reads saved settings, rebuilds the grid with _Chg_Div and resets the current cell to the
    ''' first one.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles Me.Shown
        Try
            '###フォーム表示後###

            '■各コントロールは、ここでアクティブにする

            _ReadIni()
            _Chg_Div()
            _CurPos = 0
            _CurRow = 0
            _CurCol = 0
            ' Selecting entry 0 raises _SelLB_IndexChanged, which loads the first cell into the
            ' pictures; with an empty list nothing is selected.
            If _SelLB.Items.Count > 0 Then
                _SelLB.SelectedIndex = 0
            End If

        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' While the user drags the window edge, _NoResize stops the splitter handlers from recording
    ''' the distances the resize produces.
    ''' </summary>
    Private Sub Me_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles Me.ResizeBegin
        Try
            _NoResize = True
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' After the drag the remembered splitter distances are put back so the panes keep their sizes,
    ''' and _Chg_PB1_Size fits the preview; the flag is cleared last so these assignments are not
    ''' recorded as user moves.
    ''' </summary>
    Private Sub Me_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles Me.ResizeEnd
        Try
            _SC01.SplitterDistance = _Spl1Pos
            If _PB_V Then
                _SC07.SplitterDistance = _Spl7PosV
            Else
                _SC07.SplitterDistance = _Spl7PosH
            End If
            _Chg_PB1_Size()
            _NoResize = False
        Catch ex As Exception
            _LogOut(ex)
        End Try

    End Sub

    ''' <summary>
    ''' _AbtDist is set before the settings are written; _B_End_Click also writes them before
    ''' calling Close, which raises this event as well.
    ''' </summary>
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
    Handles Me.FormClosing
        Try
            _AbtDist = True
            _OutIni()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

#End Region

#Region "スプリッター"
    ''' <summary>
    ''' Records _SC01's position only after setup and outside a window resize, so restored distances
    ''' are not saved as user moves.
    ''' </summary>
    Private Sub _SC01_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) _
    Handles _SC01.SplitterMoved
        Try
            If _IniDone = False OrElse _NoResize = True Then Return
            _Spl1Pos = _SC01.SplitterDistance
        Catch ex As Exception
            _LogOut(ex)
        End Try

    End Sub

    ''' <summary>
    ''' _SC07 keeps separate remembered positions for the vertical and horizontal layouts; _PB_V
    ''' chooses which one a move updates.
    ''' </summary>
    Private Sub _SC07_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) _
    Handles _SC07.SplitterMoved
        Try
            If _IniDone = False OrElse _NoResize = True Then Return
            If _PB_V Then
                _Spl7PosV = _SC07.SplitterDistance
            Else
                _Spl7PosH = _SC07.SplitterDistance
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "ボタン"
    Private Sub _B_Wrt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles _B_Wrt.Click
        Try
            _Wrt_Mrg()
        Catch ex As Exception
            _LogOut(ex)
        End Try

    End Sub

    Private Sub _B_End_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles _B_End.Click
        Try
            _OutIni()
            Me.Close()
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The dialog opens on the button's current colour; on OK the same colour tints the button and
    ''' becomes _PB2's selection rectangle colour.
    ''' </summary>
    Private Sub _B_Color_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles _B_Color.Click
        Try
            _ColDlg.Color = _B_Color.BackColor
            If _ColDlg.ShowDialog() = DialogResult.OK Then
                _B_Color.BackColor = _ColDlg.Color
                _PB2.OzSelectedRectangleColor = _ColDlg.Color
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the whole job: empties the list and cells, returns to a 1 x 1 grid, zeroes the crop
    ''' values, clears rotation and both pictures.
    ''' </summary>
    Private Sub _B_Clr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles _B_Clr.Click
        Try
            '■登録された選択リスト・セルデータを削除

            _SelLB.Items.Clear()
            ' The grid is rebuilt after _Cells is emptied: by the spin boxes' ValueChanged
            ' handlers, and by _Chg_Div for a 1 x 1 grid, whose boxes do not change. Zero crop
            ' sizes are ignored by the rectangle handler.
            _WkCell = Nothing
            _Cells.Clear()
            _PB1.OzImageFile = ""

            _UD_DivH.Value = 1
            _UD_DivV.Value = 1
            _Chg_Div()
            _UD_RctX.Value = 0
            _UD_RctY.Value = 0
            _UD_RctW.Value = 0
            _UD_RctH.Value = 0

            _RB_NoRot.Checked = True
            _PB2.OzImageFile = ""
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

#End Region

#Region "ディレクトリツリー"
    ''' <summary>
    ''' _InMakList blocks re-entry while the file list is being rebuilt, and is cleared in the Catch
    ''' too so a failure does not leave later folder changes ignored.
    ''' </summary>
    Private Sub _DirTV_Changed(ByVal sender As System.Object, ByVal e As OzDirTV.OzDirectoryChangedEventArgs) _
    Handles _DirTV.OzDirectoryChanged
        Try
            If _IniDone = False OrElse _InMakList = True Then Return

            _InMakList = True
            If Directory.Exists(e.SelectedDirectory) Then
                _CurDir = e.SelectedDirectory
                ' A drive root arrives as two characters such as "D:"; the backslash makes it the
                ' root folder rather than the drive's current folder.
                If _CurDir.Length = 2 Then
                    _CurDir = _CurDir & "\"
                End If
                _FileLV.OzDirectory = _CurDir
            End If
            _InMakList = False
        Catch ex As Exception
            _InMakList = False
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "リストビュー"
    ''' <summary>
    ''' Starts a drag of the first selected file as a FileDrop holding its full path, the data the
    ''' DragEnter handlers of _SelLB, _PB1 and _PB2 accept; copy or move is offered to the target.
    ''' </summary>
    Private Sub _FileLV_ItemDrag(ByVal sender As Object, ByVal e As ItemDragEventArgs) _
    Handles _FileLV.ItemDrag
        Try
            Dim Files(0) As String              'ファイル(複数可)

            '■ディレクトリ表示時は、そのフォルダ以下をドラッグとすると
            '  他アプリ(エクスプローラーなど)へドロップされてしまうので。

            Files(0) = _CurDir & "\" & _FileLV.Items(_FileLV.SelectedIndices(0)).Text
            Dim changeData As New DataObject _
    (DataFormats.FileDrop, Files)             'Filesをファイルドロップでセット
            _FileLV.DoDragDrop(changeData, DragDropEffects.Copy Or DragDropEffects.Move)   'Copy可にしてDragDropを呼び出す
        Catch ex As Exception
            _LogOut(ex)
        End Try


    End Sub

    ''' <summary>
    ''' Caches the full paths of the listed folder's files; _SelLB_IndexChanged uses their positions
    ''' as list-view item indexes, so their order must match the items.
    ''' </summary>
    Private Sub _FileLV_Completed(ByVal sender As Object, ByVal e As OzTNLV.OzMakeListViewCompletedEventArgs) _
    Handles _FileLV.OzMakeListViewCompleted
        Try
            _Files = e.AllFiles
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region

#Region "選択リスト"

    '_SelLB.SelectedIndexChanged
    Private Sub _SelLB_IndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles _SelLB.SelectedIndexChanged

        Dim wkDir As String
        Dim wkFI As Integer
        Try
            ' Makes the selected entry the current cell; row and column follow from the column
            ' count, for example entry 5 with _MaxCol 3 is row 1, column 2.
            _CurPos = _SelLB.SelectedIndex          '現在位置
            _CurRow = _CurPos \ _MaxCol             '現在の行(MaxCol個で1行,列は3)
            _CurCol = _CurPos Mod _MaxCol           ' _Cells(_CurPos)で直接参照

            ' _WkCell becomes the cell that the rotation, rectangle and drop handlers edit and
            ' then store back at _CurPos.
            _WkCell = _Cells(_CurPos)

            '■ファイル選択表示
            If Not (_WkCell._File = "") Then
                wkDir = Path.GetDirectoryName(_WkCell._File)    '該当ファイルのディレクトリ
                ' Paths are compared without regard to case; when the file lies in another folder,
                ' the tree and _CurDir move there.
                If (Not (wkDir.ToLower = _CurDir.ToLower)) Then
                    _DirTV.OzSelectedDirectory = wkDir
                    _CurDir = wkDir
                End If
                If (Not (_Files Is Nothing)) Then
                    ' IndexOf needs the same full path, including case, as the cached array; a
                    ' result of -1 leaves the list-view selection as it is.
                    wkFI = Array.IndexOf(_Files, _WkCell._File)
                    If wkFI > -1 Then
                        _FileLV.Items(wkFI).Selected = True
                    End If
                End If
            End If
            ' When _NoWk is already set, for example while _PB1_MouseUp moves the selection after
            ' drawing the grid itself, both redraws are skipped; otherwise the flag is held so
            ' handlers the redraws set off do not redraw again.
            If _NoWk Then Exit Try
            _NoWk = True

            _Make_PB1(False, _CurPos)               '一覧イメージ表示
            _Set_PB2(_CurPos, _Cells(_CurPos))      '設定部分イメージ表示

            _NoWk = False
        Catch ex As Exception
            _LogOut(ex)
        Finally

        End Try
    End Sub

    Private Sub _SelLB_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) _
    Handles _SelLB.DragEnter
        Try
            '■ドラッグアンドドロップ可能としたいコントロールで必要な処理
            If e.Data.GetDataPresent _
            (DataFormats.FileDrop) Then
                ' Only file drops are accepted; any other data shows the no-drop cursor.
                e.Effect = DragDropEffects.Copy     'コントロールへドロップ許可
            Else
                e.Effect = DragDropEffects.None     'ドロップを許可しない
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Private Sub _SelLB_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) _
    Handles _SelLB.DragDrop
        Try
            ' _Drop_File returns an empty string when the drop holds no usable file, and then
            ' nothing changes.
            Dim wkFile As String = _Drop_File(e)
            If wkFile = "" Then Exit Try
            ' The entry under the drop point takes the file; below the last entry, the current cell.
            Dim wkIdx As Integer = _SelLB.IndexFromPoint(_SelLB.PointToClient(New Point(e.X, e.Y)))
            ' The drop point arrives in screen coordinates and is converted before the hit test; a
            ' point on no entry gives NoMatches.
            If wkIdx = ListBox.NoMatches Then wkIdx = _CurPos
            _Set_Cell(wkIdx, wkFile)
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

#End Region

#Region "ラジオボタン"
    Private Sub _RB_Rot_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles _RB_RotR.CheckedChanged, _RB_RotL.CheckedChanged, _
            _RB_NoRot.CheckedChanged

        Try
            ' Each of the three buttons raises CheckedChanged when cleared as well as when
            ' checked; the guard keeps only the checked one, so the cell is updated once per
            ' change.
            If _IniDone = False OrElse Not CType(sender, RadioButton).Checked Then Return

            If _RB_RotR.Checked Then
                _WkCell._Rot = "R"                  '回転(-,R,L)
            ElseIf _RB_RotL.Checked Then
                _WkCell._Rot = "L"
            Else
                _WkCell._Rot = "-"
            End If
            ' The edited cell is stored back at _CurPos before the grid is redrawn.
            _Cells(_CurPos) = _WkCell
            _PrvRot = _WkCell._Rot
            ' Skipped while _NoWk is held by another handler's redraw, so the grid is not drawn
            ' twice.
            If Not _NoWk Then
                _NoWk = True
                _Make_PB1(False, _CurPos)           'イメージ--再作成
                _NoWk = False
            End If
        Catch ex As Exception
            _LogOut(ex)
        Finally

        End Try
    End Sub

#End Region

#Region "ラジオボタン（水平・垂直）"
    Private Sub _RB_Type_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles _RB_ClpBd.CheckedChanged, _RB_GIF.CheckedChanged, _
            _RB_JPG.CheckedChanged, _RB_PNG.CheckedChanged, _RB_BMP.CheckedChanged
        Try
            If Not CType(sender, RadioButton).Checked Then Return

        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Private Sub _RB_Layout_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles _RB_Lay_H.CheckedChanged, _RB_Lay_V.CheckedChanged
        Try
            If _FormMain Is Nothing OrElse _
            CType(sender, RadioButton).Checked = False Then Exit Try

            ' In the vertical layout _SC07 gets Horizontal orientation, which stacks its panels
            ' one above the other; the horizontal layout puts them side by side, and each restores
            ' its own remembered position.
            _PB_V = _RB_Lay_V.Checked
            If _PB_V Then
                _FormMain._SC07.Orientation = Orientation.Horizontal
                _FormMain._SC07.SplitterDistance = _Spl7PosV
            Else
                _FormMain._SC07.Orientation = Orientation.Vertical
                _FormMain._SC07.SplitterDistance = _Spl7PosH
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

#End Region

#Region "数値選択ボタン"
    Private Sub _UD_Changed(ByVal sender As Object, ByVal e As OzUD.ValueChangedEventArgs) _
    Handles _UD_OutW.ValueChanged, _UD_OutH.ValueChanged, _UD_DivH.ValueChanged, _
            _UD_DivV.ValueChanged
        Try
            ' Recomputes cell size and aspect from the output size and division counts, then
            ' rebuilds the grid with _Chg_Div.
            If _IniDone = False Then Return
            If CType(sender, OzUD.OzUD).Name.StartsWith("_UD_Out") Then
                _OutW = _UD_OutW.Value           '出力Bitmapサイズ(横,縦)
                _OutH = _UD_OutH.Value

            End If
            If CType(sender, OzUD.OzUD).Name.StartsWith("_UD_Div") Then
                _MaxCol = _UD_DivH.Value        '最大列数(デフォルト3)
                _MaxRow = _UD_DivV.Value        '行数(デフォルト3)
                _MaxPos = _MaxRow * _MaxCol     '最大項目数
                ' The current cell is pulled back inside a smaller grid, for example from 8 to 3
                ' when 3 x 3 becomes 2 x 2.
                If _CurPos > _MaxPos - 1 Then _CurPos = _MaxPos - 1
            End If

            ' Integer division drops the remainder: 600 x 450 over 3 x 3 gives cells of 200 x 150,
            ' and _CellAsp = 150 / 200 = 0.75 is the aspect ratio handed to _PB2.
            _OutCellW = _OutW \ _MaxCol          'セルサイズ(横,縦)
            _OutCellH = _OutH \ _MaxRow
            ' A cell side is zero when the output is smaller than its division count; then the
            ' previous ratio is kept.
            If _OutCellW <> 0 AndAlso _OutCellH <> 0 Then
                _CellAsp = _OutCellH / _OutCellW
                _PB2.OzAspectRatio = _CellAsp
            End If
            _L_CellW.Text = _OutCellW.ToString     'セルサイズプレビュー元イメージ用)
            _L_CellH.Text = _OutCellH.ToString
            _Chg_Div()
        Catch ex As Exception
            _LogOut(ex)
        End Try

    End Sub

    Private Sub _UD_Rct_Changed(ByVal sender As Object, ByVal e As OzUD.ValueChangedEventArgs) _
    Handles _UD_RctW.ValueChanged, _UD_RctH.ValueChanged, _UD_RctX.ValueChanged, _
            _UD_RctY.ValueChanged
        '■矩形アップダウンの再設定(Valueの変更)

        Try
            ' Returns before setup, without a current cell, for a zero width or height, and when
            ' all four values equal the last values recorded in their Tag, which is how changes
            ' made by this handler itself are recognised.
            If _IniDone = False OrElse _CurPos = -1 OrElse _
             _UD_RctH.Value = 0 OrElse _UD_RctW.Value = 0 OrElse _
             (_UD_RctH.Value = CDec(_UD_RctH.Tag) AndAlso _
              _UD_RctW.Value = CDec(_UD_RctW.Tag) AndAlso _
              _UD_RctX.Value = CDec(_UD_RctX.Tag) AndAlso _
              _UD_RctY.Value = CDec(_UD_RctY.Tag)) Then Return

            ' W and X are limited by the source width, H and Y by its height; for an
            ' 800-pixel-wide image a W of 1000 becomes 800. Tag is written before Value so the
            ' nested ValueChanged this raises sees the value as already recorded.
            If CType(sender, OzUD.OzUD).Name = "_UD_RctW" Then          '元データを越えないように W > X
                If _UD_RctW.Value > _WkCell._Width Then                 'sender名で処理分岐
                    _UD_RctW.Tag = _WkCell._Width.ToString
                    _UD_RctW.Value = _WkCell._Width
                End If
                _WkCell._Rct.Width = _UD_RctW.Value
                _UD_RctW.Tag = _UD_RctW.Value.ToString
            ElseIf CType(sender, OzUD.OzUD).Name = "_UD_RctH" Then      '元データを越えないように H > Y
                If _UD_RctH.Value > _WkCell._Height Then
                    _UD_RctH.Tag = _WkCell._Height.ToString
                    _UD_RctH.Value = _WkCell._Height
                End If
                _WkCell._Rct.Height = _UD_RctH.Value
                _UD_RctH.Tag = _UD_RctH.Value.ToString
            ElseIf CType(sender, OzUD.OzUD).Name = "_UD_RctX" Then      '元データを越えないように W > X
                If _UD_RctX.Value > _WkCell._Width Then
                    _UD_RctX.Tag = _WkCell._Width.ToString
                    _UD_RctX.Value = _WkCell._Width
                End If
                _WkCell._Rct.X = _UD_RctX.Value
                _UD_RctX.Tag = _UD_RctX.Value.ToString
            ElseIf CType(sender, OzUD.OzUD).Name = "_UD_RctY" Then      '元データを越えないように H > Y
                If _UD_RctY.Value > _WkCell._Height Then
                    _UD_RctY.Tag = _WkCell._Height.ToString
                    _UD_RctY.Value = _WkCell._Height
                End If
                _WkCell._Rct.Y = _UD_RctY.Value
                _UD_RctY.Tag = _UD_RctY.Value.ToString
            End If
            _Cells(_CurPos) = _WkCell
            _PB2.OzSelectedRectangle = _WkCell._Rct

        Catch ex As Exception
            _LogOut(ex)
        End Try

    End Sub

#End Region

#Region "ピクチャーボックス(一覧)クリック処理"
    Private Sub _PB1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
    Handles _PB1.MouseUp
        Try
            Dim wkPT As New Point(e.X, e.Y)         '座標               
            ' Right clicks and an empty grid are ignored.
            If _MaxPos = 0 OrElse e.Button = MouseButtons.Right Then Return

            ' _NoWk makes _SelLB_IndexChanged skip its own redraw when the list selection is moved
            ' below.
            _NoWk = True                      '作業中旗

            ' The grid is centred in the box, so the margin is half the unused space, for example
            ' (500 - 3 x 150) / 2 = 25 pixels.
            Dim wkSpcY As Integer = (_PB1.Height - (_PB1CellH * _MaxRow)) / 2 '座標変換用
            Dim wkSpcX As Integer = (_PB1.Width - (_PB1CellW * _MaxCol)) / 2
            Dim wkRct As Rectangle, wkRow As Integer, wkCol As Integer
            Dim wkRMax As Integer
            For ii As Integer = 0 To _MaxPos - 1 'マックス数検査 

                wkRow = ii \ _MaxCol
                wkCol = ii Mod _MaxCol

                wkRct = New Rectangle(wkSpcX + (wkCol) * _PB1CellW, _
                    wkSpcY + (wkRow * _PB1CellH), _PB1CellW, _PB1CellH) '検査対象矩形

                If wkRct.Contains(wkPT) Then

                    _CurPos = ii                            '位置
                    _CurRow = wkRow                         '行
                    _CurCol = wkCol                         '列
                    ' The handlers that the redraw sets off store _WkCell at _CurPos, so it must
                    ' be the clicked cell, as in _SelLB_IndexChanged.
                    _WkCell = _Cells(_CurPos)
                    _Make_PB1(False, _CurPos)               'イメージ--再作成

                    wkRMax = _SelLB.Items.Count
                    ' The list can hold fewer entries than the grid has cells; then only the grid
                    ' selection changes.
                    If wkRMax > 0 AndAlso ii < wkRMax Then
                        _SelLB.SelectedIndex = ii
                    End If

                    Exit For

                End If
            Next
            _NoWk = False                           '作業中降ろす
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    '_PB1.Resize
    Private Sub _PB1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles _PB1.Resize
        Try
            ' Skipped while _NoWk is held, so a resize during another handler's redraw does not
            ' refit the preview in the middle of it.
            If _NoWk = True Then Exit Try
            _NoWk = True
            _Chg_PB1_Size()
            _NoWk = False
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    '_PB1.Paint
    Private Sub _PB1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) _
    Handles _PB1.Paint

        ' Each cell rectangle is inset 2 pixels and drawn with a 4-pixel pen centred on its edge,
        ' so the stroke reaches exactly to the cell border, for example x from 0 to 4 and 196 to
        ' 200 in a 200-pixel cell.
        Dim PW As Integer = 2                               'Pen幅(Rct)
        Dim PW2 As Integer = 4                              'Pen幅(outline)

        Dim wkSCY As Integer, wkSCX As Integer              'スペーサー
        Dim wkRct As Rectangle, lc As Integer, lr As Integer 'Rct, Col, Row処理用


        Try
            If Not _OutBMP Is Nothing Then

                '**************ワーク・作業用Bitmap******************
                Using wkBMP As New Bitmap(_OutBMP.Width, _OutBMP.Height), _
                    wkGR As Graphics = Graphics.FromImage(wkBMP), _
                    wkPenA As New Pen(Color.Red, PW2), _
                    wkPenB As New Pen(Color.Blue, PW2)

                    ' Outlines are drawn on a copy at output-bitmap size, so _OutBMP is left
                    ' without them and the lines scale with the picture.
                    wkGR.DrawImage(_OutBMP, New Point(0, 0)) '全体CopyImage

                    ' Outlines are drawn only while _CurPos indexes an existing cell; otherwise
                    ' the plain image is shown.
                    If _CurPos >= 0 AndAlso _CurPos < _Cells.Count Then

                        '*************** セルの矩形描画*********************
                        For ii As Integer = 0 To _MaxPos - 1
                            lc = ii Mod _MaxCol
                            lr = ii \ _MaxCol
                            wkSCX = _OutCellW * lc                   '座標x===
                            wkSCY = _OutCellH * lr                   '座標y
                            wkRct = New Rectangle(wkSCX + PW, wkSCY + PW, _
                                                  _OutCellW - (PW * 2), _OutCellH - (PW * 2))
                            ' The current cell is outlined in red, every other cell in blue.
                            If ii = _CurPos Then                           '選択矩形

                                wkGR.DrawRectangle(wkPenA, wkRct)
                            Else                                   'その他矩形
                                wkGR.DrawRectangle(wkPenB, wkRct)
                            End If
                        Next

                    End If
                    ' The copy is stretched into the centred grid area at _SpcX, _SpcY, whose size
                    ' is the preview cell size times the column and row counts.
                    e.Graphics.DrawImage(wkBMP, _
                        New Rectangle(_SpcX, _SpcY, _PB1CellW * _MaxCol, _PB1CellH * _MaxRow))

                End Using
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Private Sub _PB1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) _
    Handles _PB1.DragEnter
        Try
            '■ドラッグアンドドロップ可能としたいコントロールで必要な処理
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy     'コントロールへドロップ許可
            Else
                e.Effect = DragDropEffects.None     'ドロップを許可しない
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Private Sub _PB1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) _
    Handles _PB1.DragDrop
        Try
            Dim wkFile As String = _Drop_File(e)
            If wkFile = "" Then Exit Try
            ' The click's hit test makes the cell under the drop point the current one, which then
            ' takes the file.
            Dim wkPT As Point = _PB1.PointToClient(New Point(e.X, e.Y))
            ' The made-up event uses the left button so the right-click guard lets it through; a
            ' drop in the margin leaves the current cell unchanged, and that cell takes the file.
            _PB1_MouseUp(sender, New MouseEventArgs(MouseButtons.Left, 1, wkPT.X, wkPT.Y, 0))
            _Set_Cell(_CurPos, wkFile)
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

#End Region

#Region "ピクチャーボックス(設定部分）"

    '_PB2.OzRotationChanged
    Private Sub _PB2_OzRotationChanged(ByVal sender As Object, ByVal e As OzRotationChangedEventArgs) _
    Handles _PB2.OzRotationChanged
        Try
            If _IniDone = False Then Return

            ' A rotation made in _PB2 is stored with the rotated selection image in the current
            ' cell; the grid is not redrawn here.
            If e.RotationRight = True Then
                _WkCell._Rot = "R"
            ElseIf e.RotationLeft Then
                _WkCell._Rot = "L"
            Else
                _WkCell._Rot = "-"
            End If
            _WkCell._Image = _PB2.OzSelectedImage
            _Cells(_CurPos) = _WkCell
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    '_PB2.OzSelectedRectangleChanged
    Private Sub _PB2_OzSelectChanged(ByVal sender As Object, ByVal e As OzSelectedRectangleChangedEventArgs) _
    Handles _PB2.OzSelectedRectangleChanged
        Try
            ' Skipped while _NoWk is held, so rectangle changes raised during another handler's
            ' redraw are not stored or redrawn again.
            If _IniDone = False OrElse _NoWk = True Then Return

            _NoWk = True
            _WkCell._Rct = e.SelectedRectangle      '選択矩形　
            _WkCell._Image = _PB2.OzSelectedImage   '選択イメージ
            _Cells(_CurPos) = _WkCell

            ' The crop up-downs are updated on the UI thread, through Invoke when the event
            ' arrives from another thread.
            If Me.InvokeRequired Then
                Me.Invoke(New _RctDelegate(AddressOf _UD_Rct_Val), _WkCell._Rct)
            Else
                _UD_Rct_Val(_WkCell._Rct)
            End If

            _Make_PB1(False, _CurPos)         'イメージ--再作成
            _NoWk = False

        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Private Sub _PB2_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) _
    Handles _PB2.DragEnter
        Try
            '■ドラッグアンドドロップ可能としたいコントロールで必要な処理
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy     'コントロールへドロップ許可
            Else
                e.Effect = DragDropEffects.None     'ドロップを許可しない
            End If
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub

    Private Sub _PB2_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) _
    Handles _PB2.DragDrop
        Try
            Dim wkFile As String = _Drop_File(e)
            If wkFile = "" Then Exit Try
            ' A file dropped on the editor goes to the current cell, wherever in the editor it
            ' lands.
            _Set_Cell(_CurPos, wkFile)
        Catch ex As Exception
            _LogOut(ex)
        End Try
    End Sub
#End Region


#End Region

End Class
