Namespace My

    Partial Friend Class MyApplication

        Public Enum ApplicationMode
            Start
        End Enum

        Public Property Mode As ApplicationMode = ApplicationMode.Start

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.VideoConverterPro.FrmMain
        End Sub

    End Class

End Namespace
