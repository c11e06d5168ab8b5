' Extracts one named field from a block of probe or settings text, line by line, and returns it as
' a string, or "N/A" when nothing usable is found. GetMediaInfo splits the text into lines and
' runs each line through a Select Case on the requested MediaInfoType. In the chosen case,
' Contains tests the line for a key and Replace removes that key, leaving the value. Most cases
' overwrite the result, so the last matching line decides it, while the audio and subtitle stream
' ID cases join their values with EntrySeparator. The optional ExParam builds numbered keys for
' streams, titles, chapters and slides, and language keys are looked up in
' Dictionary_LngCultureName.
Partial Module MediaTools

    ''' <summary>
    ''' Matching is case-sensitive, and Replace removes the key wherever it occurs in the line, not
    ''' just at its start, so any text around the key stays in the result, spaces included. ExParam
    ''' matters only to the cases that build it into a key; the rest ignore it.
    ''' </summary>
    Public Function GetMediaInfo(DataStr As String, InfType As MediaInfoType, Optional ExParam As String = "") As String
        ' "N/A" is also the not-found marker: the two ID cases compare against it to tell their
        ' first match from later ones, and the final check restores it for blank values.
        Dim Result As String = "N/A"
        Try
            ' Only CR LF ends a line here; text that uses a bare LF stays one line, so Contains
            ' and Replace act on the whole block at once. An empty DataStr gives a single empty
            ' line, nothing matches, and "N/A" is returned.
            Dim a() As String = Split(DataStr, vbCrLf, -1, CompareMethod.Binary)
            Dim x As Integer : Dim t$ : Dim t1() As String
            'GET MEDIA INFORMATION
            For x = 0 To a.Length - 1  'READ DATASTR LINE BY LINE
                ' Every line is visited even after a match, so in the overwriting cases the last
                ' matching line wins; for example, "Width: 640" followed by "Width: 720" gives
                ' "720".
                t = a(x)
                ' An InfType with no Case below leaves Result at "N/A".
                Select Case InfType
                    Case MediaInfoType.VIDEO_FORMAT
                        ' VIDEO_FORMAT and VIDEO_CODEC read the same line and return the same
                        ' text, with its leading space: "Video: h264" gives " h264".
                        If t.Contains("Video:") Then Result = t.Replace("Video:", "")
                    Case MediaInfoType.VIDEO_CODEC
                        If t.Contains("Video:") Then Result = t.Replace("Video:", "")
                    Case MediaInfoType.VIDEO_WIDTH
                        If t.Contains("Width: ") Then Result = t.Replace("Width: ", "")
                    Case MediaInfoType.VIDEO_HEIGHT
                        If t.Contains("Height: ") Then Result = t.Replace("Height: ", "")
                    Case MediaInfoType.VIDEO_BITRATE
                        If t.Contains("Video bitrate: ") Then Result = t.Replace("Video bitrate: ", "")
                    Case MediaInfoType.VIDEO_FPS
                        If t.Contains("fps: ") Then Result = t.Replace("fps: ", "")
                    Case MediaInfoType.VIDEO_ASPECT
                        ' Any line containing "DAR " matches; "DAR 16:9" gives "16:9".
                        If t.Contains("DAR ") Then Result = t.Replace("DAR ", "")
                    Case MediaInfoType.AUDIO_FORMAT
                        ' AUDIO_FORMAT and AUDIO_CODEC read the same "Audio:" line, so both return
                        ' the same text.
                        If t.Contains("Audio:") Then Result = t.Replace("Audio: ", "")
                    Case MediaInfoType.AUDIO_CODEC
                        If t.Contains("Audio:") Then Result = t.Replace("Audio: ", "")
                    Case MediaInfoType.AUDIO_BITRATE
                        If t.Contains("Audio bitrate: ") Then Result = t.Replace("Audio bitrate: ", "")
                    Case MediaInfoType.AUDIO_RATE
                        If t.Contains("Audio rate: ") Then Result = t.Replace("Audio rate: ", "")
                    Case MediaInfoType.AUDIO_NCH
                        If t.Contains("Audio channels: ") Then Result = t.Replace("Audio channels: ", "")
                    Case MediaInfoType.START_TIME
                        ' Seconds, as the probe wrote them; callers Val() them.
                        If t.Contains("start:") Then Result = t.Replace("start:", "")
                    Case MediaInfoType.START_TIME_FORMAT
                        If t.Contains("Seekable: ") Then Result = t.Replace("Seekable: ", "")
                    Case MediaInfoType.LENGTH
                        ' LENGTH returns the raw text after "Duration:", leading space included;
                        ' LENGTH_TIME_FORMAT below reads the same line and formats it instead.
                        If t.Contains("Duration:") Then Result = t.Replace("Duration:", "")
                    Case MediaInfoType.LENGTH_TIME_FORMAT
                        ' The same length as hh:mm:ss.ff. Val reads the probe's seconds whatever the interface
                        ' language (CDbl would read "20.000000" as 20000000 under a German culture).
                        If t.Contains("Duration:") Then Result = Convert_TimeSecToHHMMSS(Val(t.Replace("Duration:", "")), False)
                    Case MediaInfoType.SEEKABLE
                        ' SEEKABLE reads MPlayer's ID key, whereas START_TIME_FORMAT above reads a
                        ' "Seekable: " line.
                        If t.Contains("ID_SEEKABLE=") Then Result = t.Replace("ID_SEEKABLE=", "")
                    Case MediaInfoType.CHAPTERS
                        If t.Contains("Chapters:") Then Result = t.Replace("Chapters:", "")
                    Case MediaInfoType.CLIP_INFO_TOTAL
                        If t.Contains("title/author/description/copyright: ") Then Result = t.Replace("title/author/description/copyright: ", "")
                    Case MediaInfoType.CLIP_INFO_NAME
                        ' A blank ExParam picks the "title: " line; a number N picks "titleN=", so
                        ' ExParam "2" with the line "title2=Album" gives "Album".
                        If Trim(ExParam) = "" Then
                            If t.Contains("title: ") Then Result = t.Replace("title: ", "")
                        Else
                            If t.Contains("title" & ExParam & "=") Then Result = t.Replace("title" & ExParam & "=", "")
                        End If
                    Case MediaInfoType.CLIP_INFO_VALUE
                        ' With a blank ExParam this returns the same "title: " text as
                        ' CLIP_INFO_NAME; only a numbered request reads "valueN=".
                        If Trim(ExParam) = "" Then
                            If t.Contains("title: ") Then Result = t.Replace("title: ", "")
                        Else
                            If t.Contains("value" & ExParam & "=") Then Result = t.Replace("value" & ExParam & "=", "")
                        End If
                    Case MediaInfoType.AUDIO_ID
                        ' The ID lines are MPlayer's own, kept in the probe data.
                        If t.Contains("ID_AUDIO_ID=") Then
                            ' The first stream number replaces "N/A"; later ones are added after a
                            ' EntrySeparator only if InStr finds no copy of them in Result. InStr matches
                            ' substrings, ignoring case, so a number is skipped when it is part of
                            ' one already kept. For example, with Result "0:11", a later "1" is
                            ' dropped.
                            If Result = "N/A" Then
                                Result = t.Replace("ID_AUDIO_ID=", "")
                            ElseIf InStr(Result, t.Replace("ID_AUDIO_ID=", ""), CompareMethod.Text) = 0 Then
                                ' A "0" found after the first match is added only while Result is
                                ' blank, which happens when the first ID line had no value:
                                ' "ID_AUDIO_ID=" then "ID_AUDIO_ID=0" gives EntrySeparator & "0",
                                ' but after a kept "1" a "0" is dropped. An empty value is never
                                ' added after the first match, because InStr returns 1 for an
                                ' empty search string.
                                If t.Replace("ID_AUDIO_ID=", "") = "0" Then
                                    If Trim(Result) = "" Then Result &= EntrySeparator & t.Replace("ID_AUDIO_ID=", "")
                                Else
                                    ' For example, lines with 0, 1 and 2 give "0" & EntrySeparator
                                    ' & "1" & EntrySeparator & "2".
                                    Result &= EntrySeparator & t.Replace("ID_AUDIO_ID=", "")
                                End If
                            End If
                        End If
                    Case MediaInfoType.AUDIO_ID_LANG
                        ' When ExParam is empty, this looks for "ID_AID__LANG=", so a stream number
                        ' must be given for a language to be found.
                        If t.Contains("ID_AID_" & ExParam & "_LANG=") Then
                            ' The text before the first "(" is the language key. For example, with
                            ' ExParam "2", the line "ID_AID_2_LANG=eng" gives t1(0) = "eng".
                            t1 = Split(t.Replace("ID_AID_" & ExParam & "_LANG=", ""), "(", -1, CompareMethod.Text)
                            ' TryGetValue writes its out value even on a miss, setting Result to
                            ' Nothing. VB's string = treats Nothing as "", so the next line covers
                            ' both a missing key and a key mapped to an empty name.
                            Dictionary_LngCultureName.TryGetValue(t1(0).Trim, Result)
                            ' The fallback keeps t1(0) untrimmed, unlike the lookup key. Split
                            ' always returns at least one element, so t1(0) exists even when the
                            ' line has no "(".
                            If Result = "" Then Result = t1(0)
                        End If
                    Case MediaInfoType.SUBTITLE_ID
                        ' Unlike AUDIO_ID, there is no duplicate check: every ID line is appended,
                        ' so lines with 0, 1 and 1 give "0", then "1" twice, joined by
                        ' EntrySeparator.
                        If t.Contains("ID_SUBTITLE_ID=") Then
                            If Result = "N/A" Then
                                Result = t.Replace("ID_SUBTITLE_ID=", "")
                            Else
                                Result &= EntrySeparator & t.Replace("ID_SUBTITLE_ID=", "")
                            End If
                        End If
                    Case MediaInfoType.SUBTITLE_ID_LANG
                        ' As with audio, a blank ExParam searches for "ID_SID__LANG=".
                        If t.Contains("ID_SID_" & ExParam & "_LANG=") Then
                            t1 = Split(t.Replace("ID_SID_" & ExParam & "_LANG=", ""), "(", -1, CompareMethod.Text)
                            ' Same lookup and untrimmed fallback as AUDIO_ID_LANG, with the last
                            ' matching line winning.
                            Dictionary_LngCultureName.TryGetValue(t1(0).Trim, Result)
                            If Result = "" Then Result = t1(0)
                        End If
                    Case MediaInfoType.FILENAME_ID
                        ' This key has a capital T, so it does not match the lowercase "title: "
                        ' lines read by the clip cases.
                        If t.Contains("Title: ") Then Result = t.Replace("Title: ", "")
                    Case MediaInfoType.DEMUXER_ID
                        If t.Contains("demuxer: ") Then Result = t.Replace("demuxer: ", "")
                    Case MediaInfoType.DVD_TOTAL_TITLES
                        If t.Contains("ID_DVD_TITLES=") Then Result = t.Replace("ID_DVD_TITLES=", "")
                    Case MediaInfoType.DVD_TITLE_CHAPTERS
                        If Trim(ExParam) = "" Then
                            ' With a blank ExParam any line containing "there are" matches. With
                            ' ExParam "3", the line "there are 3=12" gives "12".
                            If t.Contains("there are") Then Result = t.Replace("there are ", "")
                        Else
                            If t.Contains("there are " & ExParam & "=") Then Result = t.Replace("there are " & ExParam & "=", "")
                        End If
                    Case MediaInfoType.DVD_TITLE_ANGLES
                        If Trim(ExParam) = "" Then
                            ' With a blank ExParam only the phrase is removed, so "2 angles are
                            ' available" gives "2 " with the count kept in front. With ExParam
                            ' "1", "angles are available 1=2" gives "2".
                            If t.Contains("angles are available") Then Result = t.Replace("angles are available", "")
                        Else
                            If t.Contains("angles are available " & ExParam & "=") Then Result = t.Replace("angles are available " & ExParam & "=", "")
                        End If
                    Case MediaInfoType.DVD_TITLE_LENGTH
                        ' The test is written in reverse of the other numbered cases, but it means
                        ' the same thing: a non-blank ExParam chooses MPlayer's
                        ' "ID_DVD_TITLE_N_LENGTH=" key. The result is seconds.
                        If Trim(ExParam) <> "" Then
                            ' For example, ExParam "1" and "ID_DVD_TITLE_1_LENGTH=5400.000" give
                            ' "5400.000"; with a blank ExParam the "Length: " line is read
                            ' instead.
                            If t.Contains("ID_DVD_TITLE_" & ExParam & "_LENGTH=") Then Result = t.Replace("ID_DVD_TITLE_" & ExParam & "_LENGTH=", "")
                        Else
                            If t.Contains("Length: ") Then Result = t.Replace("Length: ", "")
                        End If
                    Case MediaInfoType.DVD_TITLE_LENGTH_TIME_FORMAT
                        ' The same title length as hh:mm:ss.ff.
                        If Trim(ExParam) <> "" Then
                            ' Val reads the period as the decimal point, so "5400.5" is 5400.5
                            ' seconds before formatting. With a blank ExParam the "contains " line
                            ' is returned as text, not converted.
                            If t.Contains("ID_DVD_TITLE_" & ExParam & "_LENGTH=") Then Result = Convert_TimeSecToHHMMSS(Val(t.Replace("ID_DVD_TITLE_" & ExParam & "_LENGTH=", "")), False)
                        Else
                            If t.Contains("contains ") Then Result = t.Replace("contains ", "")
                        End If
                    Case MediaInfoType.DVD_DISC_ID
                        If t.Contains("assuming hybrid DVD-ROM video disc labeled ") Then Result = t.Replace("assuming hybrid DVD-ROM video disc labeled ", "")
                    Case MediaInfoType.DVD_VOLUME_ID
                        If t.Contains("ID_DVD_VOLUME_ID=") Then Result = t.Replace("ID_DVD_VOLUME_ID=", "")
                    Case MediaInfoType.DVD_CURRENT_TITLE
                        If t.Contains("ID_DVD_CURRENT_TITLE=") Then Result = t.Replace("ID_DVD_CURRENT_TITLE=", "")
                    Case MediaInfoType.DVD_CHAPTERS
                        ' The last "Playing chapter " line in the text decides the result.
                        If t.Contains("Playing chapter ") Then Result = t.Replace("Playing chapter ", "")
                    Case MediaInfoType.DRM_Protected
                        ' Any one of the three phrases sets "Yes", and nothing resets it, so one
                        ' match anywhere is enough; with no match the result stays "N/A", never
                        ' "No".
                        If t.Contains("copy-protected, trying") Or t.Contains("is copy-protected") Or t.Contains("encrypted") Then Result = "Yes"
                    Case MediaInfoType.ORIGINAL_MEDIA_PATH
                        If t.Contains("Media Path: ") Then Result = t.Replace("Media Path: ", "")
                    Case MediaInfoType.SOURCE_MEDIA_PATH
                        ' Only the marker is removed; whatever follows it on the line, closing
                        ' characters included, stays in the result.
                        If t.Contains("Opening '") Then Result = t.Replace("Opening '", "")
                    Case MediaInfoType.BLURAY_TOTAL_TITLES
                        If t.Contains("main_title ") Then Result = t.Replace("main_title ", "")
                    Case MediaInfoType.BLURAY_TITLE_CHAPTERS
                        If Trim(ExParam) = "" Then
                            ' The Blu-ray chapter and angle cases use the same keys as the DVD
                            ' ones, so the same text answers both.
                            If t.Contains("there are") Then Result = t.Replace("there are ", "")
                        Else
                            If t.Contains("there are " & ExParam & "=") Then Result = t.Replace("there are " & ExParam & "=", "")
                        End If
                    Case MediaInfoType.BLURAY_TITLE_ANGLES
                        If Trim(ExParam) = "" Then
                            If t.Contains("angles are available") Then Result = t.Replace("angles are available", "")
                        Else
                            If t.Contains("angles are available " & ExParam & "=") Then Result = t.Replace("angles are available " & ExParam & "=", "")
                        End If
                    Case MediaInfoType.BLURAY_TITLE_LENGTH
                        If Trim(ExParam) <> "" Then
                            ' The numbered key is "MainPlaylist=N=". The result is seconds.
                            If t.Contains("MainPlaylist=" & ExParam & "=") Then Result = t.Replace("MainPlaylist=" & ExParam & "=", "")
                        Else
                            ' A blank ExParam also matches numbered lines and leaves their number
                            ' in the result: "MainPlaylist=2=5400" gives "2=5400".
                            If t.Contains("MainPlaylist=") Then Result = t.Replace("MainPlaylist=", "")
                        End If
                    Case MediaInfoType.BLURAY_TITLE_LENGTH_TIME_FORMAT
                        ' Unlike the DVD case, this one does no time conversion; it returns the
                        ' text after "Chapter " or "Chapter N=".
                        If Trim(ExParam) = "" Then
                            If t.Contains("Chapter ") Then Result = t.Replace("Chapter ", "")
                        Else
                            If t.Contains("Chapter " & ExParam & "=") Then Result = t.Replace("Chapter " & ExParam & "=", "")
                        End If
                    Case MediaInfoType.BLURAY_CURRENT_TITLE
                        If t.Contains("Media BD1:") Then Result = t.Replace("Media BD1:", "")
                    Case MediaInfoType.IMAGE_WIDTH
                        ' The image keys have no separator, so any line containing the word
                        ' matches, and every copy of it is removed. For example, IMAGE_TITLE on
                        ' "title Holiday" gives " Holiday", and a "subtitle x" line also matches,
                        ' giving "sub x".
                        If t.Contains("width") Then Result = t.Replace("width", "")
                    Case MediaInfoType.IMAGE_HEIGHT
                        ' Only lines containing "heigth", spelled exactly this way, match; a line
                        ' with "height" does not.
                        If t.Contains("heigth") Then Result = t.Replace("heigth", "")
                    Case MediaInfoType.IMAGE_ORIENTATION
                        ' IMAGE_ORIENTATION reads the "Palette" line.
                        If t.Contains("Palette") Then Result = t.Replace("Palette", "")
                    Case MediaInfoType.IMAGE_TITLE
                        If t.Contains("title") Then Result = t.Replace("title", "")
                    Case MediaInfoType.IMAGE_DESCRIPTION
                        If t.Contains("description") Then Result = t.Replace("description", "")
                    Case MediaInfoType.IMAGE_COPYRIGHT
                        If t.Contains("copyright") Then Result = t.Replace("copyright", "")
                    Case MediaInfoType.IMAGE_MAKER
                        If t.Contains("Maker") Then Result = t.Replace("Maker", "")
                    Case MediaInfoType.IMAGE_MODEL
                        If t.Contains("Model") Then Result = t.Replace("Model", "")
                    Case MediaInfoType.IMAGE_SOFTWARE
                        If t.Contains("Software") Then Result = t.Replace("Software", "")
                    Case MediaInfoType.IMAGE_GENERAL
                        If t.Contains("General") Then Result = t.Replace("General", "")
                    Case MediaInfoType.IMAGE_ORIGINAL
                        If t.Contains("DateTimeOriginal") Then Result = t.Replace("DateTimeOriginal ", "")
                    Case MediaInfoType.IMAGE_DIGITIZED
                        If t.Contains("DateTimeDigitized ") Then Result = t.Replace("DateTimeDigitized ", "")
                    Case MediaInfoType.IMAGE_EXPOSURE_TIME
                        If t.Contains("ExposureTime") Then Result = t.Replace("ExposureTime ", "")
                    Case MediaInfoType.IMAGE_EXPOSURE_PROGRAM
                        If t.Contains("ExposureProgram") Then Result = t.Replace("ExposureProgram ", "")
                    Case MediaInfoType.IMAGE_EXPOSURE_MODE
                        If t.Contains("ExposureMode") Then Result = t.Replace("ExposureMode ", "")
                    Case MediaInfoType.IMAGE_ISO_SENSITIVITY
                        ' For example, "ISOSpeedRatings 200" gives "200".
                        If t.Contains("ISOSpeedRatings ") Then Result = t.Replace("ISOSpeedRatings ", "")
                    Case MediaInfoType.IMAGE_SUBJECT_DISTANCE
                        If t.Contains("SubjectDistance ") Then Result = t.Replace("SubjectDistance ", "")
                    Case MediaInfoType.IMAGE_FOCAL_LENGTH
                        If t.Contains("FocalLength ") Then Result = t.Replace("FocalLength ", "")
                    Case MediaInfoType.IMAGE_FLASH
                        ' With no space in the key, "Flash 1" gives " 1", leading space kept.
                        If t.Contains("Flash") Then Result = t.Replace("Flash", "")
                    Case MediaInfoType.IMAGE_LIGHT_SOURCE
                        If t.Contains("LightSource") Then Result = t.Replace("LightSource ", "")
                    Case MediaInfoType.EDIT_TRIM_START
                        If t.Contains("trim ") Then Result = t.Replace("trim ", "")
                    Case MediaInfoType.EDIT_TRIM_DURATION
                        ' This lowercase key does not match the "Duration:" probe line, because
                        ' Contains is case-sensitive.
                        If t.Contains("duration ") Then Result = t.Replace("duration ", "")
                    Case MediaInfoType.EDIT_CROP_WIDTH
                        If t.Contains("crop ") Then Result = t.Replace("crop ", "")
                    Case MediaInfoType.EDIT_CROP_HEIGHT
                        ' The one-letter keys "H ", "X " and "Y " match any line with that capital
                        ' letter followed by a space, so the last such line sets the value; "H
                        ' 480" gives "480".
                        If t.Contains("H ") Then Result = t.Replace("H ", "")
                    Case MediaInfoType.EDIT_CROP_LEFT
                        If t.Contains("X ") Then Result = t.Replace("X ", "")
                    Case MediaInfoType.EDIT_CROP_TOP
                        If t.Contains("Y ") Then Result = t.Replace("Y ", "")
                    Case MediaInfoType.EDIT_ROTATION
                        If t.Contains("rotate ") Then Result = t.Replace("rotate ", "")
                    Case MediaInfoType.EDIT_DEINTERLACE
                        If t.Contains("deinterlace ") Then Result = t.Replace("deinterlace ", "")
                    Case MediaInfoType.EDIT_ASPECT_RATIO
                        If t.Contains("aspect ") Then Result = t.Replace("aspect ", "")
                    Case MediaInfoType.EDIT_ADJUST_BRIGHTNESS
                        If t.Contains("brightness ") Then Result = t.Replace("brightness ", "")
                    Case MediaInfoType.EDIT_ADJUST_CONTRAST
                        If t.Contains("contrast ") Then Result = t.Replace("contrast ", "")
                    Case MediaInfoType.EDIT_ADJUST_SATURATION
                        If t.Contains("saturation ") Then Result = t.Replace("saturation ", "")
                    Case MediaInfoType.EDIT_ADJUST_HUE
                        If t.Contains("hue ") Then Result = t.Replace("hue ", "")
                    Case MediaInfoType.EDIT_ADJUST_GAMMA
                        If t.Contains("gamma ") Then Result = t.Replace("gamma ", "")
                    Case MediaInfoType.EDIT_VIDEO_FILTER
                        If t.Contains("filter ") Then Result = t.Replace("filter ", "")
                    Case MediaInfoType.EDIT_AUDIO_EQ_PRESET
                        ' "AfreqEQ_Custom" lines do not match here, because the key needs a space
                        ' right after "AfreqEQ"; this keeps preset and custom lines apart.
                        If t.Contains("AfreqEQ ") Then Result = t.Replace("AfreqEQ ", "")
                    Case MediaInfoType.EDIT_AUDIO_EQ_VALUE
                        If t.Contains("AfreqEQ_Custom ") Then Result = t.Replace("AfreqEQ_Custom ", "")
                    Case MediaInfoType.EDIT_AUDIO_CHANNELS
                        ' "Audio channels: " lines do not match, because in them a colon, not a
                        ' space, follows "channels".
                        If t.Contains("channels ") Then Result = t.Replace("channels ", "")
                    Case MediaInfoType.EDIT_AUDIO_VOLUME
                        ' With no space in the key, "AvolEnh_Main 80" gives " 80".
                        If t.Contains("AvolEnh_Main") Then Result = t.Replace("AvolEnh_Main", "")
                    Case MediaInfoType.EDIT_AUDIO_ADD
                        If t.Contains("AuddExtra ") Then Result = t.Replace("AuddExtra ", "")
                    Case MediaInfoType.EDIT_SUBTITLE_ADD
                        If t.Contains("Asubadd ") Then Result = t.Replace("Asubadd ", "")
                    Case MediaInfoType.EDIT_SUBTITLE_FONT_FILE
                        ' "ASubfont " has a capital S, so the "Asubfontname " and "Asubfontsize "
                        ' lines do not match it.
                        If t.Contains("ASubfont ") Then Result = t.Replace("ASubfont ", "")
                    Case MediaInfoType.EDIT_SUBTITLE_FONT_NAME
                        If t.Contains("Asubfontname ") Then Result = t.Replace("Asubfontname ", "")
                    Case MediaInfoType.EDIT_SUBTITLE_FONT_SIZE
                        If t.Contains("Asubfontsize ") Then Result = t.Replace("Asubfontsize ", "")
                    Case MediaInfoType.EDIT_SUBTITLE_FONT_POS
                        If t.Contains("Asubfontpos ") Then Result = t.Replace("Asubfontpos ", "")
                    Case MediaInfoType.SLIDESHOW_IMAGE_COUNT
                        If t.Contains("SlideshowImageCount_") Then Result = t.Replace("SlideshowImageCount_ ", "")
                    Case MediaInfoType.SLIDESHOW_IMAGE_FILE
                        ' ExParam is the slide number, and the trailing space keeps slide 1 from
                        ' matching slide 10: with ExParam "3", "SlideshowImage_3 pic.jpg" gives
                        ' "pic.jpg".
                        If t.Contains("SlideshowImage_" & ExParam & " ") Then Result = t.Replace("SlideshowImage_" & ExParam & " ", "")
                    Case MediaInfoType.SLIDESHOW_IMAGE_TIME
                        If t.Contains("AslideTime") Then Result = t.Replace("AslideTime ", "")
                    Case MediaInfoType.SLIDESHOW_IMAGE_STYLE
                        If t.Contains("SlideshowType transition") Then Result = t.Replace("SlideshowType transition ", "")
                    Case MediaInfoType.SLIDESHOW_IMAGE_BACKGROUND
                        If t.Contains("EnableBackground ") Then Result = t.Replace("EnableBackground ", "")
                    Case MediaInfoType.SLIDESHOW_IMAGE_BACKGROUND_COLOR
                        If t.Contains("BackgroundColor ") Then Result = t.Replace("BackgroundColor ", "")
                    Case MediaInfoType.SLIDESHOW_AUDIO_FILE
                        If t.Contains("ExtraAudioFilename ") Then Result = t.Replace("ExtraAudioFilename ", "")
                    Case MediaInfoType.SLIDESHOW_WIDTH
                        If t.Contains("SlideshowVideoWidth ") Then Result = t.Replace("SlideshowVideoWidth ", "")
                    Case MediaInfoType.SLIDESHOW_HEIGHT
                        If t.Contains("SlideshowVideoHeight ") Then Result = t.Replace("SlideshowVideoHeight ", "")
                    Case MediaInfoType.SLIDESHOW_FPS
                        If t.Contains("SlideshowFramerate ") Then Result = t.Replace("SlideshowFramerate ", "")
                End Select
            Next
        Catch ex As Exception
            ' Any exception discards whatever was collected so far, including partly built ID
            ' lists.
            Result = "N/A"
        End Try
        ' An empty or all-space value becomes "N/A", so callers never get a blank string; all
        ' other values are returned untrimmed.
        If Trim(Result) = "" Then
            Result = "N/A"
        End If
        Return Result
    End Function

End Module
