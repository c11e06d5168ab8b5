' Holds check boxes that also sit on a host panel; Add creates a box, records it and places it on
' the panel, and the indexer returns them by position.
Imports System.Drawing.Drawing2D
Imports VideoConverterPro.My.Resources
Imports System.Windows.Forms

Partial Public Class FileListControl


    Partial Private Class ThumbListView_CheckBox
        Inherits CollectionBase

        Public Function Add() As CheckBox
            Dim inst As New CheckBox
            List.Add(inst)
            HostForm.Controls.Add(inst)
            Return inst
        End Function

        Public Sub New(host As Panel)
            HostForm = host
        End Sub

        Public Default ReadOnly Property Item(Index As Integer) As CheckBox
            Get
                ' An index equal to Count returns Nothing rather than throwing.
                If List.Count = Index Then
                    Return Nothing
                End If
                Return DirectCast(List(Index), CheckBox)
            End Get
        End Property
    End Class

End Class
