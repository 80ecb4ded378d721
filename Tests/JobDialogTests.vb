Imports System.IO
Imports System.Windows.Forms
Imports Xunit
Imports PritaVik

''' <summary>
''' The job dialogs of the main window, opened by its own buttons as a user would. The main
''' window's Load sits behind the licence check, so the tests set what it sets (job list, key,
''' grid) and start from there.
''' </summary>
Public Class JobDialogTests
    ''' <summary>
    ''' Some tests replace this window with a new Open call that holds a different job list.
    ''' </summary>
    Private Main As DalneNex
    ''' <summary>
    ''' The path ends with a separator, so appending a folder name such as "Backup" gives a full
    ''' path.
    ''' </summary>
    Private ReadOnly Usb As String = Path.Combine(Dir, "usb") & Path.DirectorySeparatorChar

    Public Sub New()
        Directory.CreateDirectory(Usb)
        ' Split on "|", a row holds 0 ID, 1 name, 2 time, 3 date, 4 source, 5 destination, 6
        ' schedule, 9 destination type, 10 user, 11 password encrypted with the machine name, 13
        ' status, 16 VSS and 17 the letters g, o, p for group, owner and permission.
        Main = Open("1|Docs|10:00:00|01/02/2030|" & Dir & "|" & Dir & "out|Hourly|Idle|NA|Local Folder||||Enabled||False|AlphaVSS||",
                    "2|Mail|10:00:00|01/02/2030|" & Dir & "|nas\backup|Daily|Idle|NA|Rsync Server|bob|" & Crypto.Encrypt("pw", Environment.MachineName) & "||Enabled||False|AlphaVSS|g|")
        ' TimerBackup is stopped so that no scheduled run changes Jobs.txt during a test.
        Main.TimerBackup.Stop()
    End Sub

    ''' <summary>Opens a dialog the program's way; once it shows, drives it, then closes it.</summary>
    Private Sub Drive(ByVal dlg As Form, ByVal open As Action, ByVal act As Action)
        ' An exception from act is kept and rethrown once open has returned. Close still runs
        ' after a failed act, so a modal open can return.
        Dim failure As Exception = Nothing
        Dim run As Action = Sub()
                                Try
                                    act()
                                Catch ex As Exception
                                    failure = ex
                                End Try
                                dlg.Close()
                            End Sub
        Dim shown As EventHandler = Sub()
                                        ' VisibleChanged fires on both show and hide, so the
                                        ' Visible check picks the show. BeginInvoke queues run on
                                        ' the dialog's message loop, where it runs after the show
                                        ' has completed.
                                        If dlg.Visible Then dlg.BeginInvoke(run)
                                    End Sub
        AddHandler dlg.VisibleChanged, shown
        Try
            open()
        Finally
            ' The dialogs are reused default instances, so a handler left attached would run
            ' earlier acts on later shows as well.
            RemoveHandler dlg.VisibleChanged, shown
            ' Both timers are stopped after every dialog so that no tick changes the jobs or the
            ' dashboard before the assertions.
            Main.TimerBackup.Stop()
            Main.TimerDashBoard.Stop()
        End Try
        ' ExceptionDispatchInfo rethrows the failure with its original stack trace.
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Private Function Field(ByVal row As Integer, ByVal col As Integer) As String
        ' Re-reads Jobs.txt on each call, so it gives the saved state; Field(4, 2) is the time of
        ' the fifth job.
        Return ReadLines("Jobs.txt")(row).Split("|"c)(col)
    End Function

    <Fact>
    Public Sub WizardCreatesJobsForEachDestinationAndSchedule()
        ' The wizard is a default instance, so the same object serves all four passes, and its
        ' JobID gives the next ID.
        Dim w As NewJobWizard = PritaVik.My.MyProject.Forms.NewJobWizard
        ' One suggestion is loaded so the dashboard grid has a row to check after each refresh.
        Loaded(Main, {"Documents", "/srv/docs"})
        ' Each entry picks one destination type and one schedule; run in order, they create jobs 3
        ' to 6.
        Dim kinds() As Action = {
            Sub()
                w.BTN_Step3_LF.PerformClick()
                w.Txt_Step3_LFPath.Text = Dir & "out"
                w.RB_Step4_Hourly.Checked = True
            End Sub,
            Sub()
                w.BTN_Step3_NF.PerformClick()
                w.Txt_Step3_NFPath.Text = "\\srv\share"
                w.Txt_Step3_NFDomain.Text = "dom"
                w.Txt_Step3_NFUser.Text = "ann"
                w.Txt_Step3_NFPW.Text = "nf-pw"
                w.RB_Step4_Daily.Checked = True
            End Sub,
            Sub()
                w.BTN_Step3_RS.PerformClick()
                w.Txt_Step3_RSHost.Text = "nas"
                w.Txt_Step3_RSDir.Text = "data"
                w.Txt_Step3_RSUN.Text = "bob"
                w.Txt_Step3_RSPW.Text = "rs-pw"
                w.RB_Step4_Weekly.Checked = True
            End Sub,
            Sub()
                ' DriveInfo under Mono lists no removable drive: the test folder stands in for one.
                w.BTN_Step3_ED.PerformClick()
                ' Before the combo is filled by hand, the wizard reports that it found no
                ' removable drive.
                Assert.Equal("No Removable Storage Found!", w.Lbl_Message.Text)
                w.CB_Step3_RDDrive.Items.Add(Usb)
                w.CB_Step3_RDDrive.SelectedIndex = 0
                w.Chk_Step3_RDNewFolder.Checked = True
                w.Txt_Step3_RDNewFolder.Text = "Backup"
                w.RB_Step4_Monthly.Checked = True
            End Sub}
        ' Each pass adds one job, so Jobs.txt grows from the constructor's two rows to six.
        For Each kind As Action In kinds
            Drive(w, Sub() Handler(Main, "BTN_NewJobWiz_Click", Nothing),
                  Sub()
                      w.BTN_Next.PerformClick()
                      Assert.True(w.Panel1.Visible)              ' no name: stays on step 1
                      ' The name follows JobID, so the first pass names its job "Job 3" because
                      ' two jobs already exist.
                      w.Txt_Step1_Name.Text = "Job " & w.JobID
                      w.BTN_Next.PerformClick()
                      w.BTN_Step2_LF.PerformClick()
                      w.Txt_Step2_LFPath.Text = Dir
                      ' This Next goes from step 2 to step 3; the next one is refused because no
                      ' destination has been chosen yet.
                      w.BTN_Next.PerformClick()
                      w.BTN_Next.PerformClick()
                      Assert.True(w.Panel3.Visible)              ' no destination: stays on step 3
                      ' The chosen start is 10:02, but the assertions below expect 10:05, 10:10,
                      ' 10:15 and 10:20: each new job is saved five minutes after the one before
                      ' it.
                      w.Txt_Step4_DD.Text = "04"
                      w.Txt_Step4_MM.Text = "03"
                      w.Txt_Step4_YYYY.Text = "2030"
                      w.CB_Step4_hh.SelectedItem = "10"
                      w.CB_Step4_mm.SelectedItem = "02"
                      kind()
                      ' Three more Next clicks carry the wizard from the chosen destination
                      ' through to the save.
                      w.BTN_Next.PerformClick()
                      w.BTN_Next.PerformClick()
                      w.BTN_Next.PerformClick()
                      Assert.Equal("New Job Added!", w.Lbl_Message.Text)
                      Refreshed(Main)                            ' the dashboard refreshes on its timer's tick
                      Assert.Equal({"Suggested Backup", "Source", "Destination", "Schedule", "Actions"}, Main.DBGrid_Dash_Suggest.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText))
                      ' The suggestion's source /srv/docs has no job, so it is still offered after
                      ' the refresh.
                      Assert.Equal("/srv/docs", Main.DBGrid_Dash_Suggest.Rows(0).Cells(1).Value)
                  End Sub)
        Next
        Dim lines() As String = ReadLines("Jobs.txt")
        ' Two jobs from the constructor plus four from the wizard; the grid shows the same count.
        Assert.Equal(6, lines.Length)
        Assert.Equal(6, Main.DBGrid_Jobs.Rows.Count)
        ' Take(10) checks the first ten fields of the local-folder job, up to its destination
        ' type.
        Assert.Equal({"3", "Job 3", "10:05:00", "04/03/2030", Dir, Dir & "out", "Hourly", "Idle", "NA", "Local Folder"}, lines(2).Split("|"c).Take(10))
        Assert.Equal({"10:10:00", "\\srv\share", "Daily", "Network Folder", "dom\ann"}, {Field(3, 2), Field(3, 5), Field(3, 6), Field(3, 9), Field(3, 10)})
        ' The rsync destination is saved as host\directory.
        Assert.Equal({"10:15:00", "nas\data", "Weekly", "Rsync Server", "bob"}, {Field(4, 2), Field(4, 5), Field(4, 6), Field(4, 9), Field(4, 10)})
        Assert.Equal("nf-pw", Crypto.Decrypt(Field(3, 11), Environment.MachineName))
        Assert.Equal("rs-pw", Crypto.Decrypt(Field(4, 11), Environment.MachineName))
        ' Both passwords decrypt with the machine name as key, and this check shows the stored
        ' field is not the plain text.
        Assert.NotEqual("rs-pw", Field(4, 11))
        ' The removable-storage destination is the drive path plus the new folder, and the folder
        ' itself is created.
        Assert.Equal({"10:20:00", Usb & "Backup", "Monthly", "Removable Storage"}, {Field(5, 2), Field(5, 5), Field(5, 6), Field(5, 9)})
        Assert.True(Directory.Exists(Usb & "Backup"))
    End Sub

    <Fact>
    Public Sub WizardRefusesNetworkDestinationWithoutUncPath()
        Dim w As NewJobWizard = PritaVik.My.MyProject.Forms.NewJobWizard
        Drive(w, Sub() Handler(Main, "BTN_NewJobWiz_Click", Nothing),
              Sub()
                  w.Txt_Step1_Name.Text = "Share"
                  w.BTN_Next.PerformClick()
                  w.BTN_Step2_LF.PerformClick()
                  w.Txt_Step2_LFPath.Text = Dir
                  w.BTN_Next.PerformClick()
                  w.BTN_Step3_NF.PerformClick()
                  ' The path has no leading \\, so Next is refused.
                  w.Txt_Step3_NFPath.Text = "srv\share"
                  w.BTN_Next.PerformClick()
                  Assert.Equal("Invalid destination format.", w.Lbl_Message.Text)
                  Assert.True(w.Panel3.Visible)
              End Sub)
        ' Only the constructor's two jobs remain.
        Assert.Equal(2, ReadLines("Jobs.txt").Length)
    End Sub

    <Fact>
    Public Sub SummaryShowsSelectedJob()
        ' Row 1 is the Mail job, with an rsync destination.
        SelectJob(Main, 1)
        Dim p As Properties = PritaVik.My.MyProject.Forms.Properties
        Drive(p, Sub() Handler(Main, "BTN_JobView_Click", Nothing),
              Sub()
                  ' View shows only the summary tab and hides Apply, so the dialog is read-only.
                  Assert.Equal({p.TP_Summary}, p.Properties_TabControl.TabPages.Cast(Of TabPage))
                  Assert.Equal({"Mail", "Local Folder", Dir, "Rsync Server", "nas\backup", "Daily", "01/02/2030", "10:00:00"},
                               {p.Txt_Sum_JobName.Text, p.Txt_Sum_SrcType.Text, p.Txt_Sum_Src.Text, p.Txt_Sum_DesType.Text, p.Txt_Sum_Des.Text, p.Txt_Sum_Occur.Text, p.Txt_Sum_STDate.Text, p.Txt_Sum_STTime.Text})
                  Assert.False(p.BTN_Apply.Visible)
              End Sub)
    End Sub

    <Fact>
    Public Sub PropertiesApplyWritesChangedJob()
        File.WriteAllText(Dir & "notes.txt", "x")
        SelectJob(Main, 1)
        Dim p As Properties = PritaVik.My.MyProject.Forms.Properties
        Drive(p, Sub() Handler(Main, "BTN_JobProp_Click", Nothing),
              Sub()
                  ' The stored destination nas\backup is split at the backslash into host and
                  ' directory, and the password is shown decrypted.
                  Assert.Equal({"nas", "backup", "bob", "pw"}, {p.Txt_DesRS_Host.Text, p.Txt_DesRS_Dir.Text, p.Txt_DesRS_UN.Text, p.Txt_DesRS_PW.Text})
                  ' The "g" in field 17 checks the Group box.
                  Assert.True(p.CHK_Group.Checked)
                  p.Txt_JobName.Text = ""
                  p.BTN_Apply.PerformClick()
                  ' An empty name moves the dialog to the name tab and saves nothing.
                  Assert.Equal(p.TP_JobName, p.Properties_TabControl.SelectedTab)   ' empty name: nothing saved
                  p.Txt_JobName.Text = "Mail 2"
                  p.Properties_TabControl.SelectedTab = p.TP_Source
                  p.CB_SrcType.SelectedItem = "File"
                  ' A WinForms timer ticks on the UI thread, and the file dialog's modal loop
                  ' keeps it ticking; it acts once the last open form is no longer p.
                  Dim pick As New Timer With {.Interval = 300}     ' answers the file dialog that Change opens
                  AddHandler pick.Tick, Sub()
                                            Dim f As Form = Application.OpenForms.Cast(Of Form).Last()
                                            If f Is p Then Return
                                            pick.Stop()
                                            ' The file dialog's editable combo takes the path,
                                            ' then its Open button accepts it.
                                            Controls(f).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = Dir & "notes.txt"
                                            Controls(f).OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                                        End Sub
                  pick.Start()
                  p.BTN_SrcFile_Change.PerformClick()
                  p.Txt_DesRS_Dir.Text = "mail"
                  p.Txt_DesRS_PW.Text = "new-pw"
                  p.RB_Sch_Weekly.Checked = True
                  Main.DTable.Rows(0)(2) = "10:57:00"              ' 23:58 moves past midnight
                  p.CB_Sch_hh.SelectedItem = "23"
                  p.CB_Sch_mm.SelectedItem = "58"
                  p.RB_VSSNone.Checked = True
                  p.CHK_Group.Checked = False
                  p.CHK_Owner.Checked = True
                  p.CHK_Permission.Checked = True
                  p.BTN_Apply.PerformClick()
              End Sub)
        ' With 23:58 chosen, the saved time is 00:02:00 while the date stays 01/02/2030; the
        ' source becomes the picked file and the destination is rebuilt as host\directory.
        Assert.Equal({"2", "Mail 2", "00:02:00", "01/02/2030", Dir & "notes.txt", "nas\mail", "Weekly"}, ReadLines("Jobs.txt")(1).Split("|"c).Take(7))
        ' Field 16 takes the VSS choice; field 17 becomes "op" once group is cleared and owner and
        ' permission are set.
        Assert.Equal({"Rsync Server", "bob", "None", "op"}, {Field(1, 9), Field(1, 10), Field(1, 16), Field(1, 17)})
        Assert.Equal("new-pw", Crypto.Decrypt(Field(1, 11), Environment.MachineName))
    End Sub

    <Fact>
    Public Sub PropertiesKeepsRemovableStorageDestination()
        ' Reopens the window with a single removable-storage job.
        Main = Open("1|Usb|10:00:00|01/02/2030|" & Dir & "|" & Usb & "Backup|Hourly|Idle|NA|Removable Storage||||Enabled||False|AlphaVSS||")
        SelectJob(Main, 0)
        Dim p As Properties = PritaVik.My.MyProject.Forms.Properties
        Drive(p, Sub() Handler(Main, "BTN_JobProp_Click", Nothing),
              Sub()
                  p.Properties_TabControl.SelectedTab = p.TP_Des
                  ' The drive root is taken as the first three characters, as on Windows ("E:\").
                  Assert.True(p.Panel_DesRD.Visible)
                  ' The drive box shows the first three characters of the path, and the folder box
                  ' shows the rest of it.
                  Assert.Equal(Usb.Substring(0, 3), p.CB_DesRD_Drive.Text)
                  Assert.Equal(Usb.Substring(3) & "Backup", p.CB_DesRD_Folders.Text)
                  ' With no folder selected, Apply shows an error and saves nothing.
                  p.CB_DesRD_Folders.SelectedIndex = -1
                  p.BTN_Apply.PerformClick()
                  Assert.Equal("Destination cannot be empty.", p.Lbl_Message.Text)
                  p.CB_DesRD_Folders.SelectedIndex = 0
                  p.BTN_Apply.PerformClick()
              End Sub)
        ' After folder index 0 is selected again, the original path and type are saved.
        Assert.Equal({Usb & "Backup", "Removable Storage"}, {Field(0, 5), Field(0, 9)})
    End Sub

    <Fact>
    Public Sub PropertiesReadsPlainUserAndBareHost()
        ' The network job's user has no domain part, and the rsync destination has no backslash.
        Main = Open("1|Share|10:00:00|01/02/2030|" & Dir & "|\\srv\share|Daily|Idle|NA|Network Folder|ann|||Enabled||False|AlphaVSS||",
                    "2|Nas|10:00:00|01/02/2030|" & Dir & "|nas|Daily|Idle|NA|Rsync Server|bob|||Enabled||False|AlphaVSS||")
        Dim p As Properties = PritaVik.My.MyProject.Forms.Properties
        SelectJob(Main, 0)
        ' A user with no domain goes whole into the user box and leaves the domain empty; a bare
        ' host fills the host box and leaves the directory empty.
        Drive(p, Sub() Handler(Main, "BTN_JobProp_Click", Nothing), Sub() Assert.Equal({"", "ann"}, {p.Txt_DesNF_Domain.Text, p.Txt_DesNF_User.Text}))
        SelectJob(Main, 1)
        Drive(p, Sub() Handler(Main, "BTN_JobProp_Click", Nothing), Sub() Assert.Equal({"nas", ""}, {p.Txt_DesRS_Host.Text, p.Txt_DesRS_Dir.Text}))
    End Sub

    <Fact>
    Public Sub JobEmailNotificationIsSavedAndDeleted()
        Dim p As Properties = PritaVik.My.MyProject.Forms.Properties
        ' An empty email.config means no job starts with a notification.
        File.WriteAllText(Path.Combine(Dir, "email.config"), "")
        SelectJob(Main, 1)
        Drive(p, Sub() Handler(Main, "BTN_JobProp_Click", Nothing),
              Sub()
                  p.Properties_TabControl.SelectedTab = p.TP_Notification
                  Assert.True(p.RB_Not_Disable.Checked)
                  p.RB_Not_Enable.Checked = True
                  p.txt_Not_Sender.Text = "backup@example.org"
                  ' A recipient without "@" is refused by Save.
                  p.txt_Not_Recipient.Text = "admin.example.org"
                  p.txt_Not_SMTP.Text = "mail.contoso.example"
                  p.BTN_Not_Save.PerformClick()
                  Assert.Equal("Invalid recipient address.", p.lbl_Email_Message.Text)
                  p.txt_Not_Recipient.Text = "admin@example.org"
                  p.BTN_Not_Save.PerformClick()
                  Assert.Equal("E-mail notification has been saved.", p.lbl_Email_Message.Text)
                  p.BTN_Not_TestMail.PerformClick()
                  Assert.Equal("Test Mail Successfully Sent.", p.lbl_Email_Message.Text)
              End Sub)
        ' The file holds one encrypted line: job ID 2, sender, recipient, SMTP host, port 25 and
        ' two empty fields, joined by a fixed separator string.
        Dim saved As String = Crypto.Decrypt(ReadLines("email.config").Single, Environment.MachineName)
        Assert.Equal("2D3l1m1t3rbackup@example.orgD3l1m1t3radmin@example.orgD3l1m1t3rmail.contoso.exampleD3l1m1t3r25D3l1m1t3rD3l1m1t3r", saved)
        ' Reopening shows the saved notification enabled, with its recipient.
        Drive(p, Sub() Handler(Main, "BTN_JobProp_Click", Nothing),
              Sub()
                  p.Properties_TabControl.SelectedTab = p.TP_Notification
                  Assert.True(p.RB_Not_Enable.Checked)
                  Assert.Equal("admin@example.org", p.txt_Not_Recipient.Text)
                  p.RB_Not_Disable.Checked = True
                  p.BTN_Not_Save.PerformClick()
                  Assert.Equal("E-mail notification has been deleted.", p.lbl_Email_Message.Text)
              End Sub)
        ' Disabling and saving deletes the job's entry, which leaves the file empty.
        Assert.Empty(ReadLines("email.config"))
    End Sub

    <Fact>
    Public Sub DestinationWizardAddsDestinationTheDashboardOffers()
        ' An existing folder gives CB_USB_Folder an entry at index 0.
        Directory.CreateDirectory(Usb & "old")
        Loaded(Main, {"Documents", Dir})
        Dim row As DataGridViewRow = Main.DBGrid_Dash_Suggest.Rows(0)
        ' "<Create New>" in the destination cell makes a click on column 4 (Actions) open the
        ' destination wizard instead of saving a job.
        row.Cells(2).Value = "<Create New>"
        row.Cells(3).Value = "Daily"
        Dim d As DestinationWizard = PritaVik.My.MyProject.Forms.DestinationWizard
        Drive(d, Sub() Handler(Main, "DBGrid_Dash_Suggest_CellClick", New DataGridViewCellEventArgs(4, 0)),
              Sub()
                  d.BTN_USB.PerformClick()
                  d.CB_USB_Drive.Items.Add(Usb)                 ' stands in for a removable drive
                  d.CB_USB_Drive.SelectedIndex = 0
                  d.BTN_Create.PerformClick()                    ' no folder chosen: nothing added
                  Assert.True(d.Visible)
                  d.CB_USB_Folder.SelectedIndex = 0             ' picks an existing folder, then a new one
                  d.Chk_USB_NewFolder.Checked = True
                  d.Txt_USB_NewFolder.Text = "Backup"
                  d.BTN_Create.PerformClick()
              End Sub)
        ' The destination list holds each job's destination as type|path (rsync also with user and
        ' encrypted password), then the new one, with "<Create New>" last.
        Assert.Equal({"Local Folder|" & Dir & "out", "Rsync Server|nas\backup|bob|" & Field(1, 11), "Removable Storage|" & Usb & "Backup", "<Create New>"}, Main.CBColumn.Items.Cast(Of String))
        ' With the new destination chosen, Actions creates job 3 from the suggestion.
        row.Cells(2).Value = Main.CBColumn.Items(2)
        Handler(Main, "DBGrid_Dash_Suggest_CellClick", New DataGridViewCellEventArgs(4, 0))
        Assert.Equal({"3", "Documents", Dir, Usb & "Backup", "Daily", "Removable Storage"}, {Field(2, 0), Field(2, 1), Field(2, 4), Field(2, 5), Field(2, 6), Field(2, 9)})
    End Sub
End Class
