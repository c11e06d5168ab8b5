' Runs a one-time update check when the timer fires, and adds conversion messages, prefixed with
' msgPre, to the log form.
Imports System.Threading

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    Private Sub Timer_CheckUpdate_Tick(sender As Object, e As EventArgs) Handles Timer_CheckUpdate.Tick
        ' Disabling the timer first stops further ticks, so the check runs once per enable.
        Timer_CheckUpdate.Enabled = False
        VideoConverterPro.Activate.CheckUpdate(False)
    End Sub
    Private Sub Converter_Log(ByVal LogString As String)
        ' Any exception raised while logging is caught and discarded, so it never reaches the
        ' caller.
        Try
            LogsForm_Add(msgPre & " " & LogString, LogsSection.ConversionLog)
        Catch ex As Exception

        End Try
    End Sub
End Class
