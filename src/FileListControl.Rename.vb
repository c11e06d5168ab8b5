' Handles title editing for the rows of the file list. RenameAll rewrites every row's title
' through GetTitle and SetTitle under one rename rule and then refreshes that row. ShowRenameBox
' switches a row between its title label and an edit text box. SubtitleComboSelectIndex picks a
' row's subtitle combo entry by ID.
Imports VideoConverterPro.FileListControl.Rename_All
Imports VideoConverterPro.My.Resources
Imports VideoConverterPro.Format
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Windows.Forms

Partial Public Class FileListControl


    ''' <summary>
    ''' Does nothing when SubtitleID is empty.
    ''' </summary>
    Sub SubtitleComboSelectIndex(RowIndex As Integer, ComboItemIndex As Integer, Optional SubtitleID As String = "")
        Try
            'check if the list contains the same subtitle
            If SubtitleID <> "" Then
                Dim max As Integer = FilePanelSubtitle(RowIndex).Items.Count - 1
                For i = 0 To max
                    Dim SI = DirectCast(FilePanelSubtitle(RowIndex).Items(i), MyList)

                    ' On a match the loop stops with that item selected; each earlier non-matching
                    ' item sets ComboItemIndex, so with no match the selection ends at
                    ' ComboItemIndex.
                    If SubtitleID = SI.ItemData Then
                        FilePanelSubtitle(RowIndex).SelectedIndex = i
                        Exit For
                    Else
                        FilePanelSubtitle(RowIndex).SelectedIndex = ComboItemIndex
                    End If
                Next
            End If
        Catch ex As Exception
            LogsForm_Add(ex.Message & " Readding subtitle file to list at " & RowIndex.ToString() & " index not found. List count:" & Count.ToString() & ".", LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Value1 and Value2 are used only by the options that need text, and a failure stops renaming
    ''' at the failing row.
    ''' </summary>
    Sub RenameAll(RenameOpt As Rename_All, Optional Value1 As String = "", Optional Value2 As String = "")
        Try
            ' Closes any open rename box first, so an edit in progress does not sit over titles
            ' that are about to change.
            If Count > 0 Then
                ShowRenameBox(-1, False)
            End If
            If Count = 0 Then
                Exit Sub
            End If

            Dim i As Integer
            Dim i2 As Integer
            Dim arr() As String
            Dim Limit As Integer
            Dim s As String
            For i = 0 To Count - 1
                Select Case RenameOpt
                    Case Is = CapitalizeEachWord
                        s = ""
                        ' Empty pieces from repeated spaces each add one space, so "my  clip.mp4"
                        ' becomes "My  Clip.mp4" after the trailing space is trimmed; the
                        ' extension is lower-cased like any other word.
                        arr = Split(GetTitle(i), " ", , CompareMethod.Text)
                        Limit = UBound(arr)
                        For i2 = 0 To Limit
                            If arr(i2) <> "" Then
                                s = s & UCase(Left(arr(i2), 1)) & LCase(Right(arr(i2), Len(arr(i2)) - 1)) & " "
                            Else
                                s = s & " "
                            End If
                        Next
                        SetTitle(i, Trim(s))
                    Case Is = SentenceCase
                        ' Works on the whole title, extension included, so "MY CLIP.MP4" becomes
                        ' "My clip.mp4".
                        Dim t = UCase(Left(GetTitle(i), 1)) & LCase(Right(GetTitle(i), GetTitle(i).Length - 1))
                        SetTitle(i, t)
                    Case Is = LowerCase
                        ' The case change touches only the base name; the extension keeps its
                        ' case.
                        Dim t = LCase(Path.GetFileNameWithoutExtension(GetTitle(i))) & Path.GetExtension(GetTitle(i))
                        SetTitle(i, t)
                    Case Is = UpperCase
                        Dim t = UCase(Path.GetFileNameWithoutExtension(GetTitle(i))) & Path.GetExtension(GetTitle(i))
                        SetTitle(i, t)
                    Case Is = AddBeforeName
                        SetTitle(i, Value1 & GetTitle(i))
                    Case Is = AddAfterName
                        SetTitle(i, Path.GetFileNameWithoutExtension(GetTitle(i)) & Value1 & Path.GetExtension(GetTitle(i)))
                    Case Is = Replace
                        ' Matching is case-insensitive and limited to the base name, so the
                        ' extension is left unchanged.
                        s = Microsoft.VisualBasic.Replace(Path.GetFileNameWithoutExtension(GetTitle(i)), Value1, Value2, , , CompareMethod.Text) & Path.GetExtension(GetTitle(i))
                        SetTitle(i, s)
                    Case Is = Numbers
                        ' Val yields 0 for non-numeric text; with Value1 "10" the rows become 10,
                        ' 11, 12 and so on, each keeping its extension.
                        Dim x = Val(Value1)
                        SetTitle(i, (x + i).ToString & Path.GetExtension(GetTitle(i)))
                End Select

                ' Redraws each row right after its title changes.
                Refresh(i)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogsForm_Add(ex.Message & Language.DuplicateTitleVideoFilesCurrentlyAddedToList, LogsSection.ErrorMsg)
        End Try


    End Sub

    Sub ShowRenameBox(RowIndex As Integer, Show As Boolean)
        Try
            ' Resets every row to show its label and edit button, so at most one rename box is
            ' open; RowIndex -1 with Show False just closes all of them.
            Dim C As Integer = Count - 1
            For i = 0 To C
                FilePanelTitle(i).Visible = True
                FilePanelTitleTextBox(i).Visible = False
                RenameTitleVisible = False
                FilePanelEditTitle(i).Visible = True
                FilePanelEditTitle(i).Left = FilePanelCenterSide(i).Width
            Next

            If Show Then
                ' Loads the title without its extension, so "clip.mp4" is edited as "clip".
                FilePanelTitleTextBox(RowIndex).Text = Trim(FilePanelTitle(RowIndex).Text.Substring(0, FilePanelTitle(RowIndex).Text.Length - Path.GetExtension(FilePanelTitle(RowIndex).Text).Length))
                FilePanelEditTitle(RowIndex).Image = Nothing
                FilePanelEditTitle(RowIndex).Visible = False
                FilePanelTitle(RowIndex).Visible = False
                RenameTitleVisible = True
                FilePanelTitleTextBox(RowIndex).Visible = True
                FilePanelTitleTextBox(RowIndex).Focus()
            End If
            ' Raised whether the box was opened or only closed, with Show telling listeners which.
            RaiseEvent FileInfo_ShowRenameBox(Show)

        Catch ex As Exception
            LogsForm_Add(ex.Message & Language.ErrorMovingVideoInVideoListToNewPosition & RowIndex.ToString & Language.IndexCountOfVideoListAtIndexIs & Count.ToString() & ".", LogsSection.ErrorMsg)
        End Try

    End Sub
End Class
