' Stand-in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility), which is not to
' be had here: only the members that the forms call.

Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Module Support

        ''' <summary>Returns a new Font like CurrentFont with only its size changed.</summary>
        Public Function FontChangeSize(ByVal CurrentFont As Font, ByVal Size As Single) As Font
            Return New Font(FaceOf(CurrentFont), Size, CurrentFont.Style, CurrentFont.Unit, CurrentFont.GdiCharSet, CurrentFont.GdiVerticalFont)
        End Function

        ''' <summary>Returns a new Font like CurrentFont with only its face name changed.</summary>
        Public Function FontChangeName(ByVal CurrentFont As Font, ByVal Name As String) As Font
            Return New Font(Name, CurrentFont.Size, CurrentFont.Style, CurrentFont.Unit, CurrentFont.GdiCharSet, CurrentFont.GdiVerticalFont)
        End Function

        ''' <summary>Returns a new Font like CurrentFont with only its GDI character set changed.</summary>
        Public Function FontChangeGdiCharSet(ByVal CurrentFont As Font, ByVal GdiCharSet As Byte) As Font
            Return New Font(FaceOf(CurrentFont), CurrentFont.Size, CurrentFont.Style, CurrentFont.Unit, GdiCharSet, CurrentFont.GdiVerticalFont)
        End Function

        ''' <summary>Shows Form modally when Modal is 1, else modeless, with the owner given.</summary>
        Public Sub ShowForm(ByVal Form As Form, Optional ByVal Modal As Integer = 0, Optional ByVal OwnerForm As Form = Nothing)
            If Modal = 1 Then
                Form.ShowDialog(OwnerForm)
            Else
                Form.Show(OwnerForm)
            End If
        End Sub

        ' The face asked for, which an installed substitute does not replace.
        Private Function FaceOf(ByVal CurrentFont As Font) As String
            Return If(CurrentFont.OriginalFontName, CurrentFont.Name)
        End Function

    End Module

End Namespace
