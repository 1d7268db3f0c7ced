Partial Class FormMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents _PB1 As OzPB
    Friend WithEvents _PB2 As OzPB
    Friend WithEvents _RB_BMP As System.Windows.Forms.RadioButton
    Friend WithEvents _RB_ClpBd As System.Windows.Forms.RadioButton
    Friend WithEvents _RB_GIF As System.Windows.Forms.RadioButton
    Friend WithEvents _RB_JPG As System.Windows.Forms.RadioButton
    Friend WithEvents _RB_NoRot As System.Windows.Forms.RadioButton
    Friend WithEvents _RB_PNG As System.Windows.Forms.RadioButton
    Friend WithEvents _RB_RotL As System.Windows.Forms.RadioButton
    Friend WithEvents _RB_RotR As System.Windows.Forms.RadioButton
    Friend WithEvents _SavFDlg As System.Windows.Forms.SaveFileDialog
    Friend WithEvents _SC01 As System.Windows.Forms.SplitContainer
    Friend WithEvents _SC02 As System.Windows.Forms.SplitContainer
    Friend WithEvents _SC03 As System.Windows.Forms.SplitContainer
    Friend WithEvents _SC04 As System.Windows.Forms.SplitContainer
    Friend WithEvents _SC05 As System.Windows.Forms.SplitContainer
    Friend WithEvents _SC06 As System.Windows.Forms.SplitContainer
    Friend WithEvents _SC07 As System.Windows.Forms.SplitContainer
    Friend WithEvents _SelLB As System.Windows.Forms.ListBox
    Friend WithEvents _Sts As System.Windows.Forms.StatusStrip
    Friend WithEvents _StsMsg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents _TT As System.Windows.Forms.ToolTip
    Friend WithEvents _UD_DivH As OzUD.OzUD
    Friend WithEvents _UD_DivV As OzUD.OzUD
    Friend WithEvents _UD_OutH As OzUD.OzUD
    Friend WithEvents _UD_OutW As OzUD.OzUD
    Friend WithEvents _UD_Qrty As OzUD.OzUD
    Friend WithEvents _UD_RctH As OzUD.OzUD
    Friend WithEvents _UD_RctW As OzUD.OzUD
    Friend WithEvents _UD_RctX As OzUD.OzUD
    Friend WithEvents _UD_RctY As OzUD.OzUD
    Friend WithEvents _GB_Layout As GroupBox
    Friend WithEvents _RB_Lay_V As RadioButton
    Friend WithEvents _RB_Lay_H As RadioButton
    Friend WithEvents _B_Clr As Button
End Class
