' Turns a DVD or Blu-ray source into one file-list row for each readable title. Each routine opens
' one ConverterControl and reads the disc-level media description, then takes the title count from
' it. It then walks titles from 1 upward, querying a fresh description for every title after the
' first. From each description it pulls duration, frame size, subtitle and audio lists and a
' screenshot, and hands them with the raw description to FileList.Add. A wait form shows progress
' and can stop the walk, and each path out of either Sub disposes the ConverterControl.
Option Strict Off
Imports VideoConverterPro.PublicClass
Imports VideoConverterPro.MediaTools

Partial Module MediaTools

    ''' <summary>
    ''' Add DVD
    ''' </summary>
    Public Sub AddDVD(ByVal DVDPath As String)
        Dim TotalTitleNumber As Integer
        Dim DVDName As String
        Dim TitleNo As Integer
        Dim ShortMovieCount As Integer
        Dim ScreenShotImage As Image

        ' One ConverterControl serves the disc query, every per-title query and every screenshot,
        ' so it must stay alive until the loop ends.
        Dim tempConverterCtrl As New ConverterControl
        Dim Screenshot_Time As Double = 0
        Try

            ' The wait form opens with a count of zero because the title total is not known until
            ' the disc description is read.
            WaitForm_Show(FrmMain, 0, True)

            ' An empty title argument asks for the disc-level description, and inside the loop
            ' that same text doubles as title 1's description.
            Dim rs As String = tempConverterCtrl.GetMediaInfo_RAW(ConverterControl.InputTypeName.IsDVD, DVDPath, "")

            'If DVD Lib have R6025 Error. it's system-original:See DecideOutputFolder(). 2011.06.18
            If rs = MSG_Error Then
                ' An MSG_Error answer leaves quietly, with no message box.
                WaitForm_Hide()
                tempConverterCtrl.Dispose()
                Exit Sub
            End If

            ' An empty answer means nothing readable came back, so the user is warned about the
            ' disc before leaving.
            If rs = "" Then
                WaitForm_Hide()
                MessageBox.Show(My.Resources.GlobalString.ConverterControl_GetMediaInfo_RAW_TheDiscMayBeDirtyOrScratchedOrTheDiscManufacturerMayHaveEncodedTheDiscIncorrectly, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                tempConverterCtrl.Dispose()
                Exit Sub
            End If

            'Total Titles
            TotalTitleNumber = CInt(Val(GetMediaInfo(rs, MediaInfoType.DVD_TOTAL_TITLES, "")))

            ' Val yields 0 for non-numeric text, so an unreadable total makes the loop run zero
            ' times. The wait form is reopened with the real total, which WaitForm_Update is later
            ' fed TitleNo against.
            WaitForm_Hide()
            WaitForm_Show(FrmMain, TotalTitleNumber, True)

            'Getting DVD Name
            DVDName = GetMediaInfo(rs, MediaInfoType.DVD_VOLUME_ID, "")
            ' GetMediaInfo answers "N/A" for a disc without a volume name.
            If DVDName <> "N/A" Then
                ' The trailing space separates the volume name from the title label built in the
                ' loop.
                DVDName = DVDName & " "
            Else
                DVDName = ""
            End If

            ' ShortMovieCount counts only titles that were read, so labels stay consecutive: with
            ' three titles where title 2 fails, title 3 is listed as Title 2.
            ShortMovieCount = 0
            For TitleNo = 1 To TotalTitleNumber
                ' Cancel is checked once per title; the DoEvents at the end of each pass is what
                ' lets a press on the wait form be noticed.
                If WaitForm_PushedCancel Then
                    WaitForm_Hide()
                    Exit For
                End If

                'Getting Titles
                If TitleNo > 1 Then
                    ' Title 1 reuses the disc-level description already in rs; later titles need
                    ' their own query.
                    rs = ""
                    rs = tempConverterCtrl.GetMediaInfo_RAW(ConverterControl.InputTypeName.IsDVD, DVDPath, CStr(TitleNo))
                End If

                ' A failed or empty title is skipped with no row and no count increase.
                If rs <> MSG_Error And rs <> "" Then
                    Dim TitleLength As Double = Val(GetMediaInfo(rs, MediaInfoType.DVD_TITLE_LENGTH, TitleNo.ToString))

                    'GetFrameSize
                    Dim InStr1 As String = GetMediaInfo(rs, MediaInfoType.VIDEO_WIDTH, "") & "×" & GetMediaInfo(rs, MediaInfoType.VIDEO_HEIGHT, "")

                    ' The raw subtitle id list is kept alongside the readable names built from the
                    ' same ids.
                    Dim InStr3 As String = GetMediaInfo(rs, MediaInfoType.SUBTITLE_ID, "")

                    Dim InStr2 As String = GetSubtitleNameList(GetMediaInfo(rs, MediaInfoType.SUBTITLE_ID, ""), rs, True)
                    Dim InStr4 As String = GetMediaInfo(rs, MediaInfoType.AUDIO_ID, "")

                    Dim InStr5 As String = GetAudioNameList(GetMediaInfo(rs, MediaInfoType.AUDIO_ID, ""), rs)

                    ' The id list that goes to FileList.Add ends in EntrySeparator when subtitles
                    ' exist.
                    If InStr3 = "N/A" Then
                        ' A title without subtitles gets MSG_Error, the bare separator that hides
                        ' the row's subtitle picker.
                        InStr3 = MSG_Error
                    Else
                        InStr3 &= EntrySeparator
                    End If

                    ShortMovieCount = ShortMovieCount + 1
                    WaitForm_Update(DVDName & My.Resources.GlobalString.AddDVD_Title_ & ShortMovieCount.ToString, "", TitleNo)

                    ' The unknown-size placeholder is swapped for the localized text shown to the
                    ' user.
                    If InStr1 = FrameSize_Unknown Then InStr1 = My.Resources.GlobalString.AddMedia_FrameSize_Unknown

                    'Check Screenshot_Time. "Val" Function cannot show Timespan, It changed to Int.
                    If TitleLength >= DiscScreenShot_Time Then
                        ' Long titles are shot at DiscScreenShot_Time. Shorter ones are shot at
                        ' half their length, rounded first: 7.6 seconds gives CLng 8, then 8 \ 2 =
                        ' 4. A 1.2-second title gives 1 \ 2 = 0.
                        Screenshot_Time = DiscScreenShot_Time
                    Else
                        Screenshot_Time = CLng(TitleLength) \ 2
                    End If

                    ScreenShotImage = tempConverterCtrl.GetScreenShot(ConverterControl.InputTypeName.IsDVD, DVDPath, 1, Screenshot_Time, TitleNo)

                    'Adding info.
                    FileList.Add(DVDName & My.Resources.GlobalString.AddDVD_Title_ & ShortMovieCount.ToString, _
                                    GetMediaInfo(rs, MediaInfoType.DVD_TITLE_LENGTH_TIME_FORMAT, CStr(TitleNo)) & ".  " & InStr1, InStr2, InStr3, InStr5, InStr4, _
                                    GetThumbnail(M_MediaType.MediaType_DVD, ScreenShotImage, FileList.ImageWidth, FileList.ImageHeight, ImageSizeStyle.AutoCropping), _
                                    rs)
                    ' Yields to the message loop so the list repaints and the cancel button
                    ' responds between titles.
                    My.Application.DoEvents()
                End If
            Next

            ' Both the normal end and a cancel reach here, so the form is hidden and the control
            ' disposed once the loop stops.
            WaitForm_Hide()
            tempConverterCtrl.Dispose()

        Catch se As Security.SecurityException
            ' The security case also shows the stack trace; the general case names the path that
            ' could not be read.
            tempConverterCtrl.Dispose()
            WaitForm_Hide()
            MessageBox.Show(My.Resources.GlobalString.AddFile_SecurityErrorPleaseContactYourAdministratorForDetails & vbNewLine & se.Message & vbNewLine & se.StackTrace, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Catch ex As Exception
            tempConverterCtrl.Dispose()
            WaitForm_Hide()
            MessageBox.Show(My.Resources.GlobalString.AddDVD_CannotReadTheFolder & DVDPath & "." & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    ''' <summary>
    ''' Add Bludisc
    ''' </summary>
    Public Sub AddBD(ByVal BlurayPath As String)
        Dim num_titles As Integer
        Dim DVDName As String
        Dim TitleNo As Integer
        Dim ShortMovieCount As Integer
        Dim ScreenShotImage As Image

        ' Unlike AddDVD, no wait form appears before the disc query, and only MSG_Error is tested,
        ' so an empty answer goes on to the title count.
        Dim tempConverterCtrl As New ConverterControl
        Dim Screenshot_Time As Double = 0
        Try
            Dim rs As String = tempConverterCtrl.GetMediaInfo_RAW(ConverterControl.InputTypeName.IsBluray, BlurayPath, "")

            'If Bluraylib have R6025 Error. it's system-original:See ConverterControl. 2011.06.22
            If rs = MSG_Error Then
                tempConverterCtrl.Dispose()
                Exit Sub
            End If

            'Total Titles
            num_titles = CInt(Val(GetMediaInfo(rs, MediaInfoType.BLURAY_TOTAL_TITLES, "")))

            ' Val turns a non-numeric total into 0, which skips the loop; the count also sets up
            ' the wait form.
            WaitForm_Show(FrmMain, num_titles, True)

            'Getting Disc Name
            DVDName = "MyBluray"
            ' The disc label is the fixed text MyBluray rather than a name read from the disc, and
            ' appending an empty string leaves it as it is.
            If DVDName <> MSG_Error Then
                DVDName = DVDName & ""
            Else
                DVDName = ""
            End If

            ShortMovieCount = 0
            For TitleNo = 1 To num_titles
                If WaitForm_PushedCancel Then
                    WaitForm_Hide()
                    Exit For
                End If

                'Getting Titles
                If TitleNo > 1 Then
                    rs = ""
                    rs = tempConverterCtrl.GetMediaInfo_RAW(ConverterControl.InputTypeName.IsBluray, BlurayPath, CStr(TitleNo))
                End If

                ' Only MSG_Error skips a title here, so an empty description would still produce a
                ' row.
                If rs <> MSG_Error Then
                    Dim TitleLength As Double = Val(GetMediaInfo(rs, MediaInfoType.BLURAY_TITLE_LENGTH, TitleNo.ToString))

                    'GetFrameSize
                    Dim InStr1 As String = GetMediaInfo(rs, MediaInfoType.VIDEO_WIDTH, "") & "×" & GetMediaInfo(rs, MediaInfoType.VIDEO_HEIGHT, "")
                    Dim InStr3 As String = GetMediaInfo(rs, MediaInfoType.SUBTITLE_ID, "")

                    Dim InStr2 As String = GetSubtitleNameList(GetMediaInfo(rs, MediaInfoType.SUBTITLE_ID, ""), rs, True)

                    Dim InStr4 As String = GetMediaInfo(rs, MediaInfoType.AUDIO_ID, "")
                    Dim InStr5 As String = GetAudioNameList(GetMediaInfo(rs, MediaInfoType.AUDIO_ID, ""), rs)

                    ' An empty id list becomes AllString. Otherwise the ids pass through
                    ' unchanged, with no separator appended as AddDVD does.
                    If InStr3 = "" Then
                        InStr3 = AllString
                    Else
                        InStr3 &= ""
                    End If

                    ShortMovieCount = ShortMovieCount + 1
                    ' The label puts a space and VolumeCDName between the disc label and the
                    ' running count.
                    WaitForm_Update(DVDName & " " & My.Resources.GlobalString.VolumeCDName & ShortMovieCount.ToString, "", TitleNo)

                    If InStr1 = FrameSize_Unknown Then InStr1 = My.Resources.GlobalString.AddMedia_FrameSize_Unknown

                    'Check Screenshot_Time. "Val" Function cannot show Timespan, It changed to Int.
                    If TitleLength < DiscScreenShot_Time Then
                        ' The same choice as AddDVD with the test inverted. A title exactly
                        ' DiscScreenShot_Time long uses the constant either way.
                        Screenshot_Time = CLng(TitleLength) \ 2
                    Else
                        Screenshot_Time = DiscScreenShot_Time
                    End If

                    ' The call matches AddDVD's except that its third argument is 60 in place of
                    ' 1.
                    ScreenShotImage = tempConverterCtrl.GetScreenShot(ConverterControl.InputTypeName.IsBluray, BlurayPath, 60, Screenshot_Time, TitleNo)

                    'Adding info.
                    FileList.Add(DVDName & " " & My.Resources.GlobalString.VolumeCDName & ShortMovieCount.ToString, _
                                 GetMediaInfo(rs, MediaInfoType.BLURAY_TITLE_LENGTH_TIME_FORMAT, CStr(TitleNo)) & ".  " & InStr1, InStr2, InStr3, InStr5, InStr4, _
                                 GetThumbnail(M_MediaType.MediaType_BD, ScreenShotImage, FileList.ImageWidth, FileList.ImageHeight, ImageSizeStyle.AutoCropping), _
                                 rs)
                    My.Application.DoEvents()
                End If
            Next

            ' Cancel and normal completion both arrive here to hide the wait form and release the
            ' control.
            WaitForm_Hide()
            tempConverterCtrl.Dispose()

        Catch se As Security.SecurityException
            ' Each handler disposes the control before reporting, so a failure midway through the
            ' titles does not leave it open.
            tempConverterCtrl.Dispose()
            WaitForm_Hide()
            MessageBox.Show(My.Resources.GlobalString.AddFile_SecurityErrorPleaseContactYourAdministratorForDetails & vbNewLine & se.Message & vbNewLine & se.StackTrace, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Catch ex As Exception
            tempConverterCtrl.Dispose()
            WaitForm_Hide()
            MessageBox.Show(My.Resources.GlobalString.AddDVD_CannotReadTheFolder & BlurayPath & "." & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Module
