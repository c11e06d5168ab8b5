' Handles the main form's help-area menu clicks and hands queued command-line entries to the file
' list. A click is routed by the sender's name against resource strings, and then either opens a
' configured URL, makes a call, or shows a modal dialog. Any failure is logged together with the
' item name. The timer tick turns itself off, copies CommandList into an array, clears the list
' and passes the array to MediaTools.AddFile.
Imports System.Threading
Imports Microsoft.Win32
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Imports VideoConverterPro.Mp4v2DotNet
Imports System.Data.SqlClient

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Header Menu"

    Private Sub HelpMenu_Click(sender As Object, e As EventArgs) Handles HelpMenu.Click, ContactSupportMenu.Click, EvlaRixMoreProductMenu.Click, CheckForUpdatesMenu.Click, PreferencesMenu.Click, FeedbackMenu.Click, AboutMenu.Click
        Try
            ' Menu entries are matched by their names, so an item whose name matches no case does
            ' nothing.
            Select Case sender.Name
                Case My.Resources.HelpFrmGuide
                    Process.Start(My.Settings.URL_Help)

                Case My.Resources.HelpSupportMenu
                    Process.Start(My.Settings.URL_Support)

                Case My.Resources.MenuMoreProducts
                    Process.Start(My.Settings.URL_MoreProduct)

                Case My.Resources.HelpShowTraining
                    TrainingMotion.Hide()   ' Esconder painel de treinamento
                    VideoConverterPro.Activate.CheckUpdate(True)

                Case My.Resources.HelpPreferences
                    TrainingMotion.Hide()   ' Esconder painel de treinamento
                    ' ShowDialog blocks until the preferences window closes, so the dictionary
                    ' rebuild and control-text refresh below run only after that.
                    FrmPreferences.ShowDialog()
                    MediaTools.Setup_DataDictionary()
                    SetFormCtrlText()

                Case My.Resources.HelpRequest
                    TrainingMotion.Hide()   ' Esconder painel de treinamento
                    FrmFeedback.ShowDialog()

                Case My.Resources.HelpAboutMenu
                    TrainingMotion.Hide()   ' Esconder painel de treinamento
                    frmAbout.ShowDialog()
            End Select
        Catch ex As Exception
            ' The sender's name is appended so the log shows which menu item failed.
            LogsForm_Add(ex.Message & " " & sender.Name, LogsSection.ErrorMsg)
        End Try
    End Sub
#End Region

#Region "Timer_CommandLine"

    Private Sub Timer_CommandLine_Tick(sender As Object, e As EventArgs) Handles Timer_CommandLine.Tick
        Try
            ' To avoid multiple calling (triggered too often by the Timer)
            Timer_CommandLine.Enabled = False   ' stop

            ' The upper bound Count - 1 sizes the array to the list: three queued entries give
            ' indices 0 to 2, and an empty list gives a zero-length array.
            Dim arrCommand(0 To CommandList.Count - 1) As String
            Dim item As String
            Dim i As Integer = 0
            For Each item In CommandList
                arrCommand(i) = item
                i += 1
            Next
            ' Clearing after the copy keeps the same entries from being passed again on a later
            ' tick.
            CommandList.Clear()

            MediaTools.AddFile(arrCommand, False)

        Catch ex As Exception
            LogsForm_Add(ex.Message, LogsSection.ErrorMsg)

        End Try
    End Sub

#End Region

End Class
