''' <summary>
''' Shows a completion dialog after a job. The caller sets ShowPath, FinalMessage and
''' ShowOpenFolderButton before showing it, and Load turns them into the label and button texts. The
''' open-folder button launches the path and then closes the form, and Escape and the close button
''' also close it.
''' </summary>
Public Class FrmFinished

    ''' <summary>
    ''' All three fields are read once in Load, so they must be set before the form is shown;
    ''' ShowOpenFolderButton only applies when FinalMessage is empty.
    ''' </summary>
    Public ShowPath As String
    Public FinalMessage As String = ""
    Public ShowOpenFolderButton As Boolean = True

    Private Sub FrmFinished_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Dispose()
        End If
    End Sub
    Private Sub FrmFinished_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub Button_OpenFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_OpenFolder.Click

        Try
            ' Any failure, such as a missing path making GetAttributes throw, is swallowed by the
            ' Catch, which still closes the form.
            If (IO.File.GetAttributes(ShowPath) And IO.FileAttributes.Directory) = IO.FileAttributes.Directory Then
                Process.Start(My.Resources.GlobalString.frmFinished_strConvertToFolderStart, ShowPath)
            Else
                If IO.Path.GetExtension(ShowPath) = My.Resources.GlobalString.frmFinished_strConvertToFileExtension Then
                    Process.Start(ShowPath)
                Else
                    ' Other files are passed to the folder program as a quoted /select, argument.
                    Process.Start(My.Resources.GlobalString.frmFinished_strConvertToFolderStart, "/select,""" & ShowPath & """")
                End If
            End If

            Me.Close()
        Catch ex As Exception
            Me.Close()
        End Try

    End Sub

    Private Sub Button_Close_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Close.Click
        Me.Close()
    End Sub

    Private Sub FrmFinished_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not FinalMessage = "" Then
            Label_Message.Text = FinalMessage
        Else
            Label_Message.Text = My.Resources.GlobalString.frmFinished_frmFinished_Load_ConversionIsCompleted
            Button_OpenFolder.Visible = ShowOpenFolderButton
            Button_OpenFolder.Text = My.Resources.GlobalString.frmFinished_frmFinished_Load_OpenOutputFolder
        End If
        Button_Close.Text = My.Resources.GlobalString.frmFinished_frmFinished_Load_Close
    End Sub

End Class
