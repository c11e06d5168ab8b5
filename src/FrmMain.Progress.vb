' Keeps the form's menu choices, its total progress bar, its elapsed-time display and its cleanup
' in one place. The final-action and conversion-priority menus act as radio groups: a click clears
' the whole group and checks only the item that was clicked. TotalProgreesbar turns a cumulative
' value into a percentage, or steps it by one when Timer_Progress calls it. Both paths write the
' shared TotalProgressPercent. ShowElapsedTime resets the ElapsedTime counter and switches the
' timer that increments it.
Imports System.ComponentModel
Imports System.Resources
Imports System.Runtime.InteropServices
Imports System.Threading


Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Private Sub FinalAction_DoNothing_Click(sender As Object, e As EventArgs) Handles FinalAction_DoNothing.Click, FinalAction_CloseApp.Click, FinalAction_PlaySound.Click, FinalAction_Shutdown.Click
        FinalAction_DoNothing.Checked = False
        FinalAction_CloseApp.Checked = False
        FinalAction_PlaySound.Checked = False
        FinalAction_Shutdown.Checked = False

        ' sender is late-bound, so Checked is set on whichever of the four items raised the click,
        ' after all four were cleared.
        sender.Checked = True
    End Sub

    Private Sub ConversionPriority_Highest_Click(sender As Object, e As EventArgs) Handles ConversionPriority_Highest.Click, ConversionPriority_AboveNormal.Click, ConversionPriority_Normal.Click, ConversionPriority_BelowNormal.Click
        ConversionPriority_Highest.Checked = False
        ConversionPriority_AboveNormal.Checked = False
        ConversionPriority_Normal.Checked = False
        ConversionPriority_BelowNormal.Checked = False

        Try
            ' The item's name picks the priority, and Highest maps to High. If the assignment
            ' throws, the group stays cleared and the error is logged.
            Select Case sender.Name
                Case "ConversionPriority_Highest" : Converter.ProcessPriority = ProcessPriorityClass.High
                Case "ConversionPriority_AboveNormal" : Converter.ProcessPriority = ProcessPriorityClass.AboveNormal
                Case "ConversionPriority_Normal" : Converter.ProcessPriority = ProcessPriorityClass.Normal
                Case "ConversionPriority_BelowNormal" : Converter.ProcessPriority = ProcessPriorityClass.BelowNormal
            End Select

            sender.Checked = True

        Catch ex As Exception : LogsForm_Add(ex.Message & " ConversionPriority_Highest_Click()", LogsSection.ErrorMsg)
        End Try
    End Sub

    Private Sub ConvertToolStripMenuItem_DropDownOpening(sender As Object, e As EventArgs) Handles ConvertToolStripMenuItem.DropDownOpening
        Try
            ' Only the first Count - 2 items are made visible. The last two keep their current
            ' visibility.
            For id As Integer = 0 To ConvertToolStripMenuItem.DropDownItems.Count - 3
                ConvertToolStripMenuItem.DropDownItems(id).Visible = True
            Next

        Catch ex As Exception : LogsForm_Add(ex.Message & " ConvertToolStripMenuItem_DropDownOpening()", LogsSection.ErrorMsg)
        End Try
    End Sub

    Private Sub ShowProgressMessage(ByVal Name As String)
        Label_ProgressMessage.Text = Name
    End Sub

    Private Sub TotalProgreesbar(ByVal Value As Integer, Optional ByVal CountAutomatically As Boolean = False)
        Try
            Dim FileCount As Integer = MainModule.FileList.Count

            'si "créer iso" est sélectionné, mais ne dépend pas du nombre de fichiers
            If Converter.Output_FormatType = ".ISO" Or Converter.Output_FormatType = ".DCIM" Then
                ' ISO and DCIM output count as one extra 100-point unit on top of the files.
                FileCount = FileCount + 1

            End If

            ' Each unit is worth 100 points and Value is cumulative. For example, with 3 files and
            ' Value 150, TotalFinal is 300 and the result is 150 / 3 = 50%.
            Dim TotalFinal As Long = FileCount * 100

            ' This guard prevents division by zero when the file list is empty. Any positive Value
            ' then caps at 100.
            If TotalFinal <= 0 Then TotalFinal = 1

            Dim newValue As Integer

            If CountAutomatically = False Then
                ' The Double quotient is implicitly rounded when it is stored in an Integer.
                newValue = Value / (TotalFinal / 100)
            Else
                ' In automatic mode Value is ignored and the last shown percent grows by one.
                newValue = CInt(TotalProgressPercent + 1)
            End If

            If newValue > 100 Then newValue = 100

            Label_TotalProgressPercent.Text = newValue.ToString & "%"

            TotalProgressPercent = newValue
            ' The bar width is a share of its container. For example, 50% of a 400 px container
            ' gives 200 px.
            Panel_TotalProgress.Width = newValue * (Panel_TotalProgressMain.Width / 100)

        Catch ex As Exception : LogsForm_Add(ex.Message & " TotalProgreesbar() - Value: " & Value.ToString() & ", countAutomatically: " & CountAutomatically.ToString(), LogsSection.ErrorMsg)
        End Try
    End Sub

    Private Sub Timer_Progress_Tick(sender As Object, e As EventArgs) Handles Timer_Progress.Tick
        TotalProgreesbar(0, True)

        'acclérer le compteur pour laisser la barre toujours avancée
        If TotalProgressPercent < 80 Then
            ' Starting from 0, 80 ticks at 350 ms reach 80% in about 28 s. The remaining 20 ticks
            ' at 1500 ms take another 30 s before the value caps at 100.
            Timer_Progress.Interval = 350
        ElseIf TotalProgressPercent >= 80 Then
            Timer_Progress.Interval = 1500
        End If
    End Sub

    ''' <summary>
    ''' Afficher le temps passée dans la conversion
    ''' </summary>
    Private Sub ShowElapsedTime(ByVal ShowTime As Boolean)
        ' Every call resets the counter and the label, whether it starts or stops the timer.
        ElapsedTime = 0

        Me.Label_ProgressTimeElapsed.Text = My.Resources.GlobalString.frmMain_ShowElapsedTime_Elapsed & ": -"

        Timer_Elapsed.Enabled = ShowTime
    End Sub

    Private Sub Timer_Elapsed_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_Elapsed.Tick
        Try
            ' Each tick counts as one second. The Hours field is 0–23, so the display wraps after
            ' a day.
            ElapsedTime = ElapsedTime + 1
            Dim tpElapsed As TimeSpan = TimeSpan.FromSeconds(ElapsedTime)
            Me.Label_ProgressTimeElapsed.Text = My.Resources.GlobalString.frmMain_ShowElapsedTime_Elapsed & ": " & String.Format("{0:D2}:{1:D2}:{2:D2}", tpElapsed.Hours, tpElapsed.Minutes, tpElapsed.Seconds)

        Catch : End Try
    End Sub

    Private Sub FileToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If (components IsNot Nothing) Then
                    ' TrainingMotion and Converter are disposed only when components exists.
                    ' MyBase.Dispose still runs if they throw.
                    TrainingMotion.Dispose()

                    Converter.Dispose()

                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
