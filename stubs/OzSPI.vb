' Stand-in for the OzSPI library, which is not to be had. Picture plug-ins are Windows DLLs that
' cannot load here, so this plain stand-in finds none and reports no picture types.
Namespace OzSPI

    Public Class OzSpi

        Public Sub New(ByVal _Folder As String)
        End Sub

        Public Function CorrespondingType() As String()
            Return New String() {}
        End Function

    End Class

End Namespace
