Namespace My

    Partial Friend Class MyApplication

        Public Enum ApplicationMode
            Start
        End Enum

        Public Property Mode As ApplicationMode = ApplicationMode.Start

        Public Sub New()
            ' As the application designer writes it: My.Settings (the preferences) are saved at exit.
            SaveMySettingsOnExit = True
        End Sub

        ' Handlers that take member names from the hidden strings fail under the string stand-in
        ' (see README); the failure is logged and the program goes on.
        Private Sub MyApplication_UnhandledException(sender As Object, e As ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            LogsForm_Add(e.Exception.ToString, LogsSection.ErrorMsg)
            e.ExitApplication = False
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.VideoConverterPro.FrmMain
        End Sub

    End Class

End Namespace
