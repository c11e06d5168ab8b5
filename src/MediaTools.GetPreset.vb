' Finds one setting in a block of preset text. The text is split into lines, and the line that
' starts with the key matching the requested PresetValue is used. The key text is removed, and
' what remains becomes the result. A leading "=" is then dropped, and an empty or blank result
' becomes "Unknown". Any exception is logged through MainModule.LogsForm_Add with the preset text
' and the numeric value requested, and the result falls back to "unknown".
Partial Module MediaTools
    ''' <summary>
    ''' Returns lowercase "unknown" when no line matches or an exception occurs, but capitalised
    ''' "Unknown" when a matching line has nothing after its key, so callers comparing the result
    ''' should allow for both spellings.
    ''' </summary>
    Public Function GetPresetInfo(ByVal PresetData As String, ByVal ValueFrom As PresetValue) As String
        Dim info As String = "unknown"
        Try
            ' Split works on vbNewLine, the carriage-return plus line-feed pair, so text joined
            ' with bare line feeds stays one line and can match only through a key at its very
            ' start.
            Dim lines() As String = Split(PresetData, vbNewLine)
            Dim line As String = ""
            ' The loop never exits early, so when several lines start with the same key the last
            ' one decides the result.
            For index As Integer = 0 To lines.Length - 1
                line = lines(index)
                Select Case ValueFrom
                    Case PresetValue.PRESET_ID
                        ' StartsWith here is case-sensitive, so "id=5" does not match the "ID" key
                        ' and the result stays "unknown".
                        If line.StartsWith("ID") Then
                            ' For "ID=42" this leaves "=42", which becomes "42" once the leading
                            ' "=" is removed after the loop.
                            info = Replace(line, "ID", "")
                        End If
                    Case PresetValue.PRESET_DEVICE_TYPE
                        If line.StartsWith("Device Type") Then
                            info = Replace(line, "Device Type", "")
                        End If
                    Case PresetValue.PRESET_FORMAT_TYPE
                        If line.StartsWith("Format Type") Then
                            info = Replace(line, "Format Type", "")
                        End If
                    Case PresetValue.PRESET_FORMAT
                        ' Lines starting with "Format Type" also start with "Format", so they
                        ' are skipped here and only the format line decides the result.
                        If line.StartsWith("Format") AndAlso Not line.StartsWith("Format Type") Then
                            info = Replace(line, "Format", "")
                        End If
                    Case PresetValue.PRESET_MAKER
                        ' The colon is part of the key, so "Maker:Acme" leaves "Acme" directly,
                        ' and the "=" step after the loop does not apply.
                        If line.StartsWith("Maker:") Then
                            ' A space after the colon is kept, so "Maker: Acme" returns " Acme"
                            ' with its leading space.
                            info = Replace(line, "Maker:", "")
                        End If
                    Case PresetValue.PRESET_TITLE
                        If line.StartsWith("Title:") Then
                            info = Replace(line, "Title:", "")
                        End If
                    Case PresetValue.PRESET_IMAGE
                        If line.StartsWith("Image:") Then
                            info = Replace(line, "Image:", "")
                        End If
                    Case PresetValue.PRESET_REMOVABLE
                        If line.StartsWith("Removable:") Then
                            info = Replace(line, "Removable:", "")
                        End If
                    Case PresetValue.PRESET_EDITABLE
                        If line.StartsWith("Editable:") Then
                            info = Replace(line, "Editable:", "")
                        End If
                    Case PresetValue.PRESET_FAVORITE
                        If line.StartsWith("Favorite:") Then
                            info = Replace(line, "Favorite:", "")
                        End If
                    Case PresetValue.PRESET_VIDEO_WIDTH
                        ' These keys have no colon; the "=" after them is dropped at the end.
                        If line.StartsWith("Video Width") Then
                            ' For example, "Video Width=1920" leaves "=1920", and the step after
                            ' the loop reduces it to "1920".
                            info = Replace(line, "Video Width", "")
                        End If
                    Case PresetValue.PRESET_VIDEO_HEIGHT
                        If line.StartsWith("Video Height") Then
                            info = Replace(line, "Video Height", "")
                        End If
                    Case PresetValue.PRESET_VIDEO_FPS
                        If line.StartsWith("Video FPS") Then
                            info = Replace(line, "Video FPS", "")
                        End If
                    Case PresetValue.PRESET_VIDEO_CODEC
                        If line.StartsWith("Video Codec") Then
                            info = Replace(line, "Video Codec", "")
                        End If
                    Case PresetValue.PRESET_VIDEO_BITRATE
                        If line.StartsWith("Video Bitrate") Then
                            info = Replace(line, "Video Bitrate", "")
                        End If
                    Case PresetValue.PRESET_VIDEO_ASPECT
                        If line.StartsWith("Video Aspect") Then
                            info = Replace(line, "Video Aspect", "")
                        End If
                    Case PresetValue.PRESET_AUDIO_CODEC
                        If line.StartsWith("Audio Codec") Then
                            info = Replace(line, "Audio Codec", "")
                        End If
                    Case PresetValue.PRESET_AUDIO_CHANNELS
                        If line.StartsWith("Audio Channels") Then
                            info = Replace(line, "Audio Channels", "")
                        End If
                    Case PresetValue.PRESET_AUDIO_SAMPLE_RATE
                        ' The full three-word key is required, so a line reading only "Audio
                        ' Sample" does not match and leaves the earlier result in place.
                        If line.StartsWith("Audio Sample Rate") Then
                            info = Replace(line, "Audio Sample Rate", "")
                        End If
                    Case PresetValue.PRESET_AUDIO_BITRATE
                        If line.StartsWith("Audio Bitrate") Then
                            info = Replace(line, "Audio Bitrate", "")
                        End If
                    Case PresetValue.PRESET_AUDIO_BITSIZE
                        If line.StartsWith("Audio Bitsize") Then
                            info = Replace(line, "Audio Bitsize", "")
                        End If
                    Case PresetValue.PRESET_DVD_TITLE
                        ' DVD and BluRay keys carry their own prefixes, so a DVD title line never
                        ' fills a BluRay request and the reverse.
                        If line.StartsWith("DVD Title") Then
                            info = Replace(line, "DVD Title", "")
                        End If
                    Case PresetValue.PRESET_DVD_OUTPUT_TYPE
                        If line.StartsWith("DVD Output Type") Then
                            info = Replace(line, "DVD Output Type", "")
                        End If
                    Case PresetValue.PRESET_DVD_QUALITY
                        If line.StartsWith("DVD Quality") Then
                            info = Replace(line, "DVD Quality", "")
                        End If
                    Case PresetValue.PRESET_DVD_DISC_SIZE
                        If line.StartsWith("DVD Disc Size") Then
                            info = Replace(line, "DVD Disc Size", "")
                        End If
                    Case PresetValue.PRESET_DVD_DRIVE_NAME
                        If line.StartsWith("DVD Drive Name") Then
                            info = Replace(line, "DVD Drive Name", "")
                        End If
                    Case PresetValue.PRESET_BLURAY_TITLE
                        If line.StartsWith("BluRay Title") Then
                            info = Replace(line, "BluRay Title", "")
                        End If
                    Case PresetValue.PRESET_BLURAY_OUTPUT_TYPE
                        If line.StartsWith("BluRay Output Type") Then
                            info = Replace(line, "BluRay Output Type", "")
                        End If
                    Case PresetValue.PRESET_BLURAY_DISC_SIZE
                        If line.StartsWith("BluRay Disc Size") Then
                            info = Replace(line, "BluRay Disc Size", "")
                        End If
                    Case PresetValue.PRESET_BLURAY_DRIVE_NAME
                        If line.StartsWith("BluRay Drive Name") Then
                            info = Replace(line, "BluRay Drive Name", "")
                        End If
                End Select
            Next
        Catch ex As Exception
            ' The enum is converted to its underlying integer for the log, so the entry records
            ' the requested key as a number next to the full preset text.
            MainModule.LogsForm_Add(String.Concat(GetExceptionInfo(ex), " -> On Getting Preset Info :" & vbNewLine & vbTab, PresetData, vbNewLine & "Preset Value From: ", CStr(CInt(ValueFrom)), vbNewLine), MainModule.LogsSection.ErrorMsg)
            ' The value is reset here because a match found before the exception could otherwise
            ' be returned as if the scan had finished.
            info = "unknown"
        End Try
        ' A "key=value" line (frmSearch's and FrmFormatSetting's preset text) leaves its "=".
        If info.StartsWith("=") Then info = info.Substring(1)
        ' Trim is used only for this emptiness test, so "Video Codec=" and "Video Codec=   " both
        ' give "Unknown", while a non-empty value keeps its own spaces.
        If Trim(info) = "" Then
            info = "Unknown"
        End If
        ' The result is not trimmed, so "Video FPS= 25" comes back as " 25" and callers that parse
        ' numbers must allow for surrounding whitespace.
        Return info
    End Function
End Module
