''' <summary>
''' Sets the captions of the Login, DalneNex, NewJobWizard and Properties forms from one of two
''' resource sets, chosen by the text passed to the constructor. All the work happens inside the
''' constructor. A Lang instance keeps no fields, so creating one only runs the assignments, and the
''' object can be dropped afterwards. Each branch writes the same controls in the same order: the
''' password prompt first, then the menu strip and the dashboard, backup, log and settings panels of
''' DalneNex, then the wizard steps and the properties tabs. A value other than the two recognised
''' tags changes nothing, and an exception partway through stops the remaining assignments without
''' being reported.
''' </summary>
Public Class Lang


    ''' <summary>
    ''' LangSet selects the resource set: "zh-Hans" reads every string from My.Resources.zh_Hans and
    ''' "zh-Hant" from My.Resources.zh_Hant. Only the Text of the controls named here changes. Any
    ''' control not listed keeps the caption it already had, whether that came from the designer or
    ''' from an earlier call.
    ''' </summary>
    Public Sub New(ByVal LangSet As String)
        ' The Catch block is empty, so an exception from any assignment ends the branch at that
        ' point and is discarded. Captions assigned before it show the new language while the rest
        ' keep their previous text, and the caller gets no signal either way.
        Try
            ' Only the two exact tags act. "Default" is tested separately but its branch is empty,
            ' as is the result for any other string. Passing it therefore does not bring back
            ' earlier captions, and forms keep whatever language was applied last.
            If LangSet = "zh-Hans" Then

                'Password Prompt
                Login.Lbl_Password.Text = My.Resources.zh_Hans.Password 'Password Label
                ' Login, DalneNex, NewJobWizard and Properties are used by type name, so every
                ' assignment goes to that form's default instance. Touching one that does not
                ' exist yet creates it at this point. A form constructed separately with New does
                ' not receive these captions.
                Login.BTN_OK.Text = My.Resources.zh_Hans.OK
                ' The prompt comes first in the order, so if anything here throws, every later
                ' form stays in its earlier language.
                Login.BTN_Cancel.Text = My.Resources.zh_Hans.Cancel
                'DalneNex Interface
                'Menu Strip
                DalneNex.FileToolStripMenuItem.Text = My.Resources.zh_Hans.Menu_File
                ' Each menu item is a separate lookup. The settings submenu items below use the
                ' same keys as the matching settings panel buttons and headings, so editing one of
                ' those resource strings renames both places at once.
                DalneNex.NewBackupJobToolStripMenuItem.Text = My.Resources.zh_Hans.NewBackup
                DalneNex.ViewLogsToolStripMenuItem.Text = My.Resources.zh_Hans.ViewLogs
                DalneNex.ExitToolStripMenuItem.Text = My.Resources.zh_Hans.Close
                DalneNex.SettingsToolStripMenuItem.Text = My.Resources.zh_Hans.Settings
                DalneNex.EmailNotTSMI.Text = My.Resources.zh_Hans.Set_EmailNotification
                DalneNex.BackupAndRestoreTSMI.Text = My.Resources.zh_Hans.Set_BackupAndRestore
                DalneNex.LicenseTSMI.Text = My.Resources.zh_Hans.Set_License
                DalneNex.LanguageTSMI.Text = My.Resources.zh_Hans.Set_Language
                DalneNex.AppPassTSMI.Text = My.Resources.zh_Hans.Set_AppPass
                DalneNex.ServCredTSMI.Text = My.Resources.zh_Hans.Set_ServCred
                DalneNex.HelpToolStripMenuItem.Text = My.Resources.zh_Hans.Menu_Help

                'Dashboard
                DalneNex.LBL_Dashboard.Text = My.Resources.zh_Hans.Dashboard
                ' LBL_Loading and lbl_Dash_Refresh get fixed captions here; any text written into
                ' them before this call is replaced.
                DalneNex.LBL_Loading.Text = My.Resources.zh_Hans.Dash_Loading
                DalneNex.lbl_Dash_Refresh.Text = My.Resources.zh_Hans.Dash_Refresh

                'New Backup
                DalneNex.LBL_Backup.Text = My.Resources.zh_Hans.Backup
                ' Each of the seven job buttons has its own key, including separate ones for
                ' enable and disable, so their wording can be translated independently.
                DalneNex.BTN_NewJobWiz.Text = My.Resources.zh_Hans.Backup_New
                DalneNex.BTN_JobRunNow.Text = My.Resources.zh_Hans.Backup_RunNow
                DalneNex.BTN_JobView.Text = My.Resources.zh_Hans.Backup_View
                DalneNex.BTN_JobProp.Text = My.Resources.zh_Hans.Backup_Properties
                DalneNex.BTN_JobDel.Text = My.Resources.zh_Hans.Backup_Delete
                DalneNex.BTN_JobEnable.Text = My.Resources.zh_Hans.Backup_Enable
                DalneNex.BTN_JobDisable.Text = My.Resources.zh_Hans.Backup_Disable

                'Logs
                DalneNex.LBL_Logs.Text = My.Resources.zh_Hans.Logs
                ' The three radio buttons choose which field the log filter uses. Only their Text
                ' changes, so the Checked state and any filter already applied stay as they were.
                DalneNex.RB_Logs_JobID.Text = My.Resources.zh_Hans.Logs_FltrJobID
                DalneNex.RB_Logs_Date.Text = My.Resources.zh_Hans.Logs_FltrDate
                DalneNex.RB_Logs_Result.Text = My.Resources.zh_Hans.Logs_FltrResult
                DalneNex.BTN_Logs_ApplyFilter.Text = My.Resources.zh_Hans.Logs_ApplyFltr
                DalneNex.BTN_Logs_ClearFilter.Text = My.Resources.zh_Hans.Logs_ClearFltr
                DalneNex.BTN_Log_View.Text = My.Resources.zh_Hans.Logs_Open

                'Settings
                DalneNex.LBL_Settings.Text = My.Resources.zh_Hans.Settings
                ' Set_EmailNotification fills three controls: the EmailNotTSMI menu item above,
                ' this button, and the heading label below. All three always show the same string.
                DalneNex.BTN_Set_DefEmail.Text = My.Resources.zh_Hans.Set_EmailNotification
                DalneNex.lbl_Set_DefaultEmail.Text = My.Resources.zh_Hans.Set_EmailNotification
                DalneNex.RB_Set_defDisable.Text = My.Resources.zh_Hans.DisNotification
                DalneNex.RB_Set_defEnable.Text = My.Resources.zh_Hans.EnNotification
                DalneNex.lbl_Set_defSender.Text = My.Resources.zh_Hans.Email_Sender
                DalneNex.lbl_Set_defRecipient.Text = My.Resources.zh_Hans.Email_Recipient
                DalneNex.CHK_Set_defAuth.Text = My.Resources.zh_Hans.Email_ServAuth
                DalneNex.lbl_Set_defUN.Text = My.Resources.zh_Hans.Username
                ' The Password key is shared by labels on every form: the prompt, default email,
                ' admin password, service credential, remote destination and notification tab. One
                ' resource edit changes all of them.
                DalneNex.lbl_Set_defPW.Text = My.Resources.zh_Hans.Password
                DalneNex.BTN_Set_defTestMail.Text = My.Resources.zh_Hans.Test
                DalneNex.BTN_Set_defSave.Text = My.Resources.zh_Hans.Save

                ' On the backup and restore page, the heading and its button share
                ' Set_BackupAndRestore, while lbl_Set_Restore and BTN_Set_Restore share Restore.
                DalneNex.BTN_Set_BR.Text = My.Resources.zh_Hans.Set_BackupAndRestore
                DalneNex.lbl_Set_BackupAndRestore.Text = My.Resources.zh_Hans.Set_BackupAndRestore
                DalneNex.lbl_Set_Backup.Text = My.Resources.zh_Hans.Backup
                DalneNex.BTN_Set_BackupSelected.Text = My.Resources.zh_Hans.Set_BackupSelected
                DalneNex.BTN_Set_BackupAll.Text = My.Resources.zh_Hans.Set_BackupAll
                DalneNex.lbl_Set_Restore.Text = My.Resources.zh_Hans.Restore
                DalneNex.BTN_Set_Restore.Text = My.Resources.zh_Hans.Restore

                DalneNex.BTN_Set_License.Text = My.Resources.zh_Hans.Set_License
                DalneNex.lbl_Set_License.Text = My.Resources.zh_Hans.Set_License
                ' Lbl_LicenseType receives the generic Set_Status caption. Text placed in it
                ' earlier is overwritten, so anything meant to stay visible there has to be
                ' written after this constructor runs.
                DalneNex.Lbl_LicenseType.Text = My.Resources.zh_Hans.Set_Status
                DalneNex.BTN_Set_Language.Text = My.Resources.zh_Hans.Set_Language
                DalneNex.lbl_Set_Language.Text = My.Resources.zh_Hans.Set_Language
                ' Change is reused by this button, BTN_Set_ServiceApply and both source change
                ' buttons in Properties.
                DalneNex.BTN_Set_Lang_Change.Text = My.Resources.zh_Hans.Change

                DalneNex.BTN_Set_AppPass.Text = My.Resources.zh_Hans.Set_AppPass
                DalneNex.lbl_Set_AppPass.Text = My.Resources.zh_Hans.Set_AppPass
                ' Only the checkbox caption changes; its Checked value and the contents of the
                ' password fields are left alone.
                DalneNex.CHK_Set_EnPassword.Text = My.Resources.zh_Hans.Set_EnAppPass
                DalneNex.lbl_Set_AdminPW.Text = My.Resources.zh_Hans.Password
                DalneNex.lbl_Set_AdminNewPW.Text = My.Resources.zh_Hans.Set_NewPassword
                DalneNex.lbl_Set_AdminVerify.Text = My.Resources.zh_Hans.Set_VerifyPassword

                DalneNex.BTN_Set_ServCred.Text = My.Resources.zh_Hans.Set_ServCred
                DalneNex.lbl_Set_ServiceCredential.Text = My.Resources.zh_Hans.Set_ServCred
                DalneNex.lbl_ServiceUN.Text = My.Resources.zh_Hans.Username
                DalneNex.lbl_ServicePW.Text = My.Resources.zh_Hans.Password
                ' The service credential apply button shares the Change caption with the language
                ' button above.
                DalneNex.BTN_Set_ServiceApply.Text = My.Resources.zh_Hans.Change

                'New Backup Job
                NewJobWizard.Text = My.Resources.zh_Hans.NewJobWiz
                ' Steps one to five each get a heading from NewJobWiz_Step1 through
                ' NewJobWiz_Step5. The wizard's own window title was set just before from
                ' NewJobWiz.
                NewJobWizard.Lbl_Step1.Text = My.Resources.zh_Hans.NewJobWiz_Step1
                NewJobWizard.Lbl_Step1_Name.Text = My.Resources.zh_Hans.JobName
                NewJobWizard.Lbl_Step2.Text = My.Resources.zh_Hans.NewJobWiz_Step2
                NewJobWizard.Lbl_Step2_Type.Text = My.Resources.zh_Hans.NewJobWiz_Type
                NewJobWizard.Lbl_Step2_Details.Text = My.Resources.zh_Hans.NewJobWiz_Detail
                ' Three browse buttons share the Browse caption: two in step two and one in step
                ' three.
                NewJobWizard.BTN_Step2_FileBrowse.Text = My.Resources.zh_Hans.Browse
                NewJobWizard.BTN_Step2_LFBrowse.Text = My.Resources.zh_Hans.Browse
                NewJobWizard.Lbl_Step3.Text = My.Resources.zh_Hans.NewJobWiz_Step3
                NewJobWizard.Lbl_Step3_Type.Text = My.Resources.zh_Hans.NewJobWiz_Type
                NewJobWizard.Lbl_Step3_Details.Text = My.Resources.zh_Hans.NewJobWiz_Detail
                NewJobWizard.BTN_Step3_LFBrowse.Text = My.Resources.zh_Hans.Browse
                ' The path, host, directory and login labels of step three are all set regardless
                ' of the destination type selected. Visibility is not touched, so hidden labels
                ' are already translated when they appear.
                NewJobWizard.Lbl_Step3_NFPath.Text = My.Resources.zh_Hans.NewJobWiz_Path
                NewJobWizard.Lbl_Step3_RSHost.Text = My.Resources.zh_Hans.NewJobWiz_Host
                NewJobWizard.Lbl_Step3_RSDir.Text = My.Resources.zh_Hans.NewJobWiz_Directory
                NewJobWizard.Lbl_Step3_RSUN.Text = My.Resources.zh_Hans.Username
                NewJobWizard.Lbl_Step3_RSPW.Text = My.Resources.zh_Hans.Password
                NewJobWizard.Lbl_Step4.Text = My.Resources.zh_Hans.NewJobWiz_Step4 'Schedule
                NewJobWizard.Lbl_Step4_Occur.Text = My.Resources.zh_Hans.Occurrence
                ' This caption is built rather than looked up: Dates and Times are joined with " /
                ' ". With Dates "A" and Times "B", for example, the label reads "A / B". The
                ' separator is literal text, so it is the same in both languages.
                NewJobWizard.Lbl_Step4_DateTime.Text = My.Resources.zh_Hans.Dates + " / " + My.Resources.zh_Hans.Times
                NewJobWizard.Lbl_Step4_Date.Text = My.Resources.zh_Hans.StartDate
                ' Lbl_Step4_Time uses Times, while the step five summary uses StartTime, so the
                ' two time captions can differ.
                NewJobWizard.Lbl_Step4_Time.Text = My.Resources.zh_Hans.Times
                NewJobWizard.Lbl_Step5.Text = My.Resources.zh_Hans.NewJobWiz_Step5 'Summary
                NewJobWizard.Lbl_Step5_JobName.Text = My.Resources.zh_Hans.JobName
                NewJobWizard.Lbl_Step5_SourceType.Text = My.Resources.zh_Hans.Source_Type
                NewJobWizard.Lbl_Step5_Source.Text = My.Resources.zh_Hans.Source
                NewJobWizard.Lbl_Step5_DesType.Text = My.Resources.zh_Hans.Destination_Type
                NewJobWizard.Lbl_Step5_Des.Text = My.Resources.zh_Hans.Destination
                NewJobWizard.Lbl_Step5_Occur.Text = My.Resources.zh_Hans.Occurrence
                NewJobWizard.Lbl_Step5_STDate.Text = My.Resources.zh_Hans.StartDate
                NewJobWizard.Lbl_Step5_STTime.Text = My.Resources.zh_Hans.StartTime
                ' Back and Next have wizard-specific keys, while BTN_Cancel reuses the general
                ' Cancel string shared with the password prompt.
                NewJobWizard.BTN_Back.Text = My.Resources.zh_Hans.NewJobWiz_Back
                NewJobWizard.BTN_Next.Text = My.Resources.zh_Hans.NewJobWiz_Next
                NewJobWizard.BTN_Cancel.Text = My.Resources.zh_Hans.Cancel

                'Properties
                Properties.Text = My.Resources.zh_Hans.Backup_Properties
                ' The properties window title reuses Backup_Properties, the same string as
                ' BTN_JobProp on DalneNex.
                Properties.TP_JobName.Text = My.Resources.zh_Hans.JobName
                Properties.Lbl_JobName.Text = My.Resources.zh_Hans.JobName
                ' Each tab page (TP_ names) gets its caption together with the labels inside it.
                ' JobName, Source and Destination each appear on a tab and on a label within it.
                Properties.TP_Source.Text = My.Resources.zh_Hans.Source
                Properties.Lbl_SrcType.Text = My.Resources.zh_Hans.Source_Type
                Properties.Lbl_SrcLF_Path.Text = My.Resources.zh_Hans.NewJobWiz_Path
                Properties.BTN_SrcLF_Change.Text = My.Resources.zh_Hans.Change
                Properties.Lbl_SrcFile_Filename.Text = My.Resources.zh_Hans.Filename
                Properties.BTN_SrcFile_Change.Text = My.Resources.zh_Hans.Change
                Properties.TP_Des.Text = My.Resources.zh_Hans.Destination
                Properties.Lbl_DesType.Text = My.Resources.zh_Hans.Destination_Type
                Properties.Lbl_DesRS_Host.Text = My.Resources.zh_Hans.NewJobWiz_Host
                Properties.Lbl_DesRS_Dir.Text = My.Resources.zh_Hans.NewJobWiz_Directory
                Properties.Lbl_DesRS_UN.Text = My.Resources.zh_Hans.Username
                Properties.Lbl_DesRS_PW.Text = My.Resources.zh_Hans.Password
                ' The schedule tab uses the same keys as wizard step four, including the joined
                ' date and time caption.
                Properties.TP_Schedule.Text = My.Resources.zh_Hans.Schedule
                Properties.Lbl_Sch_Occur.Text = My.Resources.zh_Hans.Occurrence
                Properties.Lbl_Sch_DateTime.Text = My.Resources.zh_Hans.Dates + " / " + My.Resources.zh_Hans.Times
                Properties.Lbl_Sch_Date.Text = My.Resources.zh_Hans.StartDate
                Properties.Lbl_Sch_Time.Text = My.Resources.zh_Hans.Times


                ' The notification tab uses the same keys as the default email page of DalneNex,
                ' so per-job and default notification controls read alike.
                Properties.TP_Notification.Text = My.Resources.zh_Hans.Notification
                Properties.RB_Not_Disable.Text = My.Resources.zh_Hans.DisNotification
                Properties.RB_Not_Enable.Text = My.Resources.zh_Hans.EnNotification
                Properties.lbl_Not_Sender.Text = My.Resources.zh_Hans.Email_Sender
                Properties.lbl_Not_Recipient.Text = My.Resources.zh_Hans.Email_Recipient
                Properties.CHK_Not_Auth.Text = My.Resources.zh_Hans.Email_ServAuth
                Properties.lbl_Not_UN.Text = My.Resources.zh_Hans.Username
                Properties.lbl_Not_PW.Text = My.Resources.zh_Hans.Password
                Properties.BTN_Not_TestMail.Text = My.Resources.zh_Hans.Test
                Properties.BTN_Not_Save.Text = My.Resources.zh_Hans.Save
                Properties.TP_Others.Text = My.Resources.zh_Hans.Prop_Others
                ' RB_MicrosoftVSS and RB_VSSNone get the generic Defaults and None strings rather
                ' than keys of their own.
                Properties.RB_MicrosoftVSS.Text = My.Resources.zh_Hans.Defaults
                Properties.RB_VSSNone.Text = My.Resources.zh_Hans.None
                Properties.LBL_RsyncCommands.Text = My.Resources.zh_Hans.Prop_AddOptions
                ' For CHK_Permission, CHK_Group and CHK_Owner only the text changes; whether they
                ' are checked is left as it was.
                Properties.CHK_Permission.Text = My.Resources.zh_Hans.Prop_IncP
                Properties.CHK_Group.Text = My.Resources.zh_Hans.Prop_IncG
                Properties.CHK_Owner.Text = My.Resources.zh_Hans.Prop_IncO
                ' The summary tab labels use the same keys, in the same order, as wizard step
                ' five.
                Properties.TP_Summary.Text = My.Resources.zh_Hans.Prop_Summary
                Properties.Lbl_Sum_JobName.Text = My.Resources.zh_Hans.JobName
                Properties.Lbl_Sum_SourceType.Text = My.Resources.zh_Hans.Source_Type 'Source Type
                Properties.Lbl_Sum_Source.Text = My.Resources.zh_Hans.Source 'Source 
                Properties.Lbl_Sum_DesType.Text = My.Resources.zh_Hans.Destination_Type
                Properties.Lbl_Sum_Des.Text = My.Resources.zh_Hans.Destination
                Properties.Lbl_Sum_Occur.Text = My.Resources.zh_Hans.Occurrence
                Properties.Lbl_Sum_STDate.Text = My.Resources.zh_Hans.StartDate
                Properties.Lbl_Sum_STTime.Text = My.Resources.zh_Hans.StartTime
                ' BTN_Cancel on Properties takes the Close string, not Cancel, unlike the cancel
                ' buttons of the wizard and the prompt.
                Properties.BTN_Apply.Text = My.Resources.zh_Hans.Prop_ApplyChanges
                Properties.BTN_Cancel.Text = My.Resources.zh_Hans.Close



            ElseIf LangSet = "zh-Hant" Then


                'Password Prompt
                Login.Lbl_Password.Text = My.Resources.zh_Hant.Password 'Password Label
                ' This branch repeats the simplified one key for key, reading from zh_Hant
                ' instead. A control added to one branch must also be added here, or it keeps its
                ' old caption when this language is chosen.
                Login.BTN_OK.Text = My.Resources.zh_Hant.OK
                Login.BTN_Cancel.Text = My.Resources.zh_Hant.Cancel
                'DalneNex Interface
                'Menu Strip
                DalneNex.FileToolStripMenuItem.Text = My.Resources.zh_Hant.Menu_File
                ' The menu captions are written in the same order as above, so a failure at the
                ' same point leaves the same set of controls unchanged in either language.
                DalneNex.NewBackupJobToolStripMenuItem.Text = My.Resources.zh_Hant.NewBackup
                DalneNex.ViewLogsToolStripMenuItem.Text = My.Resources.zh_Hant.ViewLogs
                ' ExitToolStripMenuItem gets the Close string, the same caption later given to the
                ' cancel button on Properties.
                DalneNex.ExitToolStripMenuItem.Text = My.Resources.zh_Hant.Close
                DalneNex.SettingsToolStripMenuItem.Text = My.Resources.zh_Hant.Settings
                DalneNex.EmailNotTSMI.Text = My.Resources.zh_Hant.Set_EmailNotification
                DalneNex.BackupAndRestoreTSMI.Text = My.Resources.zh_Hant.Set_BackupAndRestore
                DalneNex.LicenseTSMI.Text = My.Resources.zh_Hant.Set_License
                DalneNex.LanguageTSMI.Text = My.Resources.zh_Hant.Set_Language
                DalneNex.AppPassTSMI.Text = My.Resources.zh_Hant.Set_AppPass
                DalneNex.ServCredTSMI.Text = My.Resources.zh_Hant.Set_ServCred
                DalneNex.HelpToolStripMenuItem.Text = My.Resources.zh_Hant.Menu_Help

                'Dashboard
                DalneNex.LBL_Dashboard.Text = My.Resources.zh_Hant.Dashboard
                ' As in the other branch, the loading and refresh labels receive fixed captions,
                ' replacing any status text set before.
                DalneNex.LBL_Loading.Text = My.Resources.zh_Hant.Dash_Loading
                DalneNex.lbl_Dash_Refresh.Text = My.Resources.zh_Hant.Dash_Refresh

                'New Backup
                DalneNex.LBL_Backup.Text = My.Resources.zh_Hant.Backup
                ' The job buttons read Backup_New through Backup_Disable from zh_Hant; enable and
                ' disable again have separate keys.
                DalneNex.BTN_NewJobWiz.Text = My.Resources.zh_Hant.Backup_New
                DalneNex.BTN_JobRunNow.Text = My.Resources.zh_Hant.Backup_RunNow
                DalneNex.BTN_JobView.Text = My.Resources.zh_Hant.Backup_View
                DalneNex.BTN_JobProp.Text = My.Resources.zh_Hant.Backup_Properties
                DalneNex.BTN_JobDel.Text = My.Resources.zh_Hant.Backup_Delete
                DalneNex.BTN_JobEnable.Text = My.Resources.zh_Hant.Backup_Enable
                DalneNex.BTN_JobDisable.Text = My.Resources.zh_Hant.Backup_Disable

                'Logs
                DalneNex.LBL_Logs.Text = My.Resources.zh_Hant.Logs
                ' Only the captions of the filter radio buttons change; the selected filter field
                ' and the log list are not touched.
                DalneNex.RB_Logs_JobID.Text = My.Resources.zh_Hant.Logs_FltrJobID
                DalneNex.RB_Logs_Date.Text = My.Resources.zh_Hant.Logs_FltrDate
                DalneNex.RB_Logs_Result.Text = My.Resources.zh_Hant.Logs_FltrResult
                DalneNex.BTN_Logs_ApplyFilter.Text = My.Resources.zh_Hant.Logs_ApplyFltr
                DalneNex.BTN_Logs_ClearFilter.Text = My.Resources.zh_Hant.Logs_ClearFltr
                DalneNex.BTN_Log_View.Text = My.Resources.zh_Hant.Logs_Open

                'Settings
                DalneNex.LBL_Settings.Text = My.Resources.zh_Hant.Settings
                ' The default email page again shares Set_EmailNotification between the menu item,
                ' this button and the heading label.
                DalneNex.BTN_Set_DefEmail.Text = My.Resources.zh_Hant.Set_EmailNotification
                DalneNex.lbl_Set_DefaultEmail.Text = My.Resources.zh_Hant.Set_EmailNotification
                DalneNex.RB_Set_defDisable.Text = My.Resources.zh_Hant.DisNotification
                DalneNex.RB_Set_defEnable.Text = My.Resources.zh_Hant.EnNotification
                DalneNex.lbl_Set_defSender.Text = My.Resources.zh_Hant.Email_Sender
                DalneNex.lbl_Set_defRecipient.Text = My.Resources.zh_Hant.Email_Recipient
                DalneNex.CHK_Set_defAuth.Text = My.Resources.zh_Hant.Email_ServAuth
                DalneNex.lbl_Set_defUN.Text = My.Resources.zh_Hant.Username
                DalneNex.lbl_Set_defPW.Text = My.Resources.zh_Hant.Password
                DalneNex.BTN_Set_defTestMail.Text = My.Resources.zh_Hant.Test
                DalneNex.BTN_Set_defSave.Text = My.Resources.zh_Hant.Save

                ' The backup and restore page follows the same pairing as before:
                ' Set_BackupAndRestore for the heading and button, Restore for the label and
                ' button below.
                DalneNex.BTN_Set_BR.Text = My.Resources.zh_Hant.Set_BackupAndRestore
                DalneNex.lbl_Set_BackupAndRestore.Text = My.Resources.zh_Hant.Set_BackupAndRestore
                DalneNex.lbl_Set_Backup.Text = My.Resources.zh_Hant.Backup
                DalneNex.BTN_Set_BackupSelected.Text = My.Resources.zh_Hant.Set_BackupSelected
                DalneNex.BTN_Set_BackupAll.Text = My.Resources.zh_Hant.Set_BackupAll
                DalneNex.lbl_Set_Restore.Text = My.Resources.zh_Hant.Restore
                DalneNex.BTN_Set_Restore.Text = My.Resources.zh_Hant.Restore

                ' Lbl_LicenseType gets Set_Status here too, replacing whatever it displayed.
                DalneNex.BTN_Set_License.Text = My.Resources.zh_Hant.Set_License
                DalneNex.lbl_Set_License.Text = My.Resources.zh_Hant.Set_License
                DalneNex.Lbl_LicenseType.Text = My.Resources.zh_Hant.Set_Status
                DalneNex.BTN_Set_Language.Text = My.Resources.zh_Hant.Set_Language
                DalneNex.lbl_Set_Language.Text = My.Resources.zh_Hant.Set_Language
                ' BTN_Set_Lang_Change is captioned in the newly chosen language, so the control
                ' that triggers a switch changes wording as soon as the switch is applied.
                DalneNex.BTN_Set_Lang_Change.Text = My.Resources.zh_Hant.Change

                DalneNex.BTN_Set_AppPass.Text = My.Resources.zh_Hant.Set_AppPass
                DalneNex.lbl_Set_AppPass.Text = My.Resources.zh_Hant.Set_AppPass
                ' As above, only the caption of CHK_Set_EnPassword changes; the password boxes
                ' keep their contents.
                DalneNex.CHK_Set_EnPassword.Text = My.Resources.zh_Hant.Set_EnAppPass
                DalneNex.lbl_Set_AdminPW.Text = My.Resources.zh_Hant.Password
                DalneNex.lbl_Set_AdminNewPW.Text = My.Resources.zh_Hant.Set_NewPassword
                DalneNex.lbl_Set_AdminVerify.Text = My.Resources.zh_Hant.Set_VerifyPassword

                ' The service credential page mirrors the simplified branch: Set_ServCred for
                ' heading and button, then Username, Password and Change.
                DalneNex.BTN_Set_ServCred.Text = My.Resources.zh_Hant.Set_ServCred
                DalneNex.lbl_Set_ServiceCredential.Text = My.Resources.zh_Hant.Set_ServCred
                DalneNex.lbl_ServiceUN.Text = My.Resources.zh_Hant.Username
                DalneNex.lbl_ServicePW.Text = My.Resources.zh_Hant.Password
                DalneNex.BTN_Set_ServiceApply.Text = My.Resources.zh_Hant.Change

                'New Backup Job
                NewJobWizard.Text = My.Resources.zh_Hant.NewJobWiz
                ' Wizard headings for steps one to five come from zh_Hant's NewJobWiz_Step keys.
                ' The window title was set on the line before.
                NewJobWizard.Lbl_Step1.Text = My.Resources.zh_Hant.NewJobWiz_Step1
                NewJobWizard.Lbl_Step1_Name.Text = My.Resources.zh_Hant.JobName
                NewJobWizard.Lbl_Step2.Text = My.Resources.zh_Hant.NewJobWiz_Step2
                NewJobWizard.Lbl_Step2_Type.Text = My.Resources.zh_Hant.NewJobWiz_Type
                NewJobWizard.Lbl_Step2_Details.Text = My.Resources.zh_Hant.NewJobWiz_Detail
                ' The Browse caption again goes to three buttons across steps two and three.
                NewJobWizard.BTN_Step2_FileBrowse.Text = My.Resources.zh_Hant.Browse
                NewJobWizard.BTN_Step2_LFBrowse.Text = My.Resources.zh_Hant.Browse
                NewJobWizard.Lbl_Step3.Text = My.Resources.zh_Hant.NewJobWiz_Step3
                NewJobWizard.Lbl_Step3_Type.Text = My.Resources.zh_Hant.NewJobWiz_Type
                NewJobWizard.Lbl_Step3_Details.Text = My.Resources.zh_Hant.NewJobWiz_Detail
                NewJobWizard.BTN_Step3_LFBrowse.Text = My.Resources.zh_Hant.Browse
                ' The step three destination labels are set whether or not they are visible at the
                ' moment.
                NewJobWizard.Lbl_Step3_NFPath.Text = My.Resources.zh_Hant.NewJobWiz_Path
                NewJobWizard.Lbl_Step3_RSHost.Text = My.Resources.zh_Hant.NewJobWiz_Host
                NewJobWizard.Lbl_Step3_RSDir.Text = My.Resources.zh_Hant.NewJobWiz_Directory
                NewJobWizard.Lbl_Step3_RSUN.Text = My.Resources.zh_Hant.Username
                NewJobWizard.Lbl_Step3_RSPW.Text = My.Resources.zh_Hant.Password
                NewJobWizard.Lbl_Step4.Text = My.Resources.zh_Hant.NewJobWiz_Step4 'Schedule
                NewJobWizard.Lbl_Step4_Occur.Text = My.Resources.zh_Hant.Occurrence
                ' Built the same way as in the other branch: zh_Hant Dates, the literal " / ",
                ' then zh_Hant Times.
                NewJobWizard.Lbl_Step4_DateTime.Text = My.Resources.zh_Hant.Dates + " / " + My.Resources.zh_Hant.Times
                NewJobWizard.Lbl_Step4_Date.Text = My.Resources.zh_Hant.StartDate
                NewJobWizard.Lbl_Step4_Time.Text = My.Resources.zh_Hant.Times
                NewJobWizard.Lbl_Step5.Text = My.Resources.zh_Hant.NewJobWiz_Step5 'Summary
                NewJobWizard.Lbl_Step5_JobName.Text = My.Resources.zh_Hant.JobName
                NewJobWizard.Lbl_Step5_SourceType.Text = My.Resources.zh_Hant.Source_Type
                NewJobWizard.Lbl_Step5_Source.Text = My.Resources.zh_Hant.Source
                NewJobWizard.Lbl_Step5_DesType.Text = My.Resources.zh_Hant.Destination_Type
                NewJobWizard.Lbl_Step5_Des.Text = My.Resources.zh_Hant.Destination
                NewJobWizard.Lbl_Step5_Occur.Text = My.Resources.zh_Hant.Occurrence
                NewJobWizard.Lbl_Step5_STDate.Text = My.Resources.zh_Hant.StartDate
                NewJobWizard.Lbl_Step5_STTime.Text = My.Resources.zh_Hant.StartTime
                ' Back and Next use wizard keys; Cancel uses the general string shared with the
                ' prompt.
                NewJobWizard.BTN_Back.Text = My.Resources.zh_Hant.NewJobWiz_Back
                NewJobWizard.BTN_Next.Text = My.Resources.zh_Hant.NewJobWiz_Next
                NewJobWizard.BTN_Cancel.Text = My.Resources.zh_Hant.Cancel

                'Properties
                Properties.Text = My.Resources.zh_Hant.Backup_Properties
                ' The properties title and tab pages follow, using the same keys as the simplified
                ' branch.
                Properties.TP_JobName.Text = My.Resources.zh_Hant.JobName
                Properties.Lbl_JobName.Text = My.Resources.zh_Hant.JobName
                Properties.TP_Source.Text = My.Resources.zh_Hant.Source
                Properties.Lbl_SrcType.Text = My.Resources.zh_Hant.Source_Type
                Properties.Lbl_SrcLF_Path.Text = My.Resources.zh_Hant.NewJobWiz_Path
                Properties.BTN_SrcLF_Change.Text = My.Resources.zh_Hant.Change
                Properties.Lbl_SrcFile_Filename.Text = My.Resources.zh_Hant.Filename
                Properties.BTN_SrcFile_Change.Text = My.Resources.zh_Hant.Change
                ' The destination tab reuses the wizard's host and directory keys for its remote
                ' labels.
                Properties.TP_Des.Text = My.Resources.zh_Hant.Destination
                Properties.Lbl_DesType.Text = My.Resources.zh_Hant.Destination_Type
                Properties.Lbl_DesRS_Host.Text = My.Resources.zh_Hant.NewJobWiz_Host
                Properties.Lbl_DesRS_Dir.Text = My.Resources.zh_Hant.NewJobWiz_Directory
                Properties.Lbl_DesRS_UN.Text = My.Resources.zh_Hant.Username
                Properties.Lbl_DesRS_PW.Text = My.Resources.zh_Hant.Password
                Properties.TP_Schedule.Text = My.Resources.zh_Hant.Schedule
                Properties.Lbl_Sch_Occur.Text = My.Resources.zh_Hant.Occurrence
                ' The schedule tab gets the same joined caption as wizard step four, built from
                ' zh_Hant strings.
                Properties.Lbl_Sch_DateTime.Text = My.Resources.zh_Hant.Dates + " / " + My.Resources.zh_Hant.Times
                Properties.Lbl_Sch_Date.Text = My.Resources.zh_Hant.StartDate
                Properties.Lbl_Sch_Time.Text = My.Resources.zh_Hant.Times
                ' The notification tab again matches the default email page key for key.
                Properties.TP_Notification.Text = My.Resources.zh_Hant.Notification
                Properties.RB_Not_Disable.Text = My.Resources.zh_Hant.DisNotification
                Properties.RB_Not_Enable.Text = My.Resources.zh_Hant.EnNotification
                Properties.lbl_Not_Sender.Text = My.Resources.zh_Hant.Email_Sender
                Properties.lbl_Not_Recipient.Text = My.Resources.zh_Hant.Email_Recipient
                Properties.CHK_Not_Auth.Text = My.Resources.zh_Hant.Email_ServAuth
                Properties.lbl_Not_UN.Text = My.Resources.zh_Hant.Username
                Properties.lbl_Not_PW.Text = My.Resources.zh_Hant.Password
                Properties.BTN_Not_TestMail.Text = My.Resources.zh_Hant.Test
                Properties.BTN_Not_Save.Text = My.Resources.zh_Hant.Save
                Properties.TP_Others.Text = My.Resources.zh_Hant.Prop_Others
                ' The two radio buttons on the others tab take the generic Defaults and None
                ' strings.
                Properties.RB_MicrosoftVSS.Text = My.Resources.zh_Hant.Defaults
                Properties.RB_VSSNone.Text = My.Resources.zh_Hant.None
                Properties.LBL_RsyncCommands.Text = My.Resources.zh_Hant.Prop_AddOptions
                ' The three include checkboxes keep their Checked state; only their captions
                ' change.
                Properties.CHK_Permission.Text = My.Resources.zh_Hant.Prop_IncP
                Properties.CHK_Group.Text = My.Resources.zh_Hant.Prop_IncG
                Properties.CHK_Owner.Text = My.Resources.zh_Hant.Prop_IncO
                Properties.TP_Summary.Text = My.Resources.zh_Hant.Prop_Summary
                ' The summary tab repeats step five's keys, with StartTime rather than Times for
                ' the time label.
                Properties.Lbl_Sum_JobName.Text = My.Resources.zh_Hant.JobName
                Properties.Lbl_Sum_SourceType.Text = My.Resources.zh_Hant.Source_Type 'Source Type
                Properties.Lbl_Sum_Source.Text = My.Resources.zh_Hant.Source 'Source 
                Properties.Lbl_Sum_DesType.Text = My.Resources.zh_Hant.Destination_Type
                Properties.Lbl_Sum_Des.Text = My.Resources.zh_Hant.Destination
                Properties.Lbl_Sum_Occur.Text = My.Resources.zh_Hant.Occurrence
                Properties.Lbl_Sum_STDate.Text = My.Resources.zh_Hant.StartDate
                Properties.Lbl_Sum_STTime.Text = My.Resources.zh_Hant.StartTime
                ' These two buttons close the branch. BTN_Cancel takes Close as in the simplified
                ' branch, and execution then skips the "Default" test and the Catch.
                Properties.BTN_Apply.Text = My.Resources.zh_Hant.Prop_ApplyChanges
                Properties.BTN_Cancel.Text = My.Resources.zh_Hant.Close


            ElseIf LangSet = "Default" Then

            End If
        Catch ex As Exception

        End Try

    End Sub


End Class
