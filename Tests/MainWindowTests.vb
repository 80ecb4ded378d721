Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports PritaVik
Imports Xunit

''' <summary>
''' The main window behind its licence check: each test creates the window (not shown, so Load and
''' its Activation dialog do not run), gives it the jobs Load would read, and drives its handlers.
''' </summary>
Module MainWindow
    ''' <summary>
    ''' Split on "|" these become the seven admin.config lines; tests read CompanyID at index 3,
    ''' ComputerID at 4, AWCServer at 5 and Mode at 6.
    ''' </summary>
    Public Const Config As String = "AppPW=|AWC=|AppLanguage=English|CompanyID=|ComputerID=PC-TEST|AWCServer=|Mode=Standalone"

    ''' <summary>A Jobs.txt row: ID, name, source and destination folder, status; the rest as a new job has them.</summary>
    Public Function Job(ByVal id As String, ByVal name As String, ByVal src As String, ByVal des As String, Optional ByVal status As String = "Enabled") As String
        ' Nineteen fields with status at index 13; the run state "Idle" at index 7 is what a test
        ' replaces to make a running job.
        Return String.Join("|", {id, name, "10:00:00", "01/01/2026", src, des, "Daily", "Idle", "NA", "Local Folder", "", "", "", status, "", "False", "AlphaVSS", "", ""})
    End Function

    Public Function Open(ByVal ParamArray jobs() As String) As DalneNex
        WriteLines("admin.config", Config.Split("|"c))
        WriteLines("Jobs.txt", jobs)
        ' The window is the program's default instance, which its dialogs (Login, Properties) reach by type name.
        PritaVik.My.MyProject.Forms.DalneNex = Nothing
        Dim w As DalneNex = PritaVik.My.MyProject.Forms.DalneNex
        ' These are the values Load would set. UniqueKey is the machine name, the same key the
        ' tests pass to Crypto.
        w.txtDB = Dir & "Jobs.txt"
        w.UniqueKey = Environment.MachineName
        w.DTable = New DataManagement.DataMgr().TxtToDataTable(w.txtDB, "|"c)
        ' The window is never shown, so it is given a BindingContext; without one, DBGrid_Jobs
        ' gets no rows from its DataSource.
        w.BindingContext = New BindingContext()
        w.DBGrid_Jobs.DataSource = w.DTable
        w.TimerDashBoard.Stop()
        Return w
    End Function

    ''' <summary>
    ''' Marks the window shown, as it is once past the licence check, without its Load: a button's
    ''' PerformClick then clicks it when the button and its panels are visible and enabled.
    ''' </summary>
    Public Sub Shown(ByVal w As DalneNex)
        ' Writes the WinForms private is_visible field directly, so Visible reads true without
        ' raising VisibleChanged or running Load.
        GetType(Control).GetField("is_visible", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(w, True)
    End Sub

    ''' <summary>
    ''' The dashboard as its loading thread leaves it: the thread has ended and the suggestions
    ''' (name, source) are in the grid.
    ''' </summary>
    Public Sub Loaded(ByVal w As DalneNex, ByVal ParamArray suggestions()() As String)
        ' An already finished thread is stored in DBoard, so code that checks the loading thread
        ' sees it ended.
        Dim ended As New Threading.Thread(Sub() Return)
        ended.Start()
        ended.Join()
        GetType(DalneNex).GetField("DBoard", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(w, ended)
        ' Each suggestion array becomes one row of name and source; with no arguments the table is
        ' empty.
        w.DashTable = New DataTable()
        w.DashTable.Columns.Add("Suggested Backup")
        w.DashTable.Columns.Add("Source")
        For Each suggestion As String() In suggestions
            w.DashTable.Rows.Add(suggestion)
        Next
        ' UpdateGrid builds the dashboard grid from DashTable, adding the destination, schedule
        ' and action columns.
        w.UpdateGrid()
    End Sub

    ''' <summary>Lets the dashboard's timer tick until it stops, which ends a refresh.</summary>
    Public Sub Refreshed(ByVal w As DalneNex)
        ' The 60-second limit ends the wait even if the timer never stops.
        Dim limit As Date = Now.AddSeconds(60)
        Do While w.TimerDashBoard.Enabled And Now < limit
            ' WinForms timers tick through the message loop, so DoEvents is what lets
            ' TimerDashBoard's Tick run on this thread.
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>Raises Click on a control or menu item, as a user's click does.</summary>
    Public Sub Click(ByVal target As Object)
        ' OnClick is protected, so it is reached by reflection on the target's runtime type; the
        ' same call works for controls and menu items.
        target.GetType().GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {EventArgs.Empty})
    End Sub

    Public Sub Handler(ByVal w As Object, ByVal name As String, ByVal e As EventArgs)
        ' The handler is found by name and called with w as sender, so it must take (sender, e).
        w.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(w, {w, e})
    End Sub

    ''' <summary>Selects a row of the jobs grid the way a mouse click on it does.</summary>
    Public Sub SelectJob(ByVal w As DalneNex, ByVal row As Integer)
        ' CurrentCell is set first so the handler finds the clicked row selected.
        w.DBGrid_Jobs.CurrentCell = w.DBGrid_Jobs.Rows(row).Cells(0)
        Handler(w, "DBGrid_Jobs_CellMouseClick", New DataGridViewCellMouseEventArgs(0, row, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)))
    End Sub

    ''' <summary>
    ''' Answers the dialogs that open while <paramref name="act"/> runs: picks <paramref name="folder"/>
    ''' in a folder browser, clicks the button captioned <paramref name="button"/> (closes the dialog
    ''' when none has that caption) and returns the captions of the dialogs seen.
    ''' </summary>
    Public Function Answer(ByVal button As String, ByVal act As Action, Optional ByVal folder As String = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        ' This timer also ticks on the UI thread, through the modal loop of the dialog that act
        ' opens.
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   ' Only visible modal forms are answered, which are the ones
                                   ' ShowDialog and message boxes open.
                                   If Not (f.Modal And f.Visible) Then Continue For
                                   seen.Add(f.Text)
                                   ' The private owner field links a form to the common dialog it
                                   ' was built for; ?. gives Nothing when the form has no such
                                   ' field.
                                   Dim owner As Object = f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(f)
                                   If TypeOf owner Is FolderBrowserDialog Then CType(owner, FolderBrowserDialog).SelectedPath = folder
                                   ' "&" marks an access key, so removing it lets "OK" match
                                   ' "&OK".
                                   Dim b As Button = Controls(f).OfType(Of Button).FirstOrDefault(Function(c) c.Text.Replace("&", "") = button)
                                   ' A caption that matches no button closes the dialog, so
                                   ' Answer("") counts the dialogs and closes each one.
                                   If b Is Nothing Then f.Close() Else b.PerformClick()
                               Next
                           End Sub
        t.Start()
        Try
            act()
        Finally
            ' The timer is stopped even when act throws, so it cannot answer later tests' dialogs.
            t.Stop()
        End Try
        Return seen
    End Function

    Public Function Controls(ByVal parent As Control) As IEnumerable(Of Control)
        ' Flattens recursively, depth first, with each control listed before its children.
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(Controls(c)))
    End Function
End Module

Public Class DashboardPanelTests
    ''' <summary>
    ''' Home is a unique folder under the user profile; the test deletes it in Finally.
    ''' </summary>
    Private ReadOnly Home As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "dalnenex-test-" & Guid.NewGuid.ToString("N"))

    ''' <summary>
    ''' Creates a folder holding an empty file named after it with ".db"; the dashboard offers such
    ''' a folder as "Database &lt;name&gt;".
    ''' </summary>
    Private Function Database(ByVal name As String) As String
        Dim folder As String = Path.Combine(Home, name)
        Directory.CreateDirectory(folder)
        File.WriteAllText(Path.Combine(folder, name & ".db"), "")
        Return folder
    End Function

    <Fact>
    Public Sub ListsSuggestionsWithoutSourcesThatHaveAJobAndCreatesAJobFromOne()
        Try
            Dim taken As String = Database("Taken"), free As String = Database("Free")
            ' taken is already job 1's source, so the dashboard must leave it out.
            Dim w As DalneNex = Open(Job("1", "Old", taken, "/backup"))
            Loaded(w)
            For refresh As Integer = 1 To 2
                Click(w.lbl_Dash_Refresh)
                Refreshed(w)
            Next
            Dim sources = w.DashTable.Rows.Cast(Of DataRow).Select(Function(r) r(1).ToString).ToList()
            Assert.Contains(free, sources)
            Assert.DoesNotContain(taken, sources)
            Assert.Equal(5, w.DBGrid_Dash_Suggest.Columns.Count)
            ' The destination list holds each existing destination, then "<Create New>".
            Assert.Equal({"Local Folder|/backup", "<Create New>"}, w.CBColumn.Items.Cast(Of String))
            Dim row As Integer = sources.IndexOf(free)
            w.DBGrid_Dash_Suggest.Rows(row).Cells(2).Value = "Local Folder|/backup"
            w.DBGrid_Dash_Suggest.Rows(row).Cells(3).Value = "Weekly"
            ' Clicking the Actions column saves a job with the row's destination and schedule.
            Handler(w, "DBGrid_Dash_Suggest_CellClick", New DataGridViewCellEventArgs(4, row))
            Dim saved As String = ReadLines("Jobs.txt").Last
            ' The new job gets ID 2 and is appended as the last line.
            Assert.StartsWith("2|Database Free|", saved)
            Assert.Contains("|" & free & "|/backup|Weekly|Idle|NA|Local Folder|", saved)
        Finally
            Directory.Delete(Home, True)
        End Try
    End Sub

    <Fact>
    Public Sub CreateNewOpensTheDestinationWizard()
        Dim w As DalneNex = Open(Job("1", "Old", "/srv", "/backup"))
        Loaded(w, {"Docs", "/srv/docs"})
        w.DBGrid_Dash_Suggest.Rows(0).Cells(2).Value = "<Create New>"
        w.DBGrid_Dash_Suggest.Rows(0).Cells(3).Value = "Daily"
        ' The destination wizard opens as the single dialog, Answer closes it, and no job is
        ' added.
        Dim seen = Answer("", Sub() Handler(w, "DBGrid_Dash_Suggest_CellClick", New DataGridViewCellEventArgs(4, 0)))
        Assert.Equal(1, seen.Count)
        Assert.Single(ReadLines("Jobs.txt"))
    End Sub
End Class

Public Class BackupPanelTests
    <Fact>
    Public Sub ListsViewsRunsDisablesEnablesAndDeletesJobs()
        ' Job 4 is marked Running by replacing its run state.
        Dim w As DalneNex = Open(Job("1", "Docs", "/srv/docs", "/backup"), Job("2", "Mail", "/srv/mail", "/backup"), Job("3", "Policy: P", "/srv", "/backup"), Job("4", "Busy", "/srv", "/backup").Replace("|Idle|", "|Running|"))
        Click(w.LBL_Backup)
        Assert.Equal(4, w.DBGrid_Jobs.Rows.Count)
        SelectJob(w, 1)
        SelectJob(w, 2)                                  ' a policy row offers View only
        ' is_visible is read directly because Visible is also false when a parent is hidden, and
        ' this window is never shown.
        Dim offered As Func(Of Control, Boolean) = Function(b) GetType(Control).GetField("is_visible", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(b)
        ' The order is Run Now, View, Delete, Properties.
        Assert.Equal({False, True, False, False}, {w.BTN_JobRunNow, w.BTN_JobView, w.BTN_JobDel, w.BTN_JobProp}.Select(offered))
        SelectJob(w, 3)
        Click(w.BTN_JobRunNow)                           ' a running job: nothing written, the schedule goes on
        Assert.True(w.TimerBackup.Enabled)
        SelectJob(w, 1)
        Assert.Equal("2", w.JobID)

        ' View opens one dialog, the Properties summary, which Answer closes.
        Assert.Single(Answer("", Sub() Click(w.BTN_JobView)))
        Assert.Equal({"TP_Summary"}, PritaVik.My.MyProject.Forms.Properties.Properties_TabControl.TabPages.Cast(Of TabPage).Select(Function(t) t.Name))
        Assert.Equal("Mail", PritaVik.My.MyProject.Forms.Properties.Txt_Sum_JobName.Text)

        ' Run Now asks for confirmation in a dialog captioned "Run Now"; after OK the job's time
        ' and date are set to now.
        Assert.Equal({"Run Now"}, Answer("OK", Sub() Click(w.BTN_JobRunNow)))
        Dim run() As String = ReadLines("Jobs.txt")(1).Split("|"c)
        Assert.Equal({"2", "Mail", Today.ToString("dd/MM/yyyy")}, {run(0), run(1), run(3)})
        Assert.NotEqual("10:00:00", run(2))

        SelectJob(w, 1)
        Click(w.BTN_JobDisable)
        ' Field 13 holds the status Disabled or Enabled.
        Assert.Equal("Disabled", ReadLines("Jobs.txt")(1).Split("|"c)(13))
        SelectJob(w, 1)
        Click(w.BTN_JobEnable)
        Assert.Equal("Enabled", ReadLines("Jobs.txt")(1).Split("|"c)(13))

        SelectJob(w, 0)
        ' "No" cancels the delete, so all four jobs remain.
        Answer("No", Sub() Click(w.BTN_JobDel))
        Assert.Equal(4, ReadLines("Jobs.txt").Length)
        Directory.CreateDirectory(Dir & "Logs")
        ' The "Job #12" log shares the "Job #1" prefix, so the test checks that deleting job 1
        ' removes only its own logs.
        File.WriteAllText(Dir & "Logs/Job #1 01-01-2026.txt", "")
        File.WriteAllText(Dir & "Logs/Job #12 01-01-2026.txt", "")
        Answer("Yes", Sub() Click(w.BTN_JobDel))
        Assert.Equal({"2", "3", "4"}, ReadLines("Jobs.txt").Select(Function(l) l.Split("|"c)(0)))
        Assert.Equal({Dir & "Logs/Job #12 01-01-2026.txt"}, Directory.GetFiles(Dir & "Logs", "Job #1*"))
    End Sub
End Class

Public Class LogsPanelTests
    Private Function IsShowing(ByVal proc As String, ByVal file As String) As Boolean
        Try
            ' /proc/<pid>/cmdline holds the process's arguments separated by NUL characters;
            ' entries that are not processes have no such file and give False through the Catch.
            Dim cmd As String = IO.File.ReadAllText(proc & "/cmdline")
            Return cmd.StartsWith("xmessage") And cmd.Contains(Dir & "Logs/" & file)
        Catch ex As Exception
            Return False
        End Try
    End Function

    <Fact>
    Public Sub ListsLogSummaryFiltersItAndOpensALog()
        ' Job 1's run succeeded and job 2's failed, so the Result filter can tell them apart.
        WriteLines("LogSummary.xml", "<LogSummary>",
                   "<Log><JobID>1</JobID><StartTime>1</StartTime><EndTime>2</EndTime><Duration>1</Duration><Result>Successful</Result><LogFile>1_01012026.log</LogFile></Log>",
                   "<Log><JobID>2</JobID><StartTime>3</StartTime><EndTime>4</EndTime><Duration>1</Duration><Result>Failed</Result><LogFile>2_02012026.log</LogFile></Log>",
                   "</LogSummary>")
        Dim w As DalneNex = Open(Job("1", "Docs", "/srv/docs", "/backup"), Job("2", "Mail", "/srv/mail", "/backup"))
        Click(w.LBL_Logs)
        Assert.Equal(2, w.DBGrid_Logs.Rows.Count)
        w.RB_Logs_Result.Checked = True
        w.CB_Logs_Filter.SelectedItem = "Failed"
        Click(w.BTN_Logs_ApplyFilter)
        Assert.Equal({"2"}, CType(w.DBGrid_Logs.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))
        Directory.CreateDirectory(Dir & "Logs")
        File.WriteAllText(Dir & "Logs/2_02012026.log", "rsync: failed")
        Environment.CurrentDirectory = Dir
        w.DBGrid_Logs.CurrentCell = w.DBGrid_Logs.Rows(0).Cells(0)
        Click(w.BTN_Log_View)
        Dim shown As String = Nothing
        ' Polls for up to 50 × 100 ms = 5 s for the viewer process showing the log, then kills it.
        For wait As Integer = 1 To 50
            shown = Directory.GetDirectories("/proc").FirstOrDefault(Function(d) IsShowing(d, "2_02012026.log"))
            If shown IsNot Nothing Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Process.GetProcessById(CInt(Path.GetFileName(shown))).Kill()
        w.RB_Logs_Date.Checked = True
        ' The date filter keeps only job 1's log.
        w.DTPicker_LogSort.Value = New Date(2026, 1, 1)
        Click(w.BTN_Logs_ApplyFilter)
        Assert.Equal({"1"}, CType(w.DBGrid_Logs.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))
        ' Clearing the filter brings back both rows.
        Click(w.BTN_Logs_ClearFilter)
        Assert.Equal(2, w.DBGrid_Logs.Rows.Count)
    End Sub
End Class

Public Class SettingsPanelTests
    <Fact>
    Public Sub SavesTheDefaultEmailWithoutTouchingTheSelectedJob()
        File.WriteAllText(Dir & "email.config", "")
        Dim w As DalneNex = Open(Job("1", "Docs", "/srv/docs", "/backup"), Job("2", "Mail", "/srv/mail", "/backup"))
        Shown(w)
        ' Job 2 is selected so the test can check that the default save leaves JobID at 2.
        SelectJob(w, 1)
        Click(w.BTN_Set_DefEmail)
        w.RB_Set_defEnable.Checked = True
        Click(w.BTN_Set_defSave)
        ' Saving with empty sender, recipient and SMTP fields is refused.
        Assert.Equal("Please fill the required details.", w.lbl_Email_Message.Text)
        w.txt_Set_defSender.Text = "backup@example.com"
        w.txt_Set_defRecipient.Text = "admin@example.com"
        w.txt_Set_defSMTP.Text = "mail.contoso.example"
        Click(w.BTN_Set_defSave)
        Assert.Equal("Default e-mail notification has been saved.", w.lbl_Email_Message.Text)
        Assert.Equal("2", w.JobID)
        Dim saved As New Email()
        ' Entry 0 is where the default settings are saved, as the recipient read from it shows.
        saved.readConfig(0)
        Assert.Equal("admin@example.com", saved.readRecipient())
        w.BTN_Set_defTestMail.PerformClick()
        Assert.Equal("Test Mail Successfully Sent.", w.lbl_Email_Message.Text)
    End Sub

    <Fact>
    Public Sub BacksUpExportsAndRestoresJobs()
        Dim folder As String = Path.Combine(Dir, "JobBackups")
        ' The folder is emptied first, so each Single call sees only this test's files.
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Directory.CreateDirectory(folder)
        Dim w As DalneNex = Open(Job("1", "Docs", "/srv/docs", "/backup"), Job("2", "Mail", "/srv/mail", "/backup"))
        Click(w.BTN_Set_BR)
        ' Answer picks the folder in the folder browser, then clicks OK on the message that
        ' follows.
        Answer("OK", Sub() Click(w.BTN_Set_BackupAll), folder)
        Assert.Equal("Backup plans has been saved", w.lbl_BR_Message.Text)
        Dim all As String = Directory.GetFiles(folder).Single
        ' Index 1 is the Mail job; its backup file is named Jobs_Mail_ followed by more
        ' characters.
        w.LB_Set_Backup.SelectedIndex = 1
        Answer("OK", Sub() Click(w.BTN_Set_BackupSelected), folder)
        Dim one As String = Directory.GetFiles(folder, "Jobs_Mail_*").Single

        w.txt_Set_Restore.Text = one
        Click(w.BTN_Set_Restore)
        Assert.Equal("Job has been restored.", w.lbl_BR_Message.Text)
        ' Restoring one job appends it with the next free ID, 3.
        Assert.StartsWith("3|Mail|", ReadLines("Jobs.txt").Last)
        w.txt_Set_Restore.Text = Path.Combine(folder, "Jobs_20260101120000.txt")   ' gone since it was chosen
        Click(w.BTN_Set_Restore)
        ' A path that no longer exists adds nothing.
        Assert.Equal(3, ReadLines("Jobs.txt").Length)
        w.txt_Set_Restore.Text = all
        Click(w.BTN_Set_Restore)
        Assert.Equal("Jobs has been restored.", w.lbl_BR_Message.Text)
        ' Restoring the full backup replaces the job list with its two jobs.
        Assert.Equal({"1", "2"}, ReadLines("Jobs.txt").Select(Function(l) l.Split("|"c)(0)))
        w.txt_Set_Restore.Text = Path.Combine(folder, "other.txt")
        Click(w.BTN_Set_Restore)
        ' A file name that matches neither backup pattern is refused.
        Assert.Equal("Invalid filename!", w.lbl_BR_Message.Text)
    End Sub
End Class

Public Class SettingsAccessTests
    Private Function ConfigLine(ByVal index As Integer) As String
        Return ReadLines("admin.config")(index)
    End Function

    <Fact>
    Public Sub SetsAndChangesTheAppPasswordThatLoginAsksFor()
        Dim w As DalneNex = Open(Job("1", "Docs", "/srv/docs", "/backup"))
        Click(w.BTN_Set_AppPass)
        w.CHK_Set_EnPassword.Checked = True
        ' The button reads SET while no password is stored.
        Assert.Equal("SET", w.BTN_Set_AdmPW.Text)
        w.txt_Set_AdminPW.Text = "first"
        Click(w.BTN_Set_AdmPW)
        ' Mid from position 7 skips the six characters of "AppPW=", since Mid counts from 1.
        Assert.Equal("first", Crypto.Decrypt(Mid(ConfigLine(0), 7), Environment.MachineName))
        Click(w.BTN_Set_AdmPW)
        Assert.Equal("SAVE", w.BTN_Set_AdmPW.Text)
        w.txt_Set_AdminNewPW.Text = "second"
        w.txt_Set_AdminVerify.Text = "other"
        ' A new password that differs from its verification leaves the stored one unchanged.
        Click(w.BTN_Set_AdmPW)
        Assert.Equal("first", Crypto.Decrypt(Mid(ConfigLine(0), 7), Environment.MachineName))
        w.txt_Set_AdminVerify.Text = "second"
        Click(w.BTN_Set_AdmPW)
        Assert.Equal("Application password has been saved.", w.lbl_AppPass_Message.Text)
        Dim saved As String = Crypto.Decrypt(Mid(ConfigLine(0), 7), Environment.MachineName)
        Assert.Equal("second", saved)
        ' Setting the password leaves the Mode line as it was.
        Assert.Equal("Mode=Standalone", ConfigLine(6))

        ' Login compares the typed text with PasswordStr and writes the result into LoginRes of
        ' the default DalneNex, which is w.
        PritaVik.My.MyProject.Forms.Login.PasswordStr = saved
        PritaVik.My.MyProject.Forms.Login.Txt_Password.Text = "first"
        Click(PritaVik.My.MyProject.Forms.Login.BTN_OK)
        Assert.Equal("Password Incorrect!", PritaVik.My.MyProject.Forms.Login.Lbl_Message.Text)
        Assert.Null(w.LoginRes)
        PritaVik.My.MyProject.Forms.Login.Txt_Password.Text = "second"
        Click(PritaVik.My.MyProject.Forms.Login.BTN_OK)
        Assert.Equal("Successful", w.LoginRes)
    End Sub

    <Fact>
    Public Sub SwitchesRemoteAdminBetweenLocalCloudAndStandalone()
        Dim w As DalneNex = Open(Job("1", "Docs", "/srv/docs", "/backup"))
        Shown(w)
        Click(w.BTN_Set_RemoteAdmin)
        Assert.Equal("Standalone", w.lbl_RA_Status_Value.Text)
        w.CHK_Set_RemoteAdmin.Checked = True
        Click(w.BTN_Set_RemoteAdmin_Apply)
        Assert.Equal("Mode=Standalone", ConfigLine(6))
        w.txt_Set_RA_Local.Text = "awc.local"
        w.txt_Set_RA_LocalPort.Text = "8443"
        Click(w.BTN_Set_RemoteAdmin_Apply)
        ' Local mode saves host:port as the server and Default as the company, and fills
        ' ComputerID from ComputerInfo.MachineID.
        Assert.Equal({"CompanyID=Default", "AWCServer=awc.local:8443", "Mode=Local"}, {ConfigLine(3), ConfigLine(5), ConfigLine(6)})
        Assert.Equal("ComputerID=" & New JalreZa.ComputerInfo().MachineID, ConfigLine(4))
        w.RB_Set_RemoteAdmin_Cloud.Checked = True
        w.txt_Set_RA_Cloud.Text = "ACME"
        Click(w.BTN_Set_RemoteAdmin_Apply)
        ' Cloud mode saves the typed company with a fixed server.
        Assert.Equal({"CompanyID=ACME", "AWCServer=cloud.remoteadmin.example", "Mode=Cloud"}, {ConfigLine(3), ConfigLine(5), ConfigLine(6)})
        Assert.Equal("Cloud AWC", w.lbl_RA_Status_Value.Text)
        Click(w.BTN_Set_RemoteAdmin)
        ' Reopening the panel hides the previous message.
        Assert.False(w.lbl_RA_Message.Visible)
        w.CHK_Set_RemoteAdmin.Checked = False
        Click(w.BTN_Set_RemoteAdmin_Apply)
        ' Disabling clears company and server and sets Mode back to Standalone.
        Assert.Equal({"CompanyID=", "AWCServer=", "Mode=Standalone"}, {ConfigLine(3), ConfigLine(5), ConfigLine(6)})
        Assert.StartsWith("Remote Admin has been disabled.", w.lbl_RA_Message.Text)
        Assert.True(w.lbl_RA_Message.Visible)
    End Sub

    <Fact>
    Public Sub SavesServiceCredentialsThroughDalneNexSetup()
        Dim w As DalneNex = Open(Job("1", "Docs", "/srv/docs", "/backup"))
        Click(w.BTN_Set_ServCred)
        w.txt_Set_ServiceUN.Text = "backupuser"
        Click(w.BTN_Set_ServiceApply)
        Assert.Equal("Please fill-in username and password entries.", w.lbl_Credential_Message.Text)
        Environment.CurrentDirectory = Dir
        w.txt_Set_ServicePW.Text = "secret"
        Click(w.BTN_Set_ServiceApply)
        Assert.Equal("System has initiated the request..", w.lbl_Credential_Message.Text)
        ' After the request the password box is cleared.
        Assert.Equal("", w.txt_Set_ServicePW.Text)
    End Sub

    <Fact>
    Public Sub ChineseCaptionsComeFromTheirResources()
        Dim w As DalneNex = Open(Job("1", "Docs", "/srv/docs", "/backup"))
        ' Creating Lang with a culture name relabels the default-instance forms at once, so w,
        ' Login and Properties carry the new captions.
        Dim simplified As New Lang("zh-Hans")
        Dim props As PritaVik.Properties = PritaVik.My.MyProject.Forms.Properties
        Assert.Equal({"仪表板", "设置", "确定", "关闭"}, {w.LBL_Dashboard.Text, w.LBL_Settings.Text, PritaVik.My.MyProject.Forms.Login.BTN_OK.Text, props.BTN_Cancel.Text})
        Dim traditional As New Lang("zh-Hant")
        Assert.Equal({"儀表板", "設定", "確定", "關閉"}, {w.LBL_Dashboard.Text, w.LBL_Settings.Text, PritaVik.My.MyProject.Forms.Login.BTN_OK.Text, props.BTN_Cancel.Text})
    End Sub
End Class

Public Class MenuAndCloudTests
    <Fact>
    Public Sub HelpShowsAboutAndChecksForUpdatesAndUpdateCloudConfirmsOnlyAServerReply()
        Dim w As DalneNex = Open(Job("1", "Docs", "/srv/docs", "/backup"))
        Assert.StartsWith("About PritaVik", Answer("OK", Sub() Click(w.AboutDalneNexToolStripMenuItem)).Single)
        ' In Standalone mode Update Cloud shows no dialog.
        Assert.Empty(Answer("OK", Sub() Click(w.BTN_UpdateCloud)))
        WriteLines("admin.config", "AppPW=", "AWC=", "AppLanguage=English", "CompanyID=DEMO", "ComputerID=PC-TEST", "AWCServer=cloud.backup.example", "Mode=Cloud")
        ' In Cloud mode it shows exactly one.
        Assert.Single(Answer("OK", Sub() Click(w.BTN_UpdateCloud)))
        ' A new ComputerID on every run.
        WriteLines("admin.config", "AppPW=", "AWC=", "AppLanguage=English", "CompanyID=DEMO", "ComputerID=T" & Guid.NewGuid.ToString("N"), "AWCServer=cloud.backup.example", "Mode=Cloud")
        ' syncClient is replaced with a fresh client before Check for Update; afterwards Jobs.txt
        ' starts with a job named Documents.
        GetType(DalneNex).GetField("syncClient", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(w, New JalreZa.Client())
        Click(w.CheckForUpdateToolStripMenuItem)
        Assert.StartsWith("1|Documents|", ReadLines("Jobs.txt")(0))
    End Sub
End Class

Public Class ActivationTests
    <Fact>
    Public Sub ManualActivationShowsTheComputerAndRefusesAWrongKey()
        WriteLines("admin.config", Config.Split("|"c))
        ' With no License.xml, the dialog opens for trial activation.
        File.Delete(Dir & "License.xml")
        Dim a As New Activation With {.LicError = "Manual Activation"}
        ' Activation_Load is called directly because the form is never shown.
        Handler(a, "Activation_Load", EventArgs.Empty)
        Assert.Equal("TRIAL ACTIVATION", a.Label_ManualActivation.Text)
        Assert.Equal("PC-TEST", a.Label_Manual_ID_Value.Text)
        ' An empty key is refused before any activation is tried.
        Click(a.BTN_MAW_Activate)
        Assert.Equal("Invalid License Key", a.Label_Manual_Message.Text)
        a.TXT_Manual_LKey_Value.Text = "not-a-key"
        Click(a.BTN_MAW_Activate)
        Assert.Equal("Failed to activate. Invalid license key.", a.Label_Manual_Message.Text)
        ' A failed activation writes no licence file.
        Assert.False(File.Exists(Dir & "License.xml"))
    End Sub
End Class
