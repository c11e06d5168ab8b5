Imports System.Reflection
Imports System.Threading

''' <summary>
''' The video editor (FrmEditVideo) opened from a row's Edit button, its controls, Apply
''' storing the edits on the row, previous/next, and the equaliser presets.
''' </summary>
<Collection("Program")>
Public Class EditorTests

    Private Shared ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "editor-tests")

    ''' <summary>
    ''' Each clip is a 20-second 640x480 test pattern at 25 fps with a sine tone. It is made only
    ''' when the file is missing, so later tests and runs reuse it. The 640x480 size is what the
    ''' crop checks rely on: 480 is the full height, and 320 is half the width.
    ''' </summary>
    Private Shared Function MakeVideo(Name As String) As String
        Directory.CreateDirectory(Folder)
        Dim File As String = Path.Combine(Folder, Name)
        If Not IO.File.Exists(File) Then
            ' WaitForExit makes the clip complete before any row is added from it. -shortest ends
            ' the file at the shorter stream, and both streams here last 20 s.
            Process.Start(New ProcessStartInfo("ffmpeg", "-loglevel error -y -f lavfi -i testsrc=duration=20:size=640x480:rate=25 -f lavfi -i sine=duration=20 -shortest -pix_fmt yuv420p """ & File & """") With {.UseShellExecute = False}).WaitForExit()
        End If
        Return File
    End Function

    ''' <summary>
    ''' An empty list, then one row per name, added as the program's add buttons do (MediaTools.AddFile).
    ''' </summary>
    Private Shared Sub MakeRows(ParamArray Names() As String)
        ' The clips are made on the test thread, so waiting for ffmpeg never holds up the
        ' program's thread. Only the list change runs there.
        Dim Files As String() = Names.Select(AddressOf MakeVideo).ToArray
        OnUi(Function()
                 ' The list is emptied first, so row numbers 0, 1, … follow the order of Names.
                 MainModule.FileList.RemoveAll()
                 MediaTools.AddFile(Files)
                 Return True
             End Function)
    End Sub

    ''' <summary>
    ''' Clicks the row's Edit button and waits until the editor has loaded the row and plays it.
    ''' </summary>
    Private Shared Function OpenEditor(Row As Integer) As FrmEditVideo
        OnUi(Function()
                 ' The Edit button is taken from the list's private per-row button collection,
                 ' indexed by row, and clicked as a user would.
                 CType(PrivateField(MainModule.FileList, "FilePanelEditButton")(Row), Button).PerformClick()
                 Return True
             End Function)
        ' Polls for up to 30 s. The editor only counts as open once it has loaded the row and its
        ' player is playing, because the tests read the player's position and parameters right
        ' away.
        Dim Until As Date = Now.AddSeconds(30)
        Do
            Dim Form As FrmEditVideo = OnUi(Function() Application.OpenForms.OfType(Of FrmEditVideo).FirstOrDefault())
            If Form IsNot Nothing AndAlso OnUi(Function() CBool(PrivateField(Form, "FormIsLoaded")) AndAlso Player(Form).Status = PlayerControl.PlayStatus.Playing) Then Return Form
            ' Once the deadline passes, this assert throws, and that is what ends the loop.
            Assert.True(Now < Until, "The editor did not open.")
            Thread.Sleep(200)
        Loop
    End Function

    ''' <summary>
    ''' Cancel runs the editor's own close path before Dispose. Passing ClearList as False keeps the
    ''' rows, so the editor can be opened again on the same row.
    ''' </summary>
    Private Shared Sub CloseEditor(Form As FrmEditVideo, Optional ClearList As Boolean = True)
        OnUi(Function()
                 Form.Button_Cancel.PerformClick()
                 Form.Dispose()
                 If ClearList Then MainModule.FileList.RemoveAll()
                 Return True
             End Function)
    End Sub

    Private Shared Function Player(Form As FrmEditVideo) As PlayerControl
        Return CType(PrivateField(Form, "Player"), PlayerControl)
    End Function

    ''' <summary>
    ''' Raises a control's event as a user's key or mouse would (OnKeyDown, OnMouseUp...).
    ''' </summary>
    Private Shared Sub Raise(Target As Control, Method As String, Args As EventArgs)
        ' The method is looked up on the control's runtime type with non-public binding and called
        ' with the one argument. The control's own handling runs as if the user had pressed a key
        ' or the mouse.
        Target.GetType.GetMethod(Method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Target, {Args})
    End Sub

    Private Shared Function Edit(Row As Integer, Key As MediaTools.MediaInfoType) As String
        ' Reads a single setting from the row's stored record. Settings the row has never had read
        ' back as "N/A" (see the row 0 check in the first test).
        Return OnUi(Function() MediaTools.GetMediaInfo(MainModule.FileList.GetFileData(Row), Key))
    End Function

    ''' <summary>
    ''' Stores edits on the first row in the editor's formats, as its save does.
    ''' </summary>
    Private Shared Sub StoreEdits(Stored As Dictionary(Of MediaTools.MediaInfoType, String))
        OnUi(Function()
                 ' Every setting is written into the record string in turn, and the result is
                 ' stored once. Only row 0 is ever changed here.
                 Dim Record As String = MainModule.FileList.GetFileData(0)
                 For Each Pair In Stored
                     Record = MediaTools.SetMediaInfo(Record, Pair.Key, Pair.Value)
                 Next
                 MainModule.FileList.SetFileData(0, Record)
                 Return True
             End Function)
    End Sub

    ''' <summary>
    ''' Waits for a modal dialog of the given type to show, then lets Answer run on it.
    ''' </summary>
    Private Shared Sub AnswerDialog(TypeName As String, Answer As Action(Of Form))
        Dim Until As Date = Now.AddSeconds(20)
        Do
            ' A dialog is matched on its type's short Name, exactly, and only while it is visible.
            ' A hidden form left from an earlier step is therefore passed over.
            Dim Dialog As Form = OnUi(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType.Name = TypeName AndAlso f.Visible))
            If Dialog IsNot Nothing Then
                OnUi(Function()
                         ' Answer runs on the program's thread. This still works while the dialog
                         ' is modal, because the dialog's own message loop runs the queued call.
                         Answer(Dialog)
                         Return True
                     End Function)
                Return
            End If
            Assert.True(Now < Until, TypeName & " did not show.")
            Thread.Sleep(200)
        Loop
    End Sub

    <Fact>
    Public Sub EditButton_OpensTheRow_AndApplyStoresTrimCropRotationEffectAndAudioOnIt()
        MakeRows("one.mp4", "two.mp4")
        ' The second row is opened, so the test can also check that row 0 stays unedited.
        Dim Form As FrmEditVideo = OpenEditor(1)
        Try
            Assert.Equal("two.mp4", OnUi(Function() Form.Text))
            ' Once the preview has played a second, an effect goes on from where it is.
            Dim Until As Date = Now.AddSeconds(30)
            ' An empty result means the player has not yet passed one second, and the loop keeps
            ' polling.
            Dim Resumed As String = ""
            Do Until Resumed <> "" OrElse Now > Until
                Thread.Sleep(200)
                Resumed = OnUi(Function()
                                   ' The effect is only clicked once the reported position reaches
                                   ' 1 s. Only then can the restarted preview show a non-zero
                                   ' seek.
                                   If CDbl(PrivateField(Player(Form), "MediaInfo_PlayCurrentPosition")) < 1 Then Return ""
                                   Form.Button_TabEffect.PerformClick()
                                   ' The effect at index 1 is the one later stored as "Sepia".
                                   CType(Form.FlowLayoutPanel_Effects.Controls(1), Button).PerformClick()
                                   Return Player(Form).GetParameters()
                               End Function)
            Loop
            ' The restarted preview must seek with " -ss " followed by a digit from 1 to 9, so a
            ' restart from 0 fails.
            Assert.Matches(" -ss [1-9]", Resumed)
            OnUi(Function()
                     Form.UpDown_TrimStart.Value = 1
                     ' With a start of 1 and an end of 3, the stored duration is 3 − 1 = 2, as
                     ' checked below.
                     Form.UpDown_TrimEnd.Value = 3
                     Form.Button_TabAdjust.PerformClick()
                     Form.Button_Crop.PerformClick()
                     ' The key down and key up around the value change wrap it the way typing a
                     ' digit would. 320 is half the 640-pixel width.
                     Raise(Form.UpDown_CropWidth, "OnKeyDown", New KeyEventArgs(Keys.D0))
                     Form.UpDown_CropWidth.Value = 320
                     Raise(Form.UpDown_CropWidth, "OnKeyUp", New KeyEventArgs(Keys.D0))
                     Form.Button_Crop.PerformClick()
                     ' The third rotation button is stored as "90".
                     Form.Button_Rotation3.PerformClick()
                     Form.Button_TabEffect.PerformClick()
                     CType(Form.FlowLayoutPanel_Effects.Controls(1), Button).PerformClick()
                     Form.MyTrackBar_AdjustBrightness.Value = 30
                     Form.Button_TabAudio.PerformClick()
                     ' The first equaliser slider is the volume. Its value of -4 is stored as
                     ' "-20", i.e. five units per step.
                     Form.TrackBar_EQ_0.Value = -4
                     Form.Button_Audio_Mono.PerformClick()
                     Return True
                 End Function)
            ' The preview parameters are read before Apply, so they reflect the controls as set.
            Dim Preview As String = OnUi(Function() Player(Form).GetParameters())
            OnUi(Function()
                     Form.Button_Apply.PerformClick()
                     Return True
                 End Function)

            Assert.Contains("rotate=1,hue=35:0.4", Preview)
            Assert.Equal("1", Edit(1, MediaTools.MediaInfoType.EDIT_TRIM_START))
            Assert.Equal("2", Edit(1, MediaTools.MediaInfoType.EDIT_TRIM_DURATION))
            ' The crop width can drift by a pixel or two, so a range around 320 is accepted.
            Assert.InRange(CInt(Edit(1, MediaTools.MediaInfoType.EDIT_CROP_WIDTH)), 318, 322)
            Assert.Equal("480", Edit(1, MediaTools.MediaInfoType.EDIT_CROP_HEIGHT))
            Assert.Equal("90", Edit(1, MediaTools.MediaInfoType.EDIT_ROTATION))
            Assert.Equal("Sepia", Edit(1, MediaTools.MediaInfoType.EDIT_VIDEO_FILTER))
            Assert.Equal("30", Edit(1, MediaTools.MediaInfoType.EDIT_ADJUST_BRIGHTNESS))
            Assert.Equal("-20", Edit(1, MediaTools.MediaInfoType.EDIT_AUDIO_VOLUME))
            Assert.Equal("Mono", Edit(1, MediaTools.MediaInfoType.EDIT_AUDIO_CHANNELS))
            Assert.Equal("N/A", Edit(0, MediaTools.MediaInfoType.EDIT_ROTATION))
            ' Apply also shows the list's edited mark on the row it stored.
            Assert.True(OnUi(Function() CType(PrivateField(MainModule.FileList, "FilePanelEditedTag")(1), Control).Visible))
        Finally
            ' This runs even after a failed assert. It closes the editor and empties the list, so
            ' the next test starts clean.
            CloseEditor(Form)
        End Try
    End Sub

    ''' <summary>
    ''' Stored edits come back on the controls and in the preview, and an Apply writes them again
    ''' unchanged: the editor's save, its read-back and the player use one format per setting.
    ''' </summary>
    <Fact>
    Public Sub StoredEdits_ReadBackIntoTheControlsAndThePreview_AndSaveUnchanged()
        MakeRows("one.mp4")
        ' Every value is in the format the editor's save writes. Apply is later expected to
        ' reproduce each one exactly, apart from the crop width.
        Dim Stored As New Dictionary(Of MediaTools.MediaInfoType, String) From {
            {MediaTools.MediaInfoType.EDIT_TRIM_START, "2"}, {MediaTools.MediaInfoType.EDIT_TRIM_DURATION, "5"},
            {MediaTools.MediaInfoType.EDIT_CROP_WIDTH, "320"}, {MediaTools.MediaInfoType.EDIT_CROP_HEIGHT, "240"},
            {MediaTools.MediaInfoType.EDIT_CROP_LEFT, "0"}, {MediaTools.MediaInfoType.EDIT_CROP_TOP, "0"},
            {MediaTools.MediaInfoType.EDIT_ROTATION, "270"}, {MediaTools.MediaInfoType.EDIT_ASPECT_RATIO, "16:9"},
            {MediaTools.MediaInfoType.EDIT_DEINTERLACE, "1"}, {MediaTools.MediaInfoType.EDIT_VIDEO_FILTER, "GrayScale"},
            {MediaTools.MediaInfoType.EDIT_AUDIO_VOLUME, "-20"}, {MediaTools.MediaInfoType.EDIT_AUDIO_CHANNELS, "Extra Stereo"},
            {MediaTools.MediaInfoType.EDIT_AUDIO_EQ_VALUE, "1:2:3:4:5:6:7:8:9:10"}}
        ' The edits are stored before the editor opens, so they are what it reads on load.
        StoreEdits(Stored)
        Dim Form As FrmEditVideo = OpenEditor(0)
        Try
            ' All controls are read in one call on the program's thread, giving a single
            ' consistent snapshot.
            Dim Shown = OnUi(Function() New With {
                .Start = Form.UpDown_TrimStart.Value, .End_ = Form.UpDown_TrimEnd.Value,
                .Rotation = Form.Button_Rotation3.Text, .Wide = Form.Button_Aspect169.BackColor = SkinColors.Color_ButtonSelected,
                .Deinterlace = Form.Button_Deinterlace.BackColor = SkinColors.Color_ButtonSelected,
                .Gray = Form.FlowLayoutPanel_Effects.Controls(7).BackColor = SkinColors.Color_Button_EffectSelected,
                .Volume = Form.TrackBar_EQ_0.Value, .Extra = Form.Button_Audio_ExtraStereo.BackColor = SkinColors.Color_ButtonSelected,
                .Band10 = Form.TrackBar_EQ_10.Value, .Fonts = Form.ComboBox_Subtitle_FontName.Items.Count, .SubtitleTab = Form.Button_TabSubtitle.Visible,
                .Preview = Player(Form).GetParameters()})
            Assert.Equal(2D, Shown.Start)
            ' The trim end shown is start plus duration: 2 + 5 = 7.
            Assert.Equal(7D, Shown.End_)
            ' A stored 270 selects the third rotation button and shows on it as "270°". Stored 90
            ' was also written through that button in the first test.
            Assert.Equal("270°", Shown.Rotation)
            Assert.True(Shown.Wide)
            Assert.True(Shown.Deinterlace)
            Assert.True(Shown.Gray)
            ' The stored volume of -20 comes back as slider -4, the reverse of the five-per-step
            ' mapping above.
            Assert.Equal(-4, Shown.Volume)
            Assert.True(Shown.Extra)
            ' The eleventh slider shows the tenth value of the ten colon-separated equaliser
            ' values, 10.
            Assert.Equal(10, Shown.Band10)
            Assert.True(Shown.Fonts > 0 And Shown.SubtitleTab)
            ' The preview's -vf chain keeps the order crop, rotate, pp, hue, then a space.
            ' Rotation 270 appears as rotate=2 here, where 90 gave rotate=1 in the first test.
            Assert.Contains("-vf crop=320:240:0:0,rotate=2,pp=fd,hue=0:0 ", Shown.Preview)

            OnUi(Function()
                     ' This Apply changes nothing, so every stored string must be written back as
                     ' it was.
                     Form.Button_Apply.PerformClick()
                     Return True
                 End Function)
            ' The crop passes through the preview's pixels, so its width may come back a pixel off.
            For Each Pair In Stored.Where(Function(p) p.Key <> MediaTools.MediaInfoType.EDIT_CROP_WIDTH)
                Assert.Equal(Pair.Value, Edit(0, Pair.Key))
            Next
            ' Same one-to-two-pixel tolerance on the crop width as in the first test.
            Assert.InRange(CInt(Edit(0, MediaTools.MediaInfoType.EDIT_CROP_WIDTH)), 318, 322)
        Finally
            CloseEditor(Form)
        End Try
    End Sub

    <Fact>
    Public Sub EqualiserPresets_ShippedListWithCustomFirst_AddAndRemoveAUserPreset()
        ' The user presets live under the application-data folder, in
        ' CompanyName\ProductName\Preset. The test reads that file directly to check the saves and
        ' removals.
        Dim UserFile As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), Application.CompanyName, Application.ProductName, "Preset", "eq_user_preset.xml")
        MakeRows("one.mp4")
        Dim Form As FrmEditVideo = OpenEditor(0)
        Try
            Dim Shipped = OnUi(Function()
                                   Form.Button_TabAudio.PerformClick()
                                   ' Entry 0 is "Custom". Its Remove button must be disabled, as
                                   ' the Custom preset cannot be removed.
                                   Form.ComboBox_EQ_Preset.SelectedIndex = 0
                                   Dim Custom = New With {.Name = Form.ComboBox_EQ_Preset.Text, .CanRemove = Form.Button_RemoveEQPreset.Enabled}
                                   ' FindStringExact picks the whole name "Rock". Selecting it
                                   ' loads its band values into the sliders.
                                   Form.ComboBox_EQ_Preset.SelectedIndex = Form.ComboBox_EQ_Preset.FindStringExact("Rock")
                                   Return New With {Custom.Name, Custom.CanRemove, .RockBand1 = Form.TrackBar_EQ_1.Value}
                               End Function)
            Assert.Equal("Custom", Shipped.Name)
            Assert.False(Shipped.CanRemove)
            Assert.Equal(5, Shipped.RockBand1)

            OnUi(Function()
                     ' Band 2 is changed before Add, so the saved preset must carry 7 for it.
                     Form.TrackBar_EQ_2.Value = 7
                     ' BeginInvoke queues the click instead of making it here. The modal name
                     ' dialog then opens after this call returns, and OnUi is not held until the
                     ' dialog closes.
                     Form.BeginInvoke(New Action(AddressOf Form.Button_AddEQPreset.PerformClick))
                     Return True
                 End Function)
            AnswerDialog("frmNewPreset", Sub(Dialog)
                                             ' A name that begins a shipped one (Full Bass) is a new preset.
                                             CType(Dialog, frmNewPreset).TextBox_Name.Text = "Full"
                                             CType(Dialog, frmNewPreset).Button_OK.PerformClick()
                                         End Sub)
            ' Gives the save time to reach the file before it is read.
            Thread.Sleep(500)
            Dim Saved As String = File.ReadAllText(UserFile)
            Assert.Contains("<Name>Full</Name>", Saved)
            ' Band 2's element name begins with a digit, so it appears escaped in the XML, the way
            ' XmlConvert.EncodeName writes it.
            Assert.Contains("<_x0032_>7</_x0032_>", Saved)
            Assert.Equal("Full", OnUi(Function() Form.ComboBox_EQ_Preset.Text))

            ' A new editor lists the user's preset again, and Remove deletes it from the file.
            CloseEditor(Form, False)
            ' The rows were kept, so the new editor opens the same row and reads the preset file
            ' afresh.
            Form = OpenEditor(0)
            OnUi(Function()
                     Form.Button_TabAudio.PerformClick()
                     Form.ComboBox_EQ_Preset.SelectedIndex = Form.ComboBox_EQ_Preset.FindStringExact("Full")
                     Return True
                 End Function)
            ' Band 2 reads 7 again, loaded from the saved "Full" preset.
            Assert.Equal(7, OnUi(Function() Form.TrackBar_EQ_2.Value))
            OnUi(Function()
                     ' Remove asks for confirmation in a modal box, so the click is queued in the
                     ' same way as Add.
                     Form.BeginInvoke(New Action(AddressOf Form.Button_RemoveEQPreset.PerformClick))
                     Return True
                 End Function)
            ' Setting DialogResult on a modal form closes it and returns Yes to the code that
            ' showed it.
            AnswerDialog("MessageBoxForm", Sub(Dialog) Dialog.DialogResult = DialogResult.Yes)
            Thread.Sleep(500)
            Assert.DoesNotContain("<Name>Full</Name>", File.ReadAllText(UserFile))
            ' -1 means "Full" is gone from the combo as well as from the file.
            Assert.Equal(-1, OnUi(Function() Form.ComboBox_EQ_Preset.FindStringExact("Full")))
        Finally
            CloseEditor(Form)
        End Try
    End Sub

    <Fact>
    Public Sub PlayerButtons_PreviousNextKeepEachRowsEdits_AndTheSeekTimerRunsOnlyWhileDragging()
        MakeRows("one.mp4", "two.mp4")
        Dim Form As FrmEditVideo = OpenEditor(1)
        Try
            Dim Seek = OnUi(Function()
                                ' Pressing the mouse on the play bar starts the position timer,
                                ' and releasing it stops it. Both states are read inside the same
                                ' UI call.
                                Raise(Form.TrackBar_Play, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                                Dim WhileDragging As Boolean = Form.Timer_SetPos.Enabled
                                Raise(Form.TrackBar_Play, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                                Return New With {WhileDragging, .After = Form.Timer_SetPos.Enabled}
                            End Function)
            Assert.True(Seek.WhileDragging)
            Assert.False(Seek.After)

            ' The first row has a subtitle font of its own, which shows once the editor steps to it.
            Dim SavedFont As String = OnUi(Function() CType(Form.ComboBox_Subtitle_FontName.Items(Form.ComboBox_Subtitle_FontName.Items.Count - 1), Font).Name)
            ' The font is stored on row 0, the row the editor is not showing. It must appear only
            ' once the editor loads that row.
            StoreEdits(New Dictionary(Of MediaTools.MediaInfoType, String) From {{MediaTools.MediaInfoType.EDIT_SUBTITLE_FONT_NAME, SavedFont}})
            OnUi(Function()
                     Form.Button_TabAdjust.PerformClick()
                     ' The rotation is set on row 1, and Backward then leaves that row. Leaving
                     ' saves row 1's rotation as "Mirror".
                     Form.Button_Rotation1.PerformClick()
                     Form.Button_Backward.PerformClick()
                     Return True
                 End Function)
            Assert.Equal("one.mp4", OnUi(Function() Form.Text))
            Assert.Equal(SavedFont, OnUi(Function() Form.ComboBox_Subtitle_FontName.Text))
            Assert.Equal("Mirror", Edit(1, MediaTools.MediaInfoType.EDIT_ROTATION))
            ' On row 0 the first rotation button is unselected, so row 1's choice did not carry
            ' over.
            Assert.True(OnUi(Function() Form.Button_Rotation1.BackColor = SkinColors.Color_Button))
            OnUi(Function()
                     ' Forward returns to row 1, which must show its stored "Mirror" selection
                     ' again.
                     Form.Button_Forward.PerformClick()
                     Return True
                 End Function)
            Assert.Equal("two.mp4", OnUi(Function() Form.Text))
            Assert.True(OnUi(Function() Form.Button_Rotation1.BackColor = SkinColors.Color_ButtonSelected))
            ' Leaving the first row saved it untouched: it does not count as edited.
            Assert.False(OnUi(Function() CType(PrivateField(MainModule.FileList, "FilePanelEditedTag")(0), Control).Visible))
        Finally
            CloseEditor(Form)
        End Try
    End Sub

    ''' <summary>
    ''' A row's edits as the editor stores them reach the encoder: StartConversion hands them to the
    ''' converter, whose inputs and filters carry them, and the output shows them.
    ''' </summary>
    <Fact>
    Public Sub StoredEdits_ReachTheEncodersArguments_AndShowInTheOutput()
        MakeRows("one.mp4")
        Dim Tone As String = Path.Combine(Folder, "tone.wav")
        ' A 1500 Hz tone of 5 s, written as a WAV file, becomes the row's added audio.
        Process.Start(New ProcessStartInfo("ffmpeg", "-loglevel error -y -f lavfi -i sine=f=1500:duration=5 """ & Tone & """") With {.UseShellExecute = False}).WaitForExit()
        Dim Out As String = Path.Combine(Folder, "out")
        ' The output folder is emptied, so the probe reads only this run's file.
        If Directory.Exists(Out) Then Directory.Delete(Out, True)
        Directory.CreateDirectory(Out)
        ' Trimmed to 1-7 s (the trial converts a third, 1-3 s), cropped to the left half, turned 90
        ' degrees, grey, mono, a fifth quieter, bass up and treble down, with the tone as its sound.
        StoreEdits(New Dictionary(Of MediaTools.MediaInfoType, String) From {{MediaTools.MediaInfoType.EDIT_TRIM_START, "1"},
            {MediaTools.MediaInfoType.EDIT_TRIM_DURATION, "6"}, {MediaTools.MediaInfoType.EDIT_CROP_WIDTH, "320"}, {MediaTools.MediaInfoType.EDIT_CROP_HEIGHT, "480"},
            {MediaTools.MediaInfoType.EDIT_CROP_LEFT, "0"}, {MediaTools.MediaInfoType.EDIT_CROP_TOP, "0"}, {MediaTools.MediaInfoType.EDIT_ROTATION, "90"},
            {MediaTools.MediaInfoType.EDIT_ASPECT_RATIO, "Auto"}, {MediaTools.MediaInfoType.EDIT_VIDEO_FILTER, "GrayScale"}, {MediaTools.MediaInfoType.EDIT_AUDIO_CHANNELS, "Mono"},
            {MediaTools.MediaInfoType.EDIT_AUDIO_VOLUME, "-20"}, {MediaTools.MediaInfoType.EDIT_AUDIO_EQ_VALUE, "6:0:0:0:0:0:0:0:0:-3"}, {MediaTools.MediaInfoType.EDIT_AUDIO_ADD, Tone}})
        Dim Arguments As String = OnUi(Function()
                                           Global.VideoConverterPro.My.Settings.History_SaveVideoFolder = Out
                                           MainModule.MergeOutputFiles = False
                                           ' The output format is one "key=value" line per
                                           ' setting, joined with CR LF.
                                           MainModule.OutputFormatSetting_Current = Join({"Format Type=Video", "Format=MP4", "Video Codec=libx264", "Video Width=640", "Video Height=480", "Video FPS=25", "Audio Codec=aac", "Audio Channels=2", "Audio Sample Rate=44100", "Audio Bitrate=128"}, vbCrLf)
                                           ' The converter's private row index is set to 0 by
                                           ' reflection, then StartConversion is called directly.
                                           ' Its started process's arguments are read back.
                                           Main.GetType.GetField("Converter_FileIndex", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Main, 0)
                                           Main.GetType.GetMethod("StartConversion", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Main, Nothing)
                                           Return CType(PrivateField(PrivateField(Main, "Converter"), "PS"), Process).StartInfo.Arguments
                                       End Function)
        Assert.Contains(" -ss 1 -t 2 -i """, Arguments)
        ' The tone is the second input. The video is mapped from input 0 (the "?" makes it
        ' optional) and the audio from input 1.
        Assert.Contains(" -i """ & Tone & """ -map 0:v:0? -map 1:a:0 ", Arguments)
        ' Crop and hue come before transpose=1 for the 90-degree turn, and the scale to the
        ' preset's 640x480 comes last.
        Assert.Contains(" -vf crop=320:480:0:0,hue=0:0,transpose=1,scale=640:480:", Arguments)
        ' A volume of -20 becomes 1 − 20/100 = 0.8. Only the non-zero bands get a filter: the
        ' first value, 6, at 31.25 Hz and the tenth, -3, at 16000 Hz.
        Assert.Contains(" -af volume=0.8,equalizer=f=31.25:t=o:w=1:g=6,equalizer=f=16000:t=o:w=1:g=-3 ", Arguments)
        ' The row's "Mono" gives -ac 1, even though the output setting asks for 2 channels.
        Assert.Contains(" -ac 1 ", Arguments)

        Dim Until As Date = Now.AddSeconds(60)
        ' Polls up to 60 s until the row's status is done.
        Do Until OnUi(Function() MainModule.FileList.GetStatus(0) = FileListControl.RowStatus.List_Done)
            Assert.True(Now < Until, "The row did not convert.")
            Thread.Sleep(200)
        Loop
        OnUi(Function()
                 ' The finished windows are copied to a list first, because closing a form changes
                 ' OpenForms while it is being walked.
                 For Each Finished In Application.OpenForms.OfType(Of FrmFinished).ToList
                     Finished.Close()
                 Next
                 Return True
             End Function)
        Dim Probe As New ProcessStartInfo("ffprobe", "-v error -show_entries stream=width,height,channels:format=duration -of default=nw=1 """ & Path.Combine(Out, "one.mp4") & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        ' ffprobe prints plain key=value lines. The 480x320 turned picture scaled to 640 wide
        ' gives 320 × 640 / 480 ≈ 426.7, which is reported as 426.
        Dim Shown As String = Process.Start(Probe).StandardOutput.ReadToEnd()
        ' Half the width, turned a quarter: 480x320, fitted in the preset's 640x480.
        Assert.Contains("width=640" & vbLf & "height=426", Shown)
        Assert.Contains("channels=1", Shown)
        ' Val reads the number after the first "duration=". The trial run should last about the 2
        ' s trimmed length.
        Assert.InRange(Val(Split(Shown, "duration=")(1)), 1.9, 2.1)
    End Sub

    ''' <summary>
    ''' A subtitle burned into a trimmed row keeps the source's times, and the aspect and the
    ''' subtitles apply to the turned picture.
    ''' </summary>
    <Fact>
    Public Sub BurnedSubtitles_FollowTheTrimAndTheTurnedPicture()
        ' The converter is built directly with a 1 s trim start, a 90-degree turn, 16:9 aspect and
        ' a subtitle file. Only its argument string is produced, and no process is started.
        Dim C As New ConverterControl With {.Input_FileName = "/in/one.mp4", .ConvertPassCurrent = 1, .ConvertPassTotal = 1, .Output_FileName = "/out/one.mp4", .Output_Format = "MP4",
            .Output_FormatType = "Video", .Output_VideoCodec = "libx264", .Edit_Trim_Start = 1, .Edit_Rotation = ConverterControl.RotationDegree.Rotate90,
            .Edit_Aspect_Ratio = ConverterControl.AspectRatioType.Aspect_169, .Edit_Subtitle_Add = "/in/one.srt"}
        Dim Arguments As String = CStr(GetType(ConverterControl).GetMethod("Get_FFMpegParameter", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(C, Nothing))
        ' The expected order is setdar after transpose, so the aspect applies to the turned
        ' picture. Then setpts shifts the timestamps forward by the 1 s trim start while the
        ' subtitles burn, so they keep the source's times, and a second setpts resets them to
        ' start at 0.
        Assert.Contains("transpose=1,setdar=16/9,setpts=PTS+1/TB,subtitles=""/in/one.srt"",setpts=PTS-STARTPTS", Arguments)
    End Sub

End Class
