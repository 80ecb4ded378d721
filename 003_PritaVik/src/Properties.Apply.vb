Imports System
Imports System.IO
Imports System.Net.Mail
Imports System.Security.AccessControl
Imports System.Security.Principal
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports System.Threading
Imports System.IO.FileStream
Imports System.Management

Partial Public Class Properties
    Inherits System.Windows.Forms.Form

#Region "Destination Panels Details"
    ''' <summary>
    ''' Reads the panel chosen in CB_DesType, which is held in DesPanel, and builds the destination
    ''' string. It returns "" when the panel's required input is missing, so BTN_Apply_Click stops
    ''' on the Destination tab. It also sets the fields RsyncUN and RsyncPW, which BTN_Apply_Click
    ''' copies into columns 10 and 11 right after calling this, so that call order matters. When
    ''' DesPanel matches none of the four names, the result is "" and both fields keep their earlier
    ''' values.
    ''' </summary>
    Public Function GetDes() As String
        '* This function returns the Destination based on which panel is picked with necessary checks and validation
        GetDes = ""

        ' Local Folder
        If DesPanel = "Local Folder" Then
            ' An empty path box is returned as "", which BTN_Apply_Click treats as a missing
            ' destination.
            GetDes = Txt_DesLF_Path.Text
            RsyncUN = ""
            RsyncPW = ""
        End If

        ' Network Folder
        If DesPanel = "Network Folder" Then
            GetDes = Txt_DesNF_Path.Text
            RsyncUN = Txt_DesNF_Domain.Text & "\" & Txt_DesNF_User.Text
            ' The password is kept only in encrypted form, keyed by DalneNex.UniqueKey, and this
            ' encrypted text is what reaches column 11 of DTable.
            RsyncPW = Crypto.Encrypt(Txt_DesNF_PW.Text, DalneNex.UniqueKey)
        End If

        ' Rsync Server
        If DesPanel = "Rsync Server" Then
            ' All four boxes are required. If any is blank, neither credential field is touched
            ' and the caller sees "".
            If Txt_DesRS_Host.Text = "" Or Txt_DesRS_Dir.Text = "" _
            Or Txt_DesRS_UN.Text = "" Or Txt_DesRS_PW.Text = "" Then
                GetDes = ""
            Else
                ' Host "nas01" and directory "daily" give "nas01\daily", the form SetDesDetails
                ' expects when it splits host from directory at the first backslash.
                GetDes = Txt_DesRS_Host.Text & "\" & Txt_DesRS_Dir.Text
                RsyncUN = Txt_DesRS_UN.Text
                RsyncPW = Crypto.Encrypt(Txt_DesRS_PW.Text, DalneNex.UniqueKey)
            End If
        End If

        ' Removable Storage Device
        If DesPanel = "Removable Storage" Then
            ' The drive list is filled only when "Removable Storage" is chosen, so an empty list
            ' means no removable drive other than A:\ was found.
            If CB_DesRD_Drive.Items.Count = 0 Then
                GetDes = ""
            Else
                ' A new-folder name takes precedence over the folder list. Drive names such as
                ' "E:\" already end in a backslash, so "E:\" plus "Backups" gives "E:\Backups",
                ' which BTN_Apply_Click creates if it does not exist. If the checkbox is clear and
                ' no folder is selected, the result stays "".
                If Chk_DesRD_NewFolder.CheckState = CheckState.Checked Then
                    GetDes = CB_DesRD_Drive.SelectedItem.ToString & Txt_DesRD_NewFolder.Text
                    RsyncUN = ""
                    RsyncPW = ""
                ElseIf CB_DesRD_Folders.SelectedItem IsNot Nothing Then
                    GetDes = CB_DesRD_Drive.SelectedItem.ToString & CB_DesRD_Folders.SelectedItem.ToString
                    RsyncUN = ""
                    RsyncPW = ""
                End If
            End If
        End If

    End Function

#Region "Destination 1: local folder"

    ' Handle event click of 'Browse' button
    Private Sub BTN_DesLF_Browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_DesLF_Browse.Click

        Dim Dlg As New FolderBrowserDialog
        ' Cancelling the dialog leaves the current path untouched.
        If Dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Txt_DesLF_Path.Text = Dlg.SelectedPath
        End If

    End Sub

    ' End of Destination 1: local folder
#End Region

#End Region

