' Handles the log-filter and settings pages of the form. ApplyFilter copies matching rows of
' LogDS's "Log" table into a new table sorted by StartTime descending, and clearing the filter
' rebinds the full table. SettingsLoad resets the settings controls and fills them from the Email
' object, the admin config file and DTable. The e-mail radio buttons and save button set the
' shared EmailSender/SMTP values that the test-mail button later reads, so a save must come before
' a test. Backups write one DTable row, or the whole job file txtDB, to a chosen folder as
' Jobs_*.txt files, and restore reads them back, telling a full backup from a single plan by the
' timestamp after "Jobs_".
Imports System.Text
Imports System.IO
Imports System.Globalization
Imports System.Security.AccessControl

Partial Public Class DalneNex
    Inherits Form

    ''' <summary>
    ''' Mirrors the picker's date into Txt_Log_Date as zero-padded ddMMyyyy. For example, day 5 of
    ''' month 3 gives "0503" followed by the four-digit year. The date filter searches LogFile for
    ''' this text.
    ''' </summary>
    Private Sub DTPicker_LogSort_ValueChanged(sender As System.Object, e As System.EventArgs) Handles DTPicker_LogSort.ValueChanged
        Txt_Log_Date.Text = DTPicker_LogSort.Value.Date.Day.ToString("D2") + DTPicker_LogSort.Value.Date.Month.ToString("D2") + DTPicker_LogSort.Value.Date.Year.ToString("D4")
    End Sub
    ''' <summary>
    ''' Picks the column from the radio buttons, using JobID when none is checked, and binds
    ''' ApplyFilter's result to the grid. The job-ID and result filters take the combo box's
    ''' selected item. With nothing selected, SelectedItem is Nothing, the call throws, and the
    ''' empty Catch leaves the grid as it was.
    ''' </summary>
    Private Sub BTN_Logs_ApplyFilter_Click(sender As System.Object, e As System.EventArgs) Handles BTN_Logs_ApplyFilter.Click
        Try
            Dim SearchBy As String = "SortByID"
            Dim Newtable As DataTable = New DataTable
            If RB_Logs_JobID.Checked Then SearchBy = "SortByID"
            If RB_Logs_Date.Checked Then SearchBy = "SortByDate"
            If RB_Logs_Result.Checked Then SearchBy = "SortByResult"

            Select Case SearchBy
                Case "SortByID"
                    Newtable = ApplyFilter("JobID", CB_Logs_Filter.SelectedItem.ToString)
                    DBGrid_Logs.DataSource = Newtable
                    DBGrid_Logs.Refresh()
                Case "SortByDate"
                    Newtable = ApplyFilter("LogFile", Txt_Log_Date.Text)
                    DBGrid_Logs.DataSource = Newtable
                    DBGrid_Logs.Refresh()

                Case "SortByResult"
                    Newtable = ApplyFilter("Result", CB_Logs_Filter.SelectedItem.ToString)
                    DBGrid_Logs.DataSource = Newtable
                    DBGrid_Logs.Refresh()
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns a table with the schema of the "Log" table that holds only the rows matching Value
    ''' in column Filter, newest StartTime first. When the log has no rows, the result is a bare
    ''' DataTable with no columns. Filter goes into the expression unquoted, so it must be an
    ''' existing column name.
    ''' </summary>
    Public Function ApplyFilter(Filter As String, Value As String) As DataTable
        Dim FilteredTable As DataTable = New DataTable
        If LogDS.Tables("Log").Rows.Count >= 1 Then
            FilteredTable = LogDS.Tables("Log").Clone
            Dim rows() As DataRow
            Try
                ' Single quotes are doubled so Value stays one string literal in the Select
                ' expression. For example, it's becomes 'it''s'.
                Dim safeValue As String = Value.Replace("'", "''")
                ' LogFile is matched as a substring, using LIKE with * wildcards on both sides, so
                ' a ddMMyyyy date finds any log file name that contains it. The other columns need
                ' an exact match.
                If Filter = "LogFile" Then
                    rows = LogDS.Tables("Log").Select(Filter & " LIKE " & "'*" & safeValue & "*'", "StartTime DESC")
                Else
                    rows = LogDS.Tables("Log").Select(Filter & "=" & "'" & safeValue & "'", "StartTime DESC")
                End If
            Catch ex As Exception
                ' A bad expression, such as an unknown column, yields the empty clone instead of
                ' an error.
                Return FilteredTable
            End Try
            If rows.Count >= 1 Then
                ' ImportRow copies each row with its values and row state into the new table, and
                ' the original rows stay in the Log table.
                For Each row As DataRow In rows
                    FilteredTable.ImportRow(row)
                Next
            End If
        End If
        Return FilteredTable
    End Function
    ''' <summary>
    ''' Rebinds the unfiltered Log table itself, so the grid no longer shows the StartTime sort that
    ''' ApplyFilter applies.
    ''' </summary>
    Private Sub BTN_Logs_ClearFilter_Click(sender As System.Object, e As System.EventArgs) Handles BTN_Logs_ClearFilter.Click
        DBGrid_Logs.DataSource = LogDS.Tables("Log")
        DBGrid_Logs.Refresh()
    End Sub

    ''' <summary>
    ''' Puts every settings section into its starting state: messages hidden and the restore and
    ''' test-mail buttons disabled. Then each section is filled from its own source. Each read sits
    ''' in its own Try, so a failure in one section does not stop the others from loading.
    ''' </summary>
    Public Sub SettingsLoad()
        lbl_Email_Message.Visible = False
        lbl_Email_Message.Text = ""
        lbl_BR_Message.Visible = False
        lbl_BR_Message.Text = ""
        lbl_Language_Message.Visible = False
        lbl_Language_Message.Text = ""
        lbl_AppPass_Message.Visible = False
        lbl_AppPass_Message.Text = ""
        lbl_Credential_Message.Visible = False
        lbl_Credential_Message.Text = ""
        lbl_RA_Message.Visible = False
        lbl_RA_Message.Text = ""
        BTN_Set_Restore.Enabled = False
        BTN_Set_Restore.BackColor = Color.WhiteSmoke
        BTN_Set_defTestMail.Enabled = False
        BTN_Set_defTestMail.BackColor = Color.WhiteSmoke
        BTN_Set_defSave.Enabled = True
        BTN_Set_defSave.BackColor = Color.LightGray

        Dim loadEmailConfigObject As Email = New Email()
        ' The shared mail values are reset to empty with port 25. Here they are set again only by
        ' a successful save, and the test-mail button is enabled only after one.
        DefMailID = 0
        EmailSender = ""
        EmailRecipient = ""
        SMTPServer = ""
        SMTPPort = 25
        SMTPUserName = ""
        SMTPPassword = ""

        BTN_Set_defTestMail.Enabled = False
        BTN_Set_defSave.Enabled = True

        Try
            ' Entry 0 is the default notification, and the same ID is used by save and delete
            ' below.
            loadEmailConfigObject.readConfig(DefMailID)

            ' An empty sender means no default notification is stored. Setting a radio button
            ' raises its CheckedChanged handler when the state changes, so these assignments also
            ' run the enable/disable handlers below.
            If loadEmailConfigObject.readSender().ToString = "" Then
                RB_Set_defDisable.Checked = True
                RB_Set_defEnable.Checked = False
                BTN_Set_defSave.Enabled = False
                BTN_Set_defSave.BackColor = Color.LightGray
            Else
                RB_Set_defDisable.Checked = False
                RB_Set_defEnable.Checked = True
                txt_Set_defSender.Text = loadEmailConfigObject.readSender().ToString
                txt_Set_defRecipient.Text = loadEmailConfigObject.readRecipient().ToString
                txt_Set_defSMTP.Text = loadEmailConfigObject.readSMTPserver().ToString
                txt_Set_defUN.Text = loadEmailConfigObject.readUserName().ToString
                txt_Set_defPW.Text = loadEmailConfigObject.readPassword().ToString

                ' Authentication is inferred from the stored user name: when there is none, the
                ' credential fields are hidden.
                If txt_Set_defUN.Text = "" Then
                    CHK_Set_defAuth.Checked = False
                    lbl_Set_defUN.Visible = False
                    lbl_Set_defPW.Visible = False
                    txt_Set_defUN.Visible = False
                    txt_Set_defPW.Visible = False
                Else
                    CHK_Set_defAuth.Checked = True
                    lbl_Set_defUN.Visible = True
                    lbl_Set_defPW.Visible = True
                    txt_Set_defUN.Visible = True
                    txt_Set_defPW.Visible = True
                End If
            End If
        Catch ex As Exception

        End Try


        ' Lists each job as its first two columns joined by a space. The list index matches the
        ' DTable row index, which the selected-plan backup relies on.
        LB_Set_Backup.Items.Clear()
        Dim x As Integer
        If DTable.Rows.Count > 0 Then
            For x = 0 To DTable.Rows.Count - 1 Step 1
                LB_Set_Backup.Items.Add(DTable.Rows(x).Item(0).ToString & " " & DTable.Rows(x).Item(1).ToString)
            Next
        End If

        Dim adminLines() As String
        Dim adminLine As String
        Try
            ' Scans for the first line containing "AppPW=" and stops there. Mid from position 7
            ' drops the first six characters, the length of that prefix. A value of two or more
            ' characters is decrypted with UniqueKey and shown read-only; anything shorter counts
            ' as no password.
            adminLines = System.IO.File.ReadAllLines(adminConfig)
            For Each adminLine In adminLines
                If adminLine.Contains("AppPW=") Then
                    If Mid(adminLine, 7).Length > 1 Then
                        txt_Set_AdminPW.Text = Crypto.Decrypt(Mid(adminLine, 7), UniqueKey)
                        CHK_Set_EnPassword.Checked = True
                        txt_Set_AdminPW.ReadOnly = True
                        BTN_Set_AdmPW.Visible = True
                    Else
                        CHK_Set_EnPassword.Checked = False
                        txt_Set_AdminPW.Enabled = False
                        BTN_Set_AdmPW.Visible = False
                    End If
                    Exit For
                End If
            Next
            ' The new-password and verify fields start hidden and empty on every load.
            lbl_Set_AdminNewPW.Visible = False
            lbl_Set_AdminVerify.Visible = False
            txt_Set_AdminNewPW.Visible = False
            txt_Set_AdminNewPW.Text = ""
            txt_Set_AdminVerify.Visible = False
            txt_Set_AdminVerify.Text = ""
        Catch ex As Exception

        End Try

        txt_Set_ServiceUN.Text = ""
        txt_Set_ServicePW.Text = ""
        Dim remoteAdminLines() As String
        Dim remoteAdminLine As String
        Try
            ' The same file is read again, this time for the first line containing "Mode=". Mid
            ' from position 6 drops that five-character prefix. A value of one character or less
            ' changes nothing, but the scan still stops.
            remoteAdminLines = System.IO.File.ReadAllLines(adminConfig)
            For Each remoteAdminLine In remoteAdminLines
                If remoteAdminLine.Contains("Mode=") Then
                    If Mid(remoteAdminLine, 6).Length > 1 Then
                        ' Local mode reads the file's sixth line (index 5), drops its first ten
                        ' characters and splits the rest on ":". For example, "abc:99" fills host
                        ' "abc" and port "99". Without a colon, the whole rest becomes the host
                        ' and the port box is left unchanged.
                        If Mid(remoteAdminLine, 6) = "Local" Then
                            lbl_RA_Status_Value.Text = "Local AWC"
                            CHK_Set_RemoteAdmin.Checked = True
                            RB_Set_RemoteAdmin_Local.Checked = True
                            BTN_UpdateCloud.Enabled = True
                            BTN_UpdateCloud.Visible = True
                            Dim LocalSetting = Split(Mid(remoteAdminLines(5), 11), ":")
                            If LocalSetting.Count > 1 Then
                                txt_Set_RA_Local.Text = LocalSetting(0)
                                txt_Set_RA_LocalPort.Text = LocalSetting(1)
                            Else
                                txt_Set_RA_Local.Text = Mid(remoteAdminLines(5), 11)
                            End If

                        ElseIf Mid(remoteAdminLine, 6) = "Cloud" Then
                            ' Cloud mode takes the fourth line (index 3), from its eleventh
                            ' character onward, as the cloud address.
                            lbl_RA_Status_Value.Text = "Cloud AWC"
                            txt_Set_RA_Cloud.Text = Mid(remoteAdminLines(3), 11)
                            CHK_Set_RemoteAdmin.Checked = True
                            RB_Set_RemoteAdmin_Cloud.Checked = True
                            BTN_UpdateCloud.Enabled = True
                            BTN_UpdateCloud.Visible = True
                        Else
                            ' Any other mode value is shown as Standalone and hides the update
                            ' button. The checkbox and radio buttons are not changed in this case.
                            lbl_RA_Status_Value.Text = "Standalone"
                            BTN_UpdateCloud.Enabled = False
                            BTN_UpdateCloud.Visible = False
                        End If
                    End If
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try

        ' Icons are loaded from the Images folder beside the executable. If one file fails to
        ' load, the icons after it in this list are skipped too.
        Try
            PB_Email.Image = Image.FromFile(AppDomain.CurrentDomain.BaseDirectory & "Images\email-large-icon.png")
            PB_BR.Image = Image.FromFile(AppDomain.CurrentDomain.BaseDirectory & "Images\backup-restore-large-icon.png")
            PB_License.Image = Image.FromFile(AppDomain.CurrentDomain.BaseDirectory & "Images\license-large-icon.png")
            PB_Language.Image = Image.FromFile(AppDomain.CurrentDomain.BaseDirectory & "Images\language-large-icon.png")
            PB_AppPass.Image = Image.FromFile(AppDomain.CurrentDomain.BaseDirectory & "Images\administrator-large-icon.png")
            PB_ServCred.Image = Image.FromFile(AppDomain.CurrentDomain.BaseDirectory & "Images\service-large-icon.png")
            PB_RemoteAdmin.Image = Image.FromFile(AppDomain.CurrentDomain.BaseDirectory & "Images\remoteadmin-large-icon.png")
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Clears and disables every default e-mail field when Disable becomes checked; the stored
    ''' configuration is removed only later, by the save button. The handler also runs on uncheck,
    ''' and then it only hides the message.
    ''' </summary>
    Private Sub RB_Set_defDisable_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RB_Set_defDisable.CheckedChanged
        lbl_Email_Message.Text = ""
        lbl_Email_Message.Visible = False

        If RB_Set_defDisable.Checked Then
            txt_Set_defSender.Text = ""
            txt_Set_defRecipient.Text = ""
            txt_Set_defSMTP.Text = ""
            txt_Set_defUN.Text = ""
            txt_Set_defPW.Text = ""

            txt_Set_defSender.Enabled = False
            txt_Set_defRecipient.Enabled = False
            txt_Set_defSMTP.Enabled = False
            txt_Set_defUN.Enabled = False
            txt_Set_defPW.Enabled = False
            CHK_Set_defAuth.Enabled = False
            CHK_Set_defAuth.Checked = False
            lbl_Set_defUN.Visible = False
            lbl_Set_defPW.Visible = False
            txt_Set_defUN.Visible = False
            txt_Set_defPW.Visible = False

            Dim loadEmailConfigObject As Email = New Email()
        End If
    End Sub

    ''' <summary>
    ''' Loads the stored default mail settings into the fields and enables them. It runs on every
    ''' change of this button, checked or not, so the file check and readConfig(0) also happen when
    ''' Disable is chosen. The fields are refilled only when Enable is checked, but the controls at
    ''' the end are enabled in both cases.
    ''' </summary>
    Private Sub RB_Set_defEnable_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RB_Set_defEnable.CheckedChanged
        Dim mailConfig As String = AppDomain.CurrentDomain.BaseDirectory & "email.config"
        lbl_Email_Message.Text = ""
        lbl_Email_Message.Visible = False
        Try
            ' A missing email.config is created empty, given a Modify rule for the Windows
            ' Everyone group, and the form is then closed. Any failure, including lacking rights,
            ' shows the access-denied message and returns before the config is read.
            If Not File.Exists(mailConfig) Then
                lbl_Email_Message.Visible = True
                lbl_Email_Message.Text = "E-mail configuration file is corrupted. System will re-create configuration file."
                File.Create(mailConfig).Close()
                Threading.Thread.Sleep(1500)
                Dim everyone As String = "Everyone"
                Dim fileInfo As New FileInfo(mailConfig)
                Dim fileSecurity As New FileSecurity()
                fileSecurity.AddAccessRule(New FileSystemAccessRule(everyone, FileSystemRights.Modify, AccessControlType.Allow))
                fileInfo.SetAccessControl(fileSecurity)
                lbl_Email_Message.Visible = True
                lbl_Email_Message.Text = "E-mail configuration file has been successfully recreated."
                Me.Close()
            End If
        Catch ex As Exception
            lbl_Email_Message.Visible = True
            lbl_Email_Message.Text = "Access denied. Please login as administrator to re-create file."
            Exit Sub
        End Try

        Dim loadEmailConfigObject As Email = New Email()
        loadEmailConfigObject.readConfig(0)

        If RB_Set_defEnable.Checked Then
            txt_Set_defSender.Text = loadEmailConfigObject.readSender().ToString
            txt_Set_defRecipient.Text = loadEmailConfigObject.readRecipient().ToString
            txt_Set_defSMTP.Text = loadEmailConfigObject.readSMTPserver().ToString
            txt_Set_defUN.Text = loadEmailConfigObject.readUserName().ToString
            txt_Set_defPW.Text = loadEmailConfigObject.readPassword().ToString

            If txt_Set_defUN.Text = "" Then
                CHK_Set_defAuth.Checked = False
                lbl_Set_defUN.Visible = False
                lbl_Set_defPW.Visible = False
                txt_Set_defUN.Visible = False
                txt_Set_defPW.Visible = False
            Else
                CHK_Set_defAuth.Checked = True
                lbl_Set_defUN.Visible = True
                lbl_Set_defPW.Visible = True
                txt_Set_defUN.Visible = True
                txt_Set_defPW.Visible = True
            End If

            BTN_Set_defSave.Enabled = True
            BTN_Set_defSave.BackColor = Color.LightGray
        End If

        txt_Set_defSender.Enabled = True
        txt_Set_defRecipient.Enabled = True
        txt_Set_defSMTP.Enabled = True
        txt_Set_defUN.Enabled = True
        txt_Set_defPW.Enabled = True
        CHK_Set_defAuth.Enabled = True

    End Sub

    ''' <summary>
    ''' Only shows or hides the credential fields and keeps their text. Saving decides whether to
    ''' store credentials from the user-name text, not from this checkbox.
    ''' </summary>
    Private Sub CHK_Set_defAuth_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CHK_Set_defAuth.CheckedChanged
        If CHK_Set_defAuth.Checked Then
            lbl_Set_defUN.Visible = True
            lbl_Set_defPW.Visible = True
            txt_Set_defUN.Visible = True
            txt_Set_defPW.Visible = True
        Else
            lbl_Set_defUN.Visible = False
            lbl_Set_defPW.Visible = False
            txt_Set_defUN.Visible = False
            txt_Set_defPW.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Disable deletes stored entry 0. Enable validates the fields, copies them into the shared
    ''' mail values used by the test button, and saves entry 0 with or without credentials.
    ''' </summary>
    Private Sub BTN_defSave_Click(sender As System.Object, e As System.EventArgs) Handles BTN_Set_defSave.Click
        If RB_Set_defDisable.Checked = True Then
            Dim deleteDefaultEmailObject As Email = New Email()
            deleteDefaultEmailObject.deleteEmail(0)
            BTN_Set_defSave.Enabled = False
            BTN_Set_defSave.BackColor = Color.WhiteSmoke
            lbl_Email_Message.Visible = True
            lbl_Email_Message.Text = "Default e-mail notification has been deleted."
        ElseIf RB_Set_defEnable.Checked = True Then
            Try
                ' Sender, recipient and SMTP server are all required. The address check only
                ' confirms that each address contains "@".
                If txt_Set_defSender.Text = "" Or txt_Set_defRecipient.Text = "" Or txt_Set_defSMTP.Text = "" Then
                    lbl_Email_Message.Visible = True
                    lbl_Email_Message.Text = "Please fill the required details."
                Else
                    If Not txt_Set_defSender.Text.Contains("@") Then
                        lbl_Email_Message.Visible = True
                        lbl_Email_Message.Text = "Invalid sender address."
                        Exit Sub
                    End If
                    If Not txt_Set_defRecipient.Text.Contains("@") Then
                        lbl_Email_Message.Visible = True
                        lbl_Email_Message.Text = "Invalid recipient address."
                        Exit Sub
                    End If
                    EmailSender = txt_Set_defSender.Text
                    EmailRecipient = txt_Set_defRecipient.Text
                    SMTPServer = txt_Set_defSMTP.Text
                    ' The port is always 25, because no field on this page sets it.
                    SMTPPort = 25
                    SMTPUserName = txt_Set_defUN.Text
                    SMTPPassword = txt_Set_defPW.Text

                    ' An empty user name selects the constructor without credentials, so a
                    ' password typed on its own is not saved.
                    If SMTPUserName = "" Then
                        Dim saveDefMail As Email = New Email(0, EmailSender, EmailRecipient, SMTPServer, SMTPPort)
                        saveDefMail.saveConfig()
                        lbl_Email_Message.Visible = True
                        lbl_Email_Message.Text = "Default e-mail notification has been saved."
                    Else
                        Dim saveDefMail As Email = New Email(0, EmailSender, EmailRecipient, SMTPServer, SMTPPort, SMTPUserName, SMTPPassword)
                        saveDefMail.saveConfig()
                        lbl_Email_Message.Visible = True
                        lbl_Email_Message.Text = "Default e-mail notification has been saved."
                    End If

                    BTN_Set_defTestMail.Enabled = True
                    BTN_Set_defTestMail.BackColor = Color.LightGray
                    BTN_Set_defSave.Enabled = True
                    BTN_Set_defSave.BackColor = Color.LightGray
                End If
                ' Reached after both the saved and the missing-field outcomes. The address
                ' failures return earlier, without starting the timer.
                TimerMessage.Start()
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Sends a test using the shared values from the last successful save, not the current text
    ''' boxes. Credentials are passed only when a user name was saved, and the message reports
    ''' testmail's Boolean result.
    ''' </summary>
    Private Sub BTN_Set_defTestMail_Click(sender As System.Object, e As System.EventArgs) Handles BTN_Set_defTestMail.Click
        Dim new_mail As Email = New Email()
        Dim testMailSentMsg As String = "Test Mail Successfully Sent."
        Dim testMailFailMsg As String = "Test Mail Failed."
        If SMTPUserName = "" Then
            If new_mail.testmail(EmailSender, EmailRecipient, SMTPServer, SMTPPort) Then
                lbl_Email_Message.Visible = True
                lbl_Email_Message.Text = testMailSentMsg
            Else
                lbl_Email_Message.Visible = True
                lbl_Email_Message.Text = testMailFailMsg
            End If
        Else
            If new_mail.testmail(EmailSender, EmailRecipient, SMTPServer, SMTPPort, SMTPUserName, SMTPPassword) Then
                lbl_Email_Message.Visible = True
                lbl_Email_Message.Text = testMailSentMsg
            Else
                lbl_Email_Message.Visible = True
                lbl_Email_Message.Text = testMailFailMsg
            End If
        End If
        TimerMessage.Start()
    End Sub

    ''' <summary>
    ''' Copies the whole job file txtDB to the chosen folder as Jobs_ plus a yyyyMMddHHmmss
    ''' timestamp. Overwrite is off, so a name clash, such as two backups in the same second,
    ''' throws, and the empty Catch drops it with no message.
    ''' </summary>
    Private Sub BTN_Set_BackupAll_Click(sender As System.Object, e As System.EventArgs) Handles BTN_Set_BackupAll.Click
        Try
            Using dialog As FolderBrowserDialog = New FolderBrowserDialog()
                If dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    My.Computer.FileSystem.CopyFile(txtDB, dialog.SelectedPath & "\" & "Jobs_" & DateTime.Now.ToString("yyyyMMddHHmmss") & ".txt", False)
                    lbl_BR_Message.Visible = True
                    lbl_BR_Message.Text = "Backup plans has been saved"
                End If
            End Using
            TimerMessage.Start()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Writes the selected DTable row into Jobs_&lt;name&gt;_&lt;timestamp&gt;.txt as one
    ''' pipe-separated line of its 17 columns, with spaces in the name turned into dots. With no
    ''' list selection the index is -1, the row lookup throws, and nothing is written.
    ''' </summary>
    Private Sub BTN_Set_BackupSelected_Click(sender As System.Object, e As System.EventArgs) Handles BTN_Set_BackupSelected.Click
        Dim defaultTxtFilename As String
        Dim fil As FileStream
        Dim ndx As Integer
        Dim byt() As Byte
        Dim txtContent As String
        Try
            Using dialog As FolderBrowserDialog = New FolderBrowserDialog()
                If dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ndx = LB_Set_Backup.SelectedIndex
                    ' Because the plan name comes before the timestamp, the 14 characters after
                    ' "Jobs_" are normally not a valid timestamp. Restore relies on exactly this
                    ' to tell a single plan from a full backup.
                    defaultTxtFilename = "Jobs_" & Replace(DTable.Rows(ndx).Item(1).ToString, " ", ".") & "_" & DateTime.Now.ToString("yyyyMMddHHmmss") & ".txt"
                    txtContent = (DTable.Rows(ndx).Item(0).ToString & "|" _
                                 & DTable.Rows(ndx).Item(1).ToString & "|" _
                                 & DTable.Rows(ndx).Item(2).ToString & "|" _
                                 & DTable.Rows(ndx).Item(3).ToString & "|" _
                                 & DTable.Rows(ndx).Item(4).ToString & "|" _
                                 & DTable.Rows(ndx).Item(5).ToString & "|" _
                                 & DTable.Rows(ndx).Item(6).ToString & "|" _
                                 & DTable.Rows(ndx).Item(7).ToString & "|" _
                                 & DTable.Rows(ndx).Item(8).ToString & "|" _
                                 & DTable.Rows(ndx).Item(9).ToString & "|" _
                                 & DTable.Rows(ndx).Item(10).ToString & "|" _
                                 & DTable.Rows(ndx).Item(11).ToString & "|" _
                                 & DTable.Rows(ndx).Item(12).ToString & "|" _
                                 & DTable.Rows(ndx).Item(13).ToString & "|" _
                                 & DTable.Rows(ndx).Item(14).ToString & "|" _
                                 & DTable.Rows(ndx).Item(15).ToString & "|" _
                                 & DTable.Rows(ndx).Item(16).ToString)

                    ' GetBytes returns only the encoded text, without a byte-order mark, and the
                    ' content has no trailing line break.
                    byt = New UTF8Encoding(True).GetBytes(txtContent)

                    fil = System.IO.File.Create(Path.Combine(dialog.SelectedPath, defaultTxtFilename))
                    fil.Write(byt, 0, byt.Length)
                    fil.Close()

                    lbl_BR_Message.Visible = True
                    lbl_BR_Message.Text = "Backup plan has been saved"
                End If
            End Using
            TimerMessage.Start()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only records the chosen path and enables Restore; cancelling leaves both unchanged.
    ''' </summary>
    Private Sub BTN_Set_RestoreBrowse_Click(sender As System.Object, e As System.EventArgs) Handles BTN_Set_RestoreBrowse.Click
        Dim restoreFileDialog As OpenFileDialog = New OpenFileDialog()
        restoreFileDialog.Title = "Select backup file"
        restoreFileDialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        restoreFileDialog.Filter = "Text Files(*.txt)|*.txt"

        If restoreFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txt_Set_Restore.Text = restoreFileDialog.FileName
            BTN_Set_Restore.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Restores either a full job file or a single plan, choosing by the file name.
    ''' </summary>
    Private Sub BTN_Set_Restore_Click(sender As System.Object, e As System.EventArgs) Handles BTN_Set_Restore.Click
        If txt_Set_Restore.Text = "" Then
            lbl_BR_Message.Visible = True
            lbl_BR_Message.Text = "Please select job file to restore."
            TimerMessage.Start()
            Exit Sub
        End If

        Dim idxJobFile As Integer
        Dim isDateValid As String
        Try
            ' InStr with vbTextCompare finds the first "Jobs_" in the whole path, ignoring case,
            ' and returns a 1-based position, or 0 when absent. The 14 characters after it are
            ' parsed as yyyyMMddHHmmss. "Jobs_" followed by 14 digits that form a valid timestamp
            ' takes the full-restore path, while "Jobs_Daily.Run_..." fails and is imported as a
            ' single plan.
            idxJobFile = InStr(txt_Set_Restore.Text, "Jobs_", vbTextCompare)

            If idxJobFile > 0 Then
                Dim getTextdateString As String = Mid(txt_Set_Restore.Text, idxJobFile + 5, 14)
                Dim dateTimeFormats As String = "yyyyMMddHHmmss"
                Dim dateTimeStyles As DateTimeStyles = DateTimeStyles.None
                ' A Nothing provider makes ParseExact use the current culture.
                Dim dateTimeProvider As IFormatProvider = Nothing

                Dim date1 As DateTime

                Try
                    date1 = DateTime.ParseExact(getTextdateString, dateTimeFormats, dateTimeProvider, dateTimeStyles)
                    isDateValid = "True"
                Catch ex As Exception
                    isDateValid = "False"
                End Try

                If isDateValid = "True" Then
                    Dim fileNotLocked As Boolean = True
                    ' Retries every 2 seconds with no limit until txtDB opens, or while it is missing.
                    ' The flag turns False once the open succeeds. The UI thread is blocked while this waits.
                    Do
                        Try
                            Dim checkFileStream As New FileStream(txtDB, FileMode.Open)
                            fileNotLocked = False
                            checkFileStream.Close()
                        Catch ex As Exception
                            Threading.Thread.Sleep(2000)
                        End Try
                    Loop While fileNotLocked And File.Exists(txtDB)

                    ' The backup is read, the job file truncated, then every line of the backup is
                    ' appended. Each line written ends with a line break, including the last.
                    Dim readjobFile() As String
                    ' The backup is read completely before txtDB is truncated, so an unreadable
                    ' backup throws before the job file is touched.
                    readjobFile = System.IO.File.ReadAllLines(txt_Set_Restore.Text)

                    Dim clrStream As StreamWriter = New StreamWriter(txtDB, False)
                    clrStream.Write("")
                    clrStream.Close()

                    Dim fileContent As String

                    For Each fileContent In readjobFile
                        Dim sWrite As StreamWriter = New StreamWriter(txtDB, True)
                        sWrite.WriteLine(fileContent.ToString)
                        sWrite.Close()
                    Next

                    lbl_BR_Message.Visible = True
                    lbl_BR_Message.Text = "Jobs has been restored."
                    txt_Set_Restore.Text = ""
                Else
                    Dim readNewjobFile As String
                    ' The new row gets the next ID, and columns 1 to 16 come from the file's
                    ' pipe-separated fields. Field 0, the plan's old ID, is ignored. A file with
                    ' fewer than 17 fields makes an index throw, and nothing is added.
                    Dim newRow As DataRow = DTable.NewRow
                    readNewjobFile = System.IO.File.ReadAllText(txt_Set_Restore.Text)
                    Dim NewArray() As String = Split(readNewjobFile, "|")

                    If DTable.Rows.Count = 0 Then
                        newRow.Item(0) = "1"
                    Else
                        ' The next ID is the last row's ID plus one: "7" gives 8, Str writes it
                        ' with a leading space for non-negative numbers, and Trim removes the
                        ' space to give "8".
                        newRow.Item(0) = Str(CInt(DTable.Rows(DTable.Rows.Count - 1).Item(0).ToString()) + 1).Trim
                    End If
                    newRow.Item(1) = NewArray(1)
                    newRow.Item(2) = NewArray(2)
                    newRow.Item(3) = NewArray(3)
                    newRow.Item(4) = NewArray(4)
                    newRow.Item(5) = NewArray(5)
                    newRow.Item(6) = NewArray(6)
                    newRow.Item(7) = NewArray(7)
                    newRow.Item(8) = NewArray(8)
                    newRow.Item(9) = NewArray(9)
                    newRow.Item(10) = NewArray(10)
                    newRow.Item(11) = NewArray(11)
                    newRow.Item(12) = NewArray(12)
                    newRow.Item(13) = NewArray(13)
                    newRow.Item(14) = NewArray(14)
                    newRow.Item(15) = NewArray(15)
                    newRow.Item(16) = NewArray(16)
                    ' The row is added to DTable first. Then the grids are refreshed and the whole
                    ' table is written back to txtDB by DM.DataTableToTxt.
                    DTable.Rows.Add(newRow)

                    DBGrid_Dash_Existing.Refresh()
                    DBGrid_Dash_Suggest.Refresh()
                    DM.DataTableToTxt(txtDB, DTable)

                    lbl_BR_Message.Visible = True
                    lbl_BR_Message.Text = "Job has been restored."
                    TimerMessage.Start()
                End If

            Else
                ' A path without "Jobs_" is refused and cleared.
                lbl_BR_Message.Visible = True
                lbl_BR_Message.Text = "Invalid filename!"
                txt_Set_Restore.Text = ""
                TimerMessage.Start()
            End If

        Catch ex As Exception
        End Try

    End Sub

End Class
