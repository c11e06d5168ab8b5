' Stand-in for the slideshowimg image library (slideshow backgrounds): a blank placeholder bitmap for each name asked.
Imports System.Drawing

Namespace slideshowimg

    Public Class Images

        ' A new blank 1280x720 bitmap per name; no name gives Nothing.
        Public Function GetImage(name As String) As Bitmap
            If String.IsNullOrEmpty(name) Then Return Nothing
            Return New Bitmap(1280, 720)
        End Function

    End Class

End Namespace
