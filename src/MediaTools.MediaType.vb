' Sorts a probed media item into an M_MediaType. Disc markers in the probed file name are checked
' first, then the source file's extension is looked up in Dictionary_Input_Format, and an
' image-sequence marker in DataInfo overrides both. Any exception is logged and yields
' MediaType_Unkown.
Imports System.IO

Partial Module MediaTools

    Public Function GetMediaType(ByVal DataInfo As String) As M_MediaType
        Try
            Dim fileName As String
            Dim filetype As String

            ' Later tests only overwrite this value, so an item that matches nothing stays
            ' MediaType_Unkown.
            GetMediaType = M_MediaType.MediaType_Unkown

            Dim rt As String = UCaseTxt(GetMediaInfo(DataInfo, MediaInfoType.FILENAME_ID, ""))
            ' A DVD title's name is the dvd:// address its probe played.
            If InStr(rt, "DVD://", CompareMethod.Text) <> 0 Then GetMediaType = M_MediaType.MediaType_DVD
            ' This test runs after the DVD test, so a name holding both markers counts as
            ' Blu-ray.
            If InStr(rt, "BDMV", CompareMethod.Text) <> 0 Then GetMediaType = M_MediaType.MediaType_BD

            ' The file lookup runs only when neither disc marker matched.
            If GetMediaType = M_MediaType.MediaType_Unkown Then
                fileName = GetMediaInfo(DataInfo, MediaInfoType.SOURCE_MEDIA_PATH, "")

                If My.Computer.FileSystem.FileExists(fileName) Then
                    filetype = ""
                    ' The key is the extension without its dot, upper-cased, so "movie.mp4" looks
                    ' up "MP4". A missing key matches none of the three names below, so the result
                    ' is unknown.
                    Dictionary_Input_Format.TryGetValue(UCaseTxt(Replace(IO.Path.GetExtension(fileName), ".", "", 1, -1, CompareMethod.Text)), filetype)

                    If filetype = "VIDEO" Then
                        GetMediaType = M_MediaType.MediaType_VIDEO
                    ElseIf filetype = "AUDIO" Then
                        GetMediaType = M_MediaType.MediaType_AUDIO
                    ElseIf filetype = "IMAGE" Then
                        ' A GIF counts as animated only with more than one frame, so a
                        ' single-frame GIF stays a still image.
                        If UCaseTxt(IO.Path.GetExtension(fileName)) = ".GIF" And GIF_FrameCount(fileName) > 1 Then
                            GetMediaType = M_MediaType.MediaType_AnimatedGIF
                        Else
                            GetMediaType = M_MediaType.MediaType_IMAGE
                        End If
                    Else
                        GetMediaType = M_MediaType.MediaType_Unkown
                    End If
                Else
                    GetMediaType = M_MediaType.MediaType_Unkown
                End If
            End If

            ' This test runs last, so a DataInfo containing this marker becomes a slideshow
            ' whatever the earlier tests found, disc types included.
            If InStr(DataInfo, "IMAGESEQUENCE_", CompareMethod.Text) <> 0 Then GetMediaType = M_MediaType.MediaType_SlideShow
        Catch ex As Exception
            LogsForm_Add(ex.ToString & " (GetMediaType)", LogsSection.ErrorMsg) : GetMediaType = M_MediaType.MediaType_Unkown
        End Try
    End Function

End Module
