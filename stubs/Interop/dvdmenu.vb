' Stand-in for the dvdmenu image library (DVD menu backgrounds, buttons and thumbnails): a blank placeholder bitmap for each name asked.
Imports System.Drawing

Namespace dvdmenu

    Public Class Images

        ' A new blank 720x480 (DVD menu frame) bitmap per name; no name gives Nothing.
        Public Function GetImage(name As String) As Bitmap
            If String.IsNullOrEmpty(name) Then Return Nothing
            Return New Bitmap(720, 480)
        End Function

        Default Public ReadOnly Property Item(name As String) As Bitmap
            Get
                Return GetImage(name)
            End Get
        End Property

    End Class

End Namespace
