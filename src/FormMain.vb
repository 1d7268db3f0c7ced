' Declares the main window's controls and its private state, builds the control tree through
' InitializeComponent in the constructor, and releases the designer's component container on
' disposal. Option Strict Off applies to this whole file, so late binding and implicit narrowing
' conversions are allowed here.
Option Strict Off
Option Explicit On


Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "Controls"

    ''' <summary>
    ''' WithEvents lets methods with a Handles clause on these fields receive their events, and
    ''' assigning a new object to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents _B_Color As System.Windows.Forms.Button
    Friend WithEvents _B_End As System.Windows.Forms.Button
    Friend WithEvents _B_Wrt As System.Windows.Forms.Button
    Friend WithEvents _CMS_Size As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _CMS_Src As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _ColDlg As System.Windows.Forms.ColorDialog
    Friend WithEvents _DirTV As OzDirTV.OzDirTreeView
    Friend WithEvents _FileLV As OzTNLV.OzTNLV
    Friend WithEvents _GB_Cur As System.Windows.Forms.GroupBox
    Friend WithEvents _GB_Out As System.Windows.Forms.GroupBox
    Friend WithEvents _GB_OutTyp As System.Windows.Forms.GroupBox
    Friend WithEvents _GB_Rot As System.Windows.Forms.GroupBox
    Friend WithEvents _L01 As System.Windows.Forms.Label
    Friend WithEvents _L02 As System.Windows.Forms.Label
    Friend WithEvents _L03 As System.Windows.Forms.Label
    Friend WithEvents _L04 As System.Windows.Forms.Label
    Friend WithEvents _L05 As System.Windows.Forms.Label
    Friend WithEvents _L07 As System.Windows.Forms.Label
    Friend WithEvents _L08 As System.Windows.Forms.Label
    Friend WithEvents _L10 As System.Windows.Forms.Label
    Friend WithEvents _L11 As System.Windows.Forms.Label
    Friend WithEvents _L12 As System.Windows.Forms.Label
    Friend WithEvents _L13 As System.Windows.Forms.Label
    Friend WithEvents _L14 As System.Windows.Forms.Label
    Friend WithEvents _L15 As System.Windows.Forms.Label
    Friend WithEvents _L_CellH As System.Windows.Forms.Label
    Friend WithEvents _L_CellW As System.Windows.Forms.Label
    ''' <summary>
    ''' Being a ToolStripStatusLabel, this label is hosted in a status strip rather than placed
    ''' directly on the form.
    ''' </summary>
    Friend WithEvents _L_CurFile As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents _L_OrgH As System.Windows.Forms.Label
    Friend WithEvents _L_OrgW As System.Windows.Forms.Label
    Friend WithEvents _L_PosH As System.Windows.Forms.Label
    Friend WithEvents _L_PosV As System.Windows.Forms.Label
    Friend WithEvents _MI_1024 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_1280 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_1600 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_1920 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_640 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_800 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_Capt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_Clr As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_CpyFrmCB As System.Windows.Forms.ToolStripMenuItem
#End Region

#Region "Definition"

    ''' <summary>
    ''' The designer adds non-visual components to this container; it can stay Nothing, which is why
    ''' Dispose checks it first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer


    Public Sub New()
        ' Form's own constructor must finish before InitializeComponent creates controls on it.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only when called through Dispose(), not from the finalizer, so managed
        ' components are released only on that path.
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' The base call runs on both paths so the form's handle and child controls are always
        ' released.
        MyBase.Dispose(disposing)
    End Sub


    Private _PrvDir As String
    ''' <summary>
    ''' The array stays Nothing until it is assigned, so code reading it must expect Nothing.
    ''' </summary>
    Private _Files() As String
    Private _MouPnt As Point                     ' マウスクリック位置

    Private _lpcnt As Integer

    Private _NoResize As Boolean
#End Region

End Class
