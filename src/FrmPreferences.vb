''' <summary>
''' Shows and saves the user's preferences: interface language, automatic update checks, what to do
''' when an output file already exists, and automatic error reports. Load fills the language list,
''' sets each control from the registry and My.Settings, and then applies translated captions. One
''' shared click handler writes the controls back only when OK is pressed. The list order, the index
''' cases in Load and the index cases in the click handler must stay aligned. The registry holds a
''' native-first name while the list shows English-first text, and only the index links the two.
''' Errors in either method are shown and logged, not rethrown.
''' </summary>
Public Class FrmPreferences

#Region "Form"
    Private Sub FrmPreferences_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Dispose is called only when the close reason is UserClosing; other reasons, such as
        ' system shutdown, skip it.
        If e.CloseReason = CloseReason.UserClosing Then Dispose()
    End Sub

    Private Sub FrmPreferences_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes without writing anything, the same as Cancel.
        If e.KeyCode = Keys.Escape Then Close()
    End Sub

    Private Sub FrmPreferences_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' Clearing first keeps the list from doubling if Load runs again on the same instance.
            ComboBox_Languages.Items.Clear()
            ComboBox_Languages.Items.Add("Bulgarian (България)")
            ComboBox_Languages.Items.Add("Czech (čeština)")
            ComboBox_Languages.Items.Add("Dutch (Nederlands)")
            ComboBox_Languages.Items.Add("English")
            ComboBox_Languages.Items.Add("Finnish (suomalainen)")
            ComboBox_Languages.Items.Add("French (Français)")
            ComboBox_Languages.Items.Add("German (Deutsch)")
            ComboBox_Languages.Items.Add("Hebrew (עברית)")
            ComboBox_Languages.Items.Add("Italian (Italiano)")
            ComboBox_Languages.Items.Add("Lithuanian (Lietuvių)")
            ComboBox_Languages.Items.Add("Portuguese (Português)")
            ComboBox_Languages.Items.Add("Russian (русский)")
            ComboBox_Languages.Items.Add("Spanish (Español)")
            ComboBox_Languages.Items.Add("Greek (Ελληνική)")

            ' The stored name is matched exactly after trimming. For example, "Deutsch (German)"
            ' selects index 6, which is the "German (Deutsch)" item.
            Select Case Trim(CStr(My.Computer.Registry.GetValue(My.Settings.RegistryPath, "Language", "http://127.0.0.1/vcpro/l")))
                Case "Български (Bulgarian)"
                    ComboBox_Languages.SelectedIndex = 0
                Case "čeština (Czech)"
                    ComboBox_Languages.SelectedIndex = 1
                Case "Nederlands (Dutch)"
                    ComboBox_Languages.SelectedIndex = 2
                Case "English"
                    ComboBox_Languages.SelectedIndex = 3
                Case "Suomalainen (Finnish)"
                    ComboBox_Languages.SelectedIndex = 4
                Case "Français (French)"
                    ComboBox_Languages.SelectedIndex = 5
                Case "Deutsch (German)"
                    ComboBox_Languages.SelectedIndex = 6
                Case "עברית (Hebrew)"
                    ComboBox_Languages.SelectedIndex = 7
                Case "Italiano (Italian)"
                    ComboBox_Languages.SelectedIndex = 8
                Case "Lietuvių (Lithuanian)"
                    ComboBox_Languages.SelectedIndex = 9
                Case "Português (Portuguese)"
                    ComboBox_Languages.SelectedIndex = 10
                Case "русский (Russian)"
                    ComboBox_Languages.SelectedIndex = 11
                Case "Español (Spanish)"
                    ComboBox_Languages.SelectedIndex = 12
                Case "Ελληνική (Greek)"
                    ComboBox_Languages.SelectedIndex = 13
                Case Else
                    ' An unknown name, or an empty value when nothing is stored, selects English.
                    ComboBox_Languages.SelectedIndex = 3
            End Select

            ' The setting holds text; anything other than exactly "True" leaves the box unchecked.
            If My.Settings.Setting_AutomaticallyCheckUpdate = "True" Then
                Chk_CheckUpdates.Checked = True
            Else
                Chk_CheckUpdates.Checked = False
            End If

            ' Any value other than "Rename", including an empty one, selects Overwrite.
            If My.Settings.Setting_OutputFileNameAction = "Rename" Then
                RadioButton_AutoRename.Checked = True
            Else
                RadioButton_Overwrite.Checked = True
            End If

            ' CBool parses the stored text. Text that is not a boolean throws and jumps to Catch,
            ' which skips the caption assignments below.
            Chk_SendReport.Checked = CBool(My.Settings.SendReport)

            'Traduction
            Text = My.Resources.GlobalString.frmPreferences_frmPreferences_Load_Preferences
            GroupBox1.Text = My.Resources.GlobalString.frmPreferences_frmPreferences_Load_Settings
            GroupBox2.Text = My.Resources.GlobalString.frmPreferences_frmPreferences_Load_OutputFileName
            GroupBox3.Text = My.Resources.GlobalString.frmPreferences_frmPreferences_Load_Languages
            RadioButton_Overwrite.Text = My.Resources.GlobalString.frmPreferences_frmPreferences_Load_OverwriteExistingFile
            RadioButton_AutoRename.Text = My.Resources.GlobalString.frmPreferences_frmPreferences_Load_AutomaticallyRenameFiles
            Chk_CheckUpdates.Text = My.Resources.GlobalString.frmPreferences_frmPreferences_Load_AutomaticallyCheckForUpdates
            Chk_SendReport.Text = My.Resources.GlobalString.frmPreferences_frmPreferences_Load_AutomaticallySendErrorInfoToEvlaRix
            Button_OK.Text = My.Resources.GlobalString.frmDVDSelectMenu_frmDVDSelectMenu_Load_OK
            Button_Cancel.Text = My.Resources.GlobalString.frmActivate_frmActivateKey_Load_Cancel
            Button_Default.Text = My.Resources.GlobalString.frmPreferences_frmPreferences_Load_Default
        Catch ex As Exception
            ' The error is shown and also logged with the method name so the log identifies where
            ' it came from.
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            MainModule.LogsForm_Add(ex.Message & " (FrmPreferences_Load)", MainModule.LogsSection.ErrorMsg)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' OK, Cancel and Default share this handler and branch on the clicked button's Name. Default
    ''' only resets the three option controls; it neither saves nor touches the language, so its
    ''' values persist only if OK is pressed afterwards.
    ''' </summary>
    Private Sub Cmd_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click, Button_Cancel.Click, Button_Default.Click
        Try
            ' Name is read late-bound at run time. If a button is renamed, no branch below matches
            ' and the click does nothing.
            Dim sender1 As Object = sender.Name

            If sender1 = "Button_OK" Then
                Dim Language As String = "čeština (Czech)"
                Dim Culture As String = "cs-CZ"

                'Langues
                Select Case ComboBox_Languages.SelectedIndex
                    ' Each index yields a stored name and a culture. For example, index 6 writes
                    ' "Deutsch (German)" to the registry and sets culture de-DE, and the next Load
                    ' maps that name back to index 6.
                    Case 0
                        Language = ("Български (Bulgarian)") : Culture = "bg-BG"
                    Case 1
                        Language = ("čeština (Czech)") : Culture = "cs-CZ"
                    Case 2
                        Language = ("Nederlands (Dutch)") : Culture = "nl-NL"
                    Case 3
                        Language = ("English") : Culture = "en-US"
                    Case 4
                        Language = ("Suomalainen (Finnish)") : Culture = "fi-FI"
                    Case 5
                        Language = ("Français (French)") : Culture = "fr-FR"
                    Case 6
                        Language = ("Deutsch (German)") : Culture = "de-DE"
                    Case 7
                        Language = ("עברית (Hebrew)") : Culture = "he-IL"
                    Case 8
                        Language = ("Italiano (Italian)") : Culture = "it-IT"
                    Case 9
                        Language = ("Lietuvių (Lithuanian)") : Culture = "lt-LT"
                    Case 10
                        Language = ("Português (Portuguese)") : Culture = "pt-PT"
                    Case 11
                        Language = ("русский (Russian)") : Culture = "ru-RU"
                    Case 12
                        Language = ("Español (Spanish)") : Culture = "es-ES"
                    Case 13
                        Language = ("Ελληνική (Greek)") : Culture = "el-GR"
                End Select

                'Enregistre la language
                My.Computer.Registry.SetValue(My.Settings.RegistryPath, "Language", Language)

                ' The culture of the stored name, as FrmMain_Load maps it at start.
                Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(Culture)
                ' The UI culture decides which GlobalString resources are read from now on. Forms
                ' already showing keep the captions they assigned earlier.
                Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(Culture)

                'Vérifie la mise à jour automatique
                If Chk_CheckUpdates.Checked = True Then
                    ' My.Settings are saved when the program ends (SaveMySettingsOnExit).
                    My.Settings.Setting_AutomaticallyCheckUpdate = "True"
                Else
                    My.Settings.Setting_AutomaticallyCheckUpdate = "False"
                End If

                'OutputFileName
                If RadioButton_AutoRename.Checked = True Then
                    ' These values match the tests in Load: "Rename" selects AutoRename there,
                    ' anything else selects Overwrite.
                    My.Settings.Setting_OutputFileNameAction = "Rename"
                Else
                    My.Settings.Setting_OutputFileNameAction = "Overwrite"
                End If

                'Send report
                If Chk_SendReport.Checked = True Then
                    ' Saved as "True"/"False" text so that CBool in Load can parse it back.
                    My.Settings.SendReport = "True"
                Else
                    My.Settings.SendReport = "False"
                End If

                ' If any step above throws, Close is skipped and the form stays open, though the
                ' registry language may already be written.
                Close()

            'Defaut
            ElseIf sender1 = "Button_Default" Then
                'Setting
                Chk_CheckUpdates.Checked = True

                'OutputFileName
                RadioButton_AutoRename.Checked = True

                'Send report
                Chk_SendReport.Checked = True

            ElseIf sender1 = "Button_Cancel" Then
                ' Nothing is written here, so Load reads the stored values again the next time the
                ' form opens.
                Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            ' The log entry adds the clicked button's name to tell the three buttons apart.
            MainModule.LogsForm_Add(ex.Message & " (Cmd_OK_Click) " & sender.Name, MainModule.LogsSection.ErrorMsg)
        End Try
    End Sub
End Class
