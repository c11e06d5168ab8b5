''' <summary>
''' Checks the program's state at start-up: the main window is visible, the list is empty, the
''' converter and training parts exist, and the drag hint and Activate menu are shown while
''' conversion is hidden.
''' </summary>
<Collection("Program")>
Public Class StartTests

    <Fact>
    Public Sub Start_ShowsTheMainWindowWithAnEmptyListAndTheActivateMenu()
        ' All values are read in one OnUi call, so they come from a single moment on the program's
        ' thread.
        Dim State = OnUi(Function() New With {
            .Visible = Main.Visible,
            .Rows = MainModule.FileList.Count,
            .Converter = PrivateField(Main, "Converter"),
            .Training = PrivateField(Main, "TrainingMotion"),
            .Activate = Main.ActivateToolStripMenuItem.Visible,
            .Hint = Main.Panel_DragFile.Visible,
            .Converting = Main.Panel_Bottom.Visible})
        Assert.True(State.Visible)
        Assert.Equal(0, State.Rows)
        Assert.NotNull(State.Converter)
        Assert.NotNull(State.Training)
        Assert.True(State.Activate)
        Assert.True(State.Hint)
        Assert.False(State.Converting)
        Assert.Equal(VideoConverterPro.Activate.LicenseReportType.NotActivated, VideoConverterPro.Activate.App_IsActivated)
    End Sub

End Class