#Region "Schedule Panels Details"

    ' Handle event click of 'Calendar' button
    Private Sub BTN_Sch_Cal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Sch_Cal.Click
        ' The picker must have focus for the simulated F4 key to reach it, and F4 opens its
        ' drop-down calendar. The chosen date then reaches the three boxes through
        ' DTPicker_Sch_ValueChanged.
        DTPicker_Sch.Focus()
        SendKeys.Send("{F4}")
    End Sub

    ' Handle event KeyPress in date text: DD
    Private Sub Txt_Sch_DD_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Sch_DD.KeyPress
        'Restrict entry to numbers and Backspace
        If (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And e.KeyChar <> ControlChars.Back Then
            ' Codes 48 to 57 are the digits 0 to 9. Setting Handled drops every other key except
            ' Backspace, so typing "a" leaves the box unchanged.
            e.Handled = True
        End If
    End Sub

    ' Handle event KeyPress in date text: MM
    Private Sub Txt_Sch_MM_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Sch_MM.KeyPress
        'Restrict entry to numbers and Backspace
        If (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And e.KeyChar <> ControlChars.Back Then
            ' Same digit-only filter as the day box.
            e.Handled = True
        End If
    End Sub

    ' Handle event KeyPress in date text: YYYY
    Private Sub Txt_Sch_YYYY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Sch_YYYY.KeyPress
        'Restrict entry to numbers and Backspace
        If (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And e.KeyChar <> ControlChars.Back Then
            ' Same digit-only filter as the day and month boxes.
            e.Handled = True
        End If
    End Sub

    ' Handle value change of the 'Calendar' control
    Private Sub DTPicker_Sch_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DTPicker_Sch.ValueChanged
        ' Values are zero-padded to match the DD/MM/YYYY pieces that SetSchedule reads and GetDate
        ' joins, so day 7 becomes "07" and month 3 becomes "03".
        Txt_Sch_DD.Text = DTPicker_Sch.Value.Date.Day.ToString("D2")
        Txt_Sch_MM.Text = DTPicker_Sch.Value.Date.Month.ToString("D2")
        Txt_Sch_YYYY.Text = DTPicker_Sch.Value.Date.Year.ToString("D4")
    End Sub

    ' Determine the schedule options based on settings
    Public Sub SetSchedule()

        ' Set the Occurence
        If DalneNex.JobSched = "Hourly" Then
            ' Only the exact strings Hourly, Daily, Weekly and Monthly select a button. Any other
            ' JobSched value leaves the four buttons as they were, and GetOccur later reads them
            ' back.
            RB_Sch_Hourly.Checked = True
        End If

        If DalneNex.JobSched = "Daily" Then
            RB_Sch_Daily.Checked = True
        End If

        If DalneNex.JobSched = "Weekly" Then
            RB_Sch_Weekly.Checked = True
        End If

        If DalneNex.JobSched = "Monthly" Then
            RB_Sch_Monthly.Checked = True
        End If

        ' Set the Date
        Dim D_array() As String = Split(DalneNex.JobDate, "/")
        ' JobDate is split on "/" in day, month, year order. A value with fewer than three parts
        ' makes the indexing throw.
        Txt_Sch_DD.Text = D_array(0)
        Txt_Sch_MM.Text = D_array(1)
        Txt_Sch_YYYY.Text = D_array(2)

        ' Set the Time
        Dim T_array() As String = Split(DalneNex.JobTime, ":")
        ' JobTime has the "hh:mm:ss" shape that GetSTime builds, and only hour and minute are
        ' used, so "14:05:00" selects "14" and "05".
        CB_Sch_hh.SelectedItem = T_array(0)
        CB_Sch_mm.SelectedItem = T_array(1)

        'Restrict the date selection on datepicker
        DTPicker_Sch.MinDate = Today

    End Sub

    ' Get the schedule options based on settings
    Public Function GetOccur() As String

        ' Returns "" when no occurrence button is checked, which makes BTN_Apply_Click stop on the
        ' Schedule tab.
        GetOccur = ""

        ' Get Occurence
        If RB_Sch_Hourly.Checked = True Then
            GetOccur = "Hourly"
        End If

        If RB_Sch_Daily.Checked = True Then
            GetOccur = "Daily"
        End If

        If RB_Sch_Weekly.Checked = True Then
            GetOccur = "Weekly"
        End If

        If RB_Sch_Monthly.Checked = True Then
            GetOccur = "Monthly"
        End If

    End Function

    ' Get the job date
    Public Function GetDate() As String

        ' Only emptiness is checked, and the pieces are joined as "DD/MM/YYYY", the order
        ' SetSchedule splits on "/". The day and month ranges are not checked here.
        GetDate = ""

        ' Get date
        If Txt_Sch_DD.Text = "" Or Txt_Sch_MM.Text = "" Or Txt_Sch_YYYY.Text = "" Then
            GetDate = ""
        Else
            GetDate = Txt_Sch_DD.Text & "/" & Txt_Sch_MM.Text & "/" & Txt_Sch_YYYY.Text
        End If

    End Function

    ' Get the job time
    Public Function GetSTime() As String

        ' Reads the chosen hour and minute. An unselected combo box leaves SelectedItem as
        ' Nothing, and this line then throws outside the Try below.
        Dim mmm As String = CB_Sch_mm.SelectedItem.ToString
        Dim hhh As String = CB_Sch_hh.SelectedItem.ToString
        Dim RowCount As Integer
        Dim JobMM As String
        Dim Pass As Integer
        Dim Row As Integer
        Dim EX As Exception
        ' Any exception in the scan, such as a non-numeric time in a row, ends the scan early, and
        ' the time as adjusted so far is still returned.
        Try
            ' Shifts the start minute so this job does not start within five minutes of another
            ' enabled job. Column 2 holds each job's "hh:mm:ss" time, column 0 its ID and column
            ' 13 its status. The current job and "Disabled" jobs are skipped, and only minutes are
            ' compared, never hours.
            RowCount = DalneNex.DTable.Rows.Count
            If RowCount > 0 Then
                ' A shift can move the minute next to a row already checked earlier in the scan,
                ' so the whole table is rescanned up to twelve times. Twelve five-minute shifts
                ' span one hour.
                For Pass = 1 To 12 ' Scan thru entire Dtable
                    For Row = 0 To RowCount - 1
                        ' Mid is 1-based, so characters 4 and 5 of "14:07:00" give "07".
                        JobMM = Mid(DalneNex.DTable.Rows(Row).Item(2).ToString, 4, 2)
                        If JobID = DalneNex.DTable.Rows(Row).Item(0).ToString Then Continue For
                        If DalneNex.DTable.Rows(Row).Item(13).ToString = "Disabled" Then Continue For
                        ' Example: a chosen 10:03 against another job at 16:02 gives |3 - 2| = 1,
                        ' which is below 5, so the minute becomes 2 + 5 = "07".
                        If Math.Abs(CInt(mmm) - CInt(JobMM)) < 5 Then
                            mmm = (CInt(JobMM) + 5).ToString("D2")
                            ' A chosen 10:55 against a job at 09:58 gives 58 + 5 = 63, which wraps
                            ' to "03" and moves the hour to "11". Hour 23 wraps to "00" through
                            ' Mod 24.
                            If CInt(mmm) > 59 Then
                                mmm = (CInt(mmm) - 60).ToString("D2")
                                hhh = ((CInt(hhh) + 1) Mod 24).ToString("D2")
                            End If
                        End If
                    Next
                Next
            End If
        Catch EX
        End Try
        ' Set Job Time
        GetSTime = hhh + ":" + mmm + ":00"

    End Function

#End Region

#Region "Source Panels Details"

#End Region

#Region "Backup Mode Panels Details"
    ' Determine the VSS options based on settings
    Public Sub SetVSS()

        ' Any value other than the three known names, including "", selects AlphaVSS, the same
        ' default GetVSS returns when no button is checked.
        If DalneNex.JobVSS = "AlphaVSS" Then
            RB_AlphaShadowVSS.Checked = True
        ElseIf DalneNex.JobVSS = "MicrosoftVSS" Then
            RB_MicrosoftVSS.Checked = True
        ElseIf DalneNex.JobVSS = "None" Then
            RB_VSSNone.Checked = True
        Else
            RB_AlphaShadowVSS.Checked = True
        End If

    End Sub

    ' Get the VSS options based on settings
    Public Function GetVSS() As String

        ' Starts as "AlphaVSS" so an unchecked group still yields a value. BTN_Apply_Click stores
        ' the result in column 16.
        GetVSS = "AlphaVSS"

        ' Get VSS
        If RB_AlphaShadowVSS.Checked = True Then
            GetVSS = "AlphaVSS"
        End If

        If RB_MicrosoftVSS.Checked = True Then
            GetVSS = "MicrosoftVSS"
        End If

        If RB_VSSNone.Checked = True Then
            GetVSS = "None"
        End If

    End Function

#End Region

#Region "Preserved Data Panels Details"

    ' Determine the preserved data options based on settings
    Public Sub SetRsyncCommands()

        ' Each flag letter is tested on its own, so the order in JobRsyncCom does not matter: "pg"
        ' and "gp" both check Group and Permission.
        If DalneNex.JobRsyncCom.Contains("g") Then
            CHK_Group.Checked = True
        Else
            CHK_Group.Checked = False
        End If

        If DalneNex.JobRsyncCom.Contains("o") Then
            CHK_Owner.Checked = True
        Else
            CHK_Owner.Checked = False
        End If

        If DalneNex.JobRsyncCom.Contains("p") Then
            CHK_Permission.Checked = True
        Else
            CHK_Permission.Checked = False
        End If

    End Sub

    ' Get the preserved data options based on settings
    Public Function GetRsyncCommands() As String

        ' Letters are appended in the fixed order g, o, p, so Group plus Permission gives "gp",
        ' all three give "gop" and none gives "". The result goes to column 17, and
        ' SetRsyncCommands reads it back.
        GetRsyncCommands = ""

        ' Get preserved data flags
        If CHK_Group.Checked = True Then
            GetRsyncCommands = GetRsyncCommands & "g"
        End If

        If CHK_Owner.Checked = True Then
            GetRsyncCommands = GetRsyncCommands & "o"
        End If

        If CHK_Permission.Checked = True Then
            GetRsyncCommands = GetRsyncCommands & "p"
        End If

    End Function

#End Region

#Region "Notification Panels Details"

    ''' <summary>
    ''' Loads this job's notification settings into the Notification tab by calling Email.readConfig
    ''' with JobID. The Test button starts disabled, and in this class only a successful Save
    ''' enables it.
    ''' </summary>
    Public Sub SetNotificationdetails()
        lbl_Email_Message.Visible = False
        lbl_Email_Message.Text = ""

        BTN_Not_TestMail.Enabled = False
        BTN_Not_TestMail.BackColor = System.Drawing.Color.WhiteSmoke
        BTN_Not_Save.Enabled = True
        BTN_Not_Save.BackColor = System.Drawing.Color.LightGray

        Dim E As New Email
        BTN_Not_TestMail.Enabled = False
        BTN_Not_Save.Enabled = True

        Try
            ' An empty sender is taken to mean the job has no notification, so Disable is selected
            ' and Save is turned off until Enable is chosen. If reading throws, the empty catch
            ' leaves the tab as set above.
            E.readConfig(JobID)
            If E.readSender().ToString() = "" Then
                ' When this changes the button's state, it raises RB_Not_Disable_CheckedChanged,
                ' which empties and disables the input boxes.
                RB_Not_Disable.Checked = True
                RB_Not_Enable.Checked = False
                BTN_Not_Save.Enabled = False
                BTN_Not_Save.BackColor = System.Drawing.Color.LightGray
            Else
                RB_Not_Disable.Checked = False
                ' When this changes the button's state, it raises RB_Not_Enable_CheckedChanged,
                ' which fills the boxes from readConfig(0). The assignments below then replace
                ' those values with this job's, so they must stay after this line.
                RB_Not_Enable.Checked = True
                txt_Not_Sender.Text = E.readSender().ToString()
                txt_Not_Recipient.Text = E.readRecipient().ToString()
                txt_Not_SMTP.Text = E.readSMTPserver().ToString()
                txt_Not_UN.Text = E.readUserName().ToString()
                txt_Not_PW.Text = E.readPassword().ToString()

                ' The authentication checkbox and the username and password controls follow
                ' whether a username was saved.
                If txt_Not_UN.Text = "" Then
                    CHK_Not_Auth.Checked = False
                    lbl_Not_UN.Visible = False
                    lbl_Not_PW.Visible = False
                    txt_Not_UN.Visible = False
                    txt_Not_PW.Visible = False
                Else
                    CHK_Not_Auth.Checked = True
                    lbl_Not_UN.Visible = True
                    lbl_Not_PW.Visible = True
                    txt_Not_UN.Visible = True
                    txt_Not_PW.Visible = True
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Runs when the button is checked or unchecked, but the body acts only when Disable becomes
    ''' checked. It empties and disables every input, and a later Save in this state deletes the
    ''' job's settings.
    ''' </summary>
    Private Sub RB_Not_Disable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Not_Disable.CheckedChanged
        lbl_Email_Message.Text = ""
        lbl_Email_Message.Visible = False
        If RB_Not_Disable.Checked = True Then
            txt_Not_Sender.Text = ""
            txt_Not_Recipient.Text = ""
            txt_Not_SMTP.Text = ""
            txt_Not_UN.Text = ""
            txt_Not_PW.Text = ""

            txt_Not_Sender.Enabled = False
            txt_Not_Recipient.Enabled = False
            txt_Not_SMTP.Enabled = False
            txt_Not_UN.Enabled = False
            txt_Not_PW.Enabled = False
            CHK_Not_Auth.Enabled = False
            CHK_Not_Auth.Checked = False
            lbl_Not_UN.Visible = False
            lbl_Not_PW.Visible = False
            txt_Not_UN.Visible = False
            txt_Not_PW.Visible = False

            Dim Mail As New Email
        End If
    End Sub

    ''' <summary>
    ''' Runs on both checking and unchecking. Before loading anything, it makes sure email.config
    ''' exists in the application's base directory.
    ''' </summary>
    Private Sub RB_Not_Enable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Not_Enable.CheckedChanged

        Dim EmailFile As String = AppDomain.CurrentDomain.BaseDirectory & "email.config"

        lbl_Email_Message.Text = ""
        lbl_Email_Message.Visible = False

        Try

            ' A missing file is recreated empty, granted Modify for the Everyone group through a
            ' new FileSecurity, and then the window is closed. Creating the file or setting its
            ' access rule can fail without administrator rights; the catch then shows a message
            ' and returns before anything is loaded.
            If Not (File.Exists(EmailFile)) Then

                lbl_Email_Message.Visible = True
                lbl_Email_Message.Text = "E-mail configuration file is corrupted. System will re-create configuration file."

                ' File.Create returns an open stream, and closing it at once releases the file.
                File.Create(EmailFile).Close()

                Thread.Sleep(2000)

                Dim User As String = "Everyone"
                Dim File_Permission As System.Security.AccessControl.FileSecurity
                Dim File_Info As System.IO.FileInfo = New System.IO.FileInfo(EmailFile)

                File_Permission = New System.Security.AccessControl.FileSecurity
                File_Permission.AddAccessRule(New System.Security.AccessControl.FileSystemAccessRule(User, System.Security.AccessControl.FileSystemRights.Modify, System.Security.AccessControl.AccessControlType.Allow))
                File_Info.SetAccessControl(File_Permission)

                lbl_Email_Message.Visible = True
                lbl_Email_Message.Text = "E-mail configuration file has been successfully recreated."

                ' Close raises Properties_FormClosed, which clears the fields and restarts
                ' DalneNex.TimerBackup. This handler itself keeps running past this point.
                Me.Close()
            End If
        Catch ex As Exception
            lbl_Email_Message.Visible = True
            lbl_Email_Message.Text = "Access denied. Please login as administrator to re-create file."
            Exit Sub
        End Try

        Dim Mail As New Email
        ' Reads entry 0 rather than this job's JobID. When the call comes from
        ' SetNotificationdetails, the job's own values overwrite these afterwards.
        Mail.readConfig(0)

        If RB_Not_Enable.Checked = True Then
            txt_Not_Sender.Text = Mail.readSender().ToString()
            txt_Not_Recipient.Text = Mail.readRecipient().ToString()
            txt_Not_SMTP.Text = Mail.readSMTPserver().ToString()
            txt_Not_UN.Text = Mail.readUserName().ToString()
            txt_Not_PW.Text = Mail.readPassword().ToString()


            If txt_Not_UN.Text = "" Then
                CHK_Not_Auth.Checked = False
                lbl_Not_UN.Visible = False
                lbl_Not_PW.Visible = False
                txt_Not_UN.Visible = False
                txt_Not_PW.Visible = False
            Else
                CHK_Not_Auth.Checked = True
                lbl_Not_UN.Visible = True
                lbl_Not_PW.Visible = True
                txt_Not_UN.Visible = True
                txt_Not_PW.Visible = True
            End If

            BTN_Not_Save.Enabled = True
            BTN_Not_Save.BackColor = System.Drawing.Color.LightGray
        End If

        ' These lines run whether the button was checked or unchecked, so the inputs end up
        ' enabled in both cases.
        txt_Not_Sender.Enabled = True
        txt_Not_Recipient.Enabled = True
        txt_Not_SMTP.Enabled = True
        txt_Not_UN.Enabled = True
        txt_Not_PW.Enabled = True
        CHK_Not_Auth.Enabled = True
    End Sub

    ''' <summary>
    ''' Only visibility changes, and the boxes keep their text. The Test and Save handlers choose
    ''' authentication by whether txt_Not_UN is empty, not by this checkbox.
    ''' </summary>
    Private Sub CHK_Not_Auth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHK_Not_Auth.CheckedChanged

        If CHK_Not_Auth.Checked = True Then
            lbl_Not_UN.Visible = True
            lbl_Not_PW.Visible = True
            txt_Not_UN.Visible = True
            txt_Not_PW.Visible = True

        Else
            lbl_Not_UN.Visible = False
            lbl_Not_PW.Visible = False
            txt_Not_UN.Visible = False
            txt_Not_PW.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' Sends a test mail using the values currently in the boxes, not the saved ones, with port
    ''' "25" in both calls. Credentials are passed only when a username is entered.
    ''' </summary>
    Private Sub BTN_Not_TestMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Not_TestMail.Click

        Dim Mail As New Email
        Dim message1 As String = "Test Mail Successfully Sent."
        Dim message2 As String = "Test Mail Failed."
        If txt_Not_UN.Text = "" Then
            If Mail.testmail(txt_Not_Sender.Text, txt_Not_Recipient.Text, txt_Not_SMTP.Text, "25") = True Then
                lbl_Email_Message.Visible = True
                lbl_Email_Message.Text = message1
            Else
                lbl_Email_Message.Visible = True
                lbl_Email_Message.Text = message2
            End If
        Else
            If Mail.testmail(txt_Not_Sender.Text, txt_Not_Recipient.Text, txt_Not_SMTP.Text, "25", txt_Not_UN.Text, txt_Not_PW.Text) = True Then
                lbl_Email_Message.Visible = True
                lbl_Email_Message.Text = message1
            Else
                lbl_Email_Message.Visible = True
                lbl_Email_Message.Text = message2
            End If
        End If

    End Sub

    ''' <summary>
    ''' With Disable selected, deleteEmail removes the job's settings and Save is turned off. With
    ''' Enable selected, the sender, recipient and SMTP server are required and both addresses must
    ''' contain "@"; the first failing check sets the message and returns.
    ''' </summary>
    Private Sub BTN_Not_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Not_Save.Click
        If RB_Not_Disable.Checked = True Then
            Dim Mail As New Email
            Mail.deleteEmail(JobID)
            BTN_Not_Save.Enabled = False
            BTN_Not_Save.BackColor = System.Drawing.Color.WhiteSmoke

            lbl_Email_Message.Visible = True
            lbl_Email_Message.Text = "E-mail notification has been deleted."
        ElseIf RB_Not_Enable.Checked = True Then
            Try
                If txt_Not_Sender.Text = "" Or txt_Not_Recipient.Text = "" Or txt_Not_SMTP.Text = "" Then
                    lbl_Email_Message.Visible = True
                    lbl_Email_Message.Text = "Please fill the required details."
                    Exit Sub
                ElseIf txt_Not_Sender.Text.Contains("@") = False Then
                    lbl_Email_Message.Visible = True
                    lbl_Email_Message.Text = "Invalid sender address."
                    Exit Sub
                ElseIf txt_Not_Recipient.Text.Contains("@") = False Then
                    lbl_Email_Message.Visible = True
                    lbl_Email_Message.Text = "Invalid recipient address."
                    Exit Sub
                End If
                ' An empty username selects the constructor without credentials. Port "25" is
                ' fixed here, as in the test mail.
                If txt_Not_UN.Text = "" Then
                    Dim Mail As New Email(JobID, txt_Not_Sender.Text, txt_Not_Recipient.Text, txt_Not_SMTP.Text, "25")
                    Mail.saveConfig()
                    lbl_Email_Message.Visible = True
                    lbl_Email_Message.Text = "E-mail notification has been saved."
                Else
                    Dim Mail As New Email(JobID, txt_Not_Sender.Text, txt_Not_Recipient.Text, txt_Not_SMTP.Text, "25", txt_Not_UN.Text, txt_Not_PW.Text)
                    Mail.saveConfig()
                    lbl_Email_Message.Visible = True
                    lbl_Email_Message.Text = "E-mail notification has been saved."
                End If
                ' The Test button becomes available once a save completes. If the constructor or
                ' saveConfig throws, the empty catch skips these lines and no saved message
                ' appears.
                BTN_Not_TestMail.Enabled = True
                BTN_Not_TestMail.BackColor = System.Drawing.Color.LightGray
                BTN_Not_Save.Enabled = True
                BTN_Not_Save.BackColor = System.Drawing.Color.LightGray
            Catch EX As Exception

            End Try
        End If

    End Sub

#End Region

#Region "Common Property Buttons"
    ''' <summary>
    ''' Validates the inputs in a fixed order: name, time, date, source, destination, occurrence.
    ''' The first empty value switches to its tab and stops, and only source and destination also
    ''' set a message and play the error sound. It then writes the selected job's DTable row, saves
    ''' the table to DalneNex.txtDB and closes the window.
    ''' </summary>
    Private Sub BTN_Apply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Apply.Click

        ' Set the message label to empty
        Lbl_Message.Text = ""

#Region "Getting data from UIcontrols"

        ' Get the data from controls
        Dim NJobName As String = Txt_JobName.Text
        If NJobName = "" Then
            Properties_TabControl.SelectedTab = TP_JobName
            Exit Sub
        End If

        ' GetSTime may move the chosen minute away from other enabled jobs' start times, and it
        ' throws if no hour or minute is selected.
        Dim NJobTime As String = GetSTime()
        If NJobTime = "" Then
            Properties_TabControl.SelectedTab = TP_Schedule
            Exit Sub
        End If

        Dim NJobDate As String = GetDate()
        If NJobDate = "" Then
            Properties_TabControl.SelectedTab = TP_Schedule
            Exit Sub
        End If

        Dim NSource As String = GetSource()
        If NSource = "" Then
            Properties_TabControl.SelectedTab = TP_Source
            Lbl_Message.Text = "Source folder cannot be found."
            PlayErrorSound()
            Exit Sub
        End If

        ' GetDes also sets RsyncUN and RsyncPW, which are read further down, so this call must
        ' come before those reads.
        Dim NDes As String = GetDes()
        If NDes = "" Then
            Properties_TabControl.SelectedTab = TP_Des
            Lbl_Message.Text = "Destination cannot be empty."
            PlayErrorSound()
            Exit Sub
        End If

        Dim NJobSched As String = GetOccur()
        If NJobSched = "" Then
            Properties_TabControl.SelectedTab = TP_Schedule
            Exit Sub
        End If

#Region "GUIVariables"

        ' Status, last-run, duration and monitor values carry over unchanged from the job loaded
        ' in DalneNex.
        Dim NJobCurStat As String = DalneNex.JobCurStat
        Dim NJobLastRunStat As String = DalneNex.JobLastRunStat

#End Region

#Region "HIDDENUI64Variables"

        Dim NDesPanel As String = DesPanel

        ' If the panel is 'Removable Storage' then 'Create Folder' if it does not exists
        If NDesPanel = "Removable Storage" Then
            ' The destination folder is created here, so a new-folder name from GetDes exists
            ' before the job is saved. A failure stops without saving anything.
            Try
                If IO.Directory.Exists(NDes) = False Then
                    IO.Directory.CreateDirectory(NDes)
                End If
            Catch ex As Exception
                Lbl_Message.Text = "Removable storage access is denied."
                PlayErrorSound()
                Exit Sub
            End Try
        End If

        Dim NRsyncUN As String = RsyncUN
        Dim NRsyncPW As String = RsyncPW

#End Region

#Region "HIDDENVariables"

        Dim NJobDuration As String = DalneNex.JobDuration
        Dim NJobStatus As String = DalneNex.JobStatus
        ' Completion is reset to "" on every save.
        Dim NJobCompletion As String = ""
        Dim NJobStatMonitor As String = DalneNex.JobStatMonitor
        Dim NJobVSS As String = GetVSS()
        Dim NJobRsyncCom As String = GetRsyncCommands()
#End Region

        ' The index of the grid's current row is used as the DTable row index, so this relies on
        ' the grid listing DTable rows in the same order. With no current row, CurrentRow is
        ' Nothing and this throws.
        Dim Rpid As Integer = DalneNex.DBGrid_Jobs.CurrentRow.Index ' Find RowIndex of selected job

#End Region

#Region "Saving data to DTable"

        ' Storing the updated data back to Dtable
        DalneNex.DTable.Rows(Rpid).Item(0) = JobID
        ' The columns follow the layout GetSTime also reads: 0 is the ID, 2 the time and 13 the
        ' status. Column 9 is the destination type, and 10 and 11 hold the user name and encrypted
        ' password from GetDes.
        DalneNex.DTable.Rows(Rpid).Item(1) = NJobName
        DalneNex.DTable.Rows(Rpid).Item(2) = NJobTime
        DalneNex.DTable.Rows(Rpid).Item(3) = NJobDate
        DalneNex.DTable.Rows(Rpid).Item(4) = NSource
        DalneNex.DTable.Rows(Rpid).Item(5) = NDes
        DalneNex.DTable.Rows(Rpid).Item(6) = NJobSched
        DalneNex.DTable.Rows(Rpid).Item(7) = NJobCurStat
        DalneNex.DTable.Rows(Rpid).Item(8) = NJobLastRunStat
        DalneNex.DTable.Rows(Rpid).Item(9) = NDesPanel
        DalneNex.DTable.Rows(Rpid).Item(10) = NRsyncUN
        DalneNex.DTable.Rows(Rpid).Item(11) = NRsyncPW
        DalneNex.DTable.Rows(Rpid).Item(12) = NJobDuration
        DalneNex.DTable.Rows(Rpid).Item(13) = NJobStatus
        DalneNex.DTable.Rows(Rpid).Item(14) = NJobCompletion
        DalneNex.DTable.Rows(Rpid).Item(15) = NJobStatMonitor
        DalneNex.DTable.Rows(Rpid).Item(16) = NJobVSS
        DalneNex.DTable.Rows(Rpid).Item(17) = NJobRsyncCom

        ' In order to display the Dtable in data grid reset the datasource again
        DalneNex.DBGrid_Jobs.DataSource = DalneNex.DTable

        ' Display message to the user that job tasks saved successfully
        Lbl_Message.Visible = True
        ' The message appears before the text file is written.
        Lbl_Message.Text = "Backup entry saved."
        PlayOkSound()

        ' Save the updated Dtable into text file
        Dim AccessFlag As Boolean
        ' Waits until DalneNex.txtDB can be opened, retrying every two seconds while it is locked.
        ' FileMode.Open throws for a missing file, so the File.Exists test ends the loop in that
        ' case, and DataTableToTxt then runs anyway.
        AccessFlag = True
        Do
            Try
                Dim fs As New FileStream(DalneNex.txtDB, FileMode.Open)
                AccessFlag = False
                fs.Close()
            Catch ex As Exception
                Thread.Sleep(2000)
            End Try
        Loop While AccessFlag And File.Exists(DalneNex.txtDB)

        ' Writes the whole table, not just the edited row.
        DM.DataTableToTxt(DalneNex.txtDB, DalneNex.DTable)

        ' Display the Grid
        DalneNex.DBGrid_Jobs.Refresh()

        ' Hide buttons
        DalneNex.BTN_JobRunNow.Visible = False
        DalneNex.BTN_JobView.Visible = False
        DalneNex.BTN_JobDel.Visible = False
        DalneNex.BTN_JobProp.Visible = False
        DalneNex.BTN_JobEnable.Visible = False
        DalneNex.BTN_JobDisable.Visible = False
        ' The 1.5-second pause blocks this thread before the window closes, and closing restarts
        ' DalneNex.TimerBackup through Properties_FormClosed.
        Thread.Sleep(1500)
        ' Close the form
        Me.Close()

#End Region

    End Sub

    ''' <summary>
    ''' Closes without touching DTable or the text file. Properties_FormClosed still clears the
    ''' fields and restarts the backup timer.
    ''' </summary>
    Private Sub BTN_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Cancel.Click
        Me.Close()
    End Sub

#Region "Sounds"

    Public Sub PlayErrorSound()
        ' Play Error Sound
        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Asterisk)
    End Sub

    Public Sub PlayOkSound()
        ' Play Ok Sound
        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
    End Sub

    Public Sub PlayAskSound()
        ' Play Ask Sound
        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Question)
    End Sub

#End Region

#End Region

End Class
