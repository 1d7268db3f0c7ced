' Replacement for the OzUD control library, which is not to be had: a NumericUpDown whose
' ValueChanged event carries OzUD.ValueChangedEventArgs. The designer's other settings are kept
' as set.
Namespace OzUD

    Public Class ValueChangedEventArgs
        Inherits EventArgs
    End Class

    Public Class OzUD
        Inherits NumericUpDown

        Public Enum ENumCulletPosOnEnter
            Normal
        End Enum

        Public Enum EnumInputType
            Normal
        End Enum

        Public Enum ENumValueOnEnter
            Normal
        End Enum

        Public Shadows Event ValueChanged(ByVal sender As Object, ByVal e As ValueChangedEventArgs)

        Public Property AddButtonColor As Color
        Public Property AllowKeyInput As Boolean
        Public Property AutoIncrement As Boolean
        Public Property CulletPositionOnEnter As ENumCulletPosOnEnter
        Public Property InputType As EnumInputType
        Public Property InsertMode As Boolean
        Public Property IntDate As Integer
        Public Property IntTime As Integer
        Public Property PaddingZeroLength As Integer
        Public Property Preset As Decimal
        Public Property SelectionColor As Color
        Public Property SubButtonColor As Color
        Public Property ValueOnEnter As ENumValueOnEnter

        Protected Overrides Sub OnValueChanged(ByVal e As EventArgs)
            MyBase.OnValueChanged(e)
            RaiseEvent ValueChanged(Me, New ValueChangedEventArgs)
        End Sub

    End Class

End Namespace
