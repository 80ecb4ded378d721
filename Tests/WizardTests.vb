Imports System.IO
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports Xunit
Imports InstallBackupWizard

' The first-backup wizard (005), created under Xvfb and driven through its own buttons, against the server
' stand-in (stubs/start.sh) as company DEMO; each test is a new computer.
Public Class WizardTests
    Implements IDisposable

    ''' <summary>
    ''' The job is written without its ID. Each use prepends one. Field 9 is the destination type,
    ''' 11 the password, and 13 the Enabled flag.
    ''' </summary>
    Private Const Job As String = "|Docs|09:05:00|01/02/2026|/srv/docs|/backup|Daily|Idle|NA|Local Folder|||ok|Enabled||False|MicrosoftVSS||"
    ''' <summary>
    ''' CreateSubKey opens the profile list or creates it. Tests add wiztest-N entries below it, and
    ''' Dispose removes them.
    ''' </summary>
    Private ReadOnly Profiles As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\ProfileList")
    Private ReadOnly Pc As String = "W" & Guid.NewGuid().ToString("N")
    Private Form As InitialBackup

    Public Sub New()
        ' A stray "x" line sits among the settings, and the wizard must still read this config.
        WriteLines("admin.config", "AppPW=", "Language=English", "x", "CompanyID=DEMO", "ComputerID=" & Pc, "AWCServer=cloud.backup.example", "Mode=Cloud")
        WriteLines("Jobs.txt", "1" & Job)
        ' The wizard takes the current user's profile from UserProfile, so /home/owner is shown as
        ' the current user.
        Environment.SetEnvironmentVariable("UserProfile", "/home/owner")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Form IsNot Nothing Then Form.Dispose()
        For Each k As String In {"wiztest-1", "wiztest-2", "wiztest-3"}
            ' Passing False means an entry a test never created is skipped without an exception.
            Profiles.DeleteSubKey(k, False)
        Next
    End Sub

    Private Sub Open()
        Form = New InitialBackup
        Form.Show()
    End Sub

    ''' <summary>Creates the job for the current user with the listed destination at index, a destination entry added (label|type|path|user|pass), or none.</summary>
    Private Function Create(ByVal destination As Object) As String()
        Open()
        ' An Integer selects an existing entry. Otherwise the string is added, and Items.Add
        ' returns its index for selection. Nothing keeps the form's default choice.
        If destination IsNot Nothing Then Form.CB_Destination.SelectedIndex = If(TypeOf destination Is Integer, destination, Form.CB_Destination.Items.Add(destination))
        Form.BTN_Create.PerformClick()
        ' The new job is expected as the last line of Jobs.txt.
        Return Split(ReadLines("Jobs.txt").Last, "|")
    End Function

    <Fact>
    Public Sub ListsProfilesOnceSkippingServiceAccountsAndTheCompanysDestinations()
        Dim paths As String() = {"/home/alice", "/home/owner", "/var/lib/systemprofile"}
        For i As Integer = 0 To 2
            Profiles.CreateSubKey("wiztest-" & (i + 1)).SetValue("ProfileImagePath", paths(i))
        Next
        Open()
        Dim shown As String() = Form.GroupBox1.Controls.OfType(Of RadioButton).Select(Function(r) r.Text).ToArray
        Assert.Equal("owner | /home/owner | (Current User)", shown(0))
        Assert.True(Form.GroupBox1.Controls.OfType(Of RadioButton).First.Checked)
        Assert.Contains("alice | /home/alice", shown)
        ' Profiles under systemprofile count as service accounts and are skipped.
        Assert.DoesNotContain(shown, Function(s) s.Contains("systemprofile") Or s = "owner | /home/owner")
        ' Next to "Default", the list holds the company's destinations with their passwords in
        ' plain text.
        Assert.Equal({"Default", "Default|Rsync Server|documents|backupuser|demo-rsync-pass", "Office share|Network Folder|/mnt/share|shareuser|demo-share-pass"}, Form.CB_Destination.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub CreateAppendsEnabledJobWithPasswordTheSchedulerDecryptsAndSendsTheJobs()
        ' Index 1 picks the Rsync destination. The new job takes ID 2 after the existing job 1.
        Dim job As String() = Create(1)
        Assert.Equal({"1", "2"}, ReadLines("Jobs.txt").Select(Function(l) l.Split("|"c)(0)))
        Assert.Equal({"User Profile Backup", "/home/owner", "documents", "Rsync Server", "backupuser", "Enabled"}, {job(1), job(4), job(5), job(9), job(10), job(13)})
        ' The password is stored encrypted, with the machine name as key, in the form the
        ' scheduler decrypts.
        Assert.Equal("demo-rsync-pass", DalneNexScheduler.Crypto.Decrypt(job(11), Environment.MachineName))
        Assert.Equal("Backup entry created successfully", Form.Lbl_Message.Text)
        Dim held As String = New Net.WebClient().UploadString("http://cloud.backupservice.example/Data/_Get_Jobs_V2.php", "<JobData><CompanyID>DEMO</CompanyID><ComputerID>" & Pc & "</ComputerID></JobData>")
        ' The jobs the server holds come back joined by "[#]", each with a trailing "|" the local
        ' lines lack.
        Assert.Equal(ReadLines("Jobs.txt").Select(Function(l) l & "|"), Split(held, "[#]"))
    End Sub

    <Fact>
    Public Sub AlreadyEncryptedPasswordIsKept()
        Dim sealed As String = DalneNexScheduler.Crypto.Encrypt("secret", Environment.MachineName)
        ' A value that already decrypts is written as given, not encrypted a second time.
        Assert.Equal(sealed, Create("Office|Rsync Server|documents|backupuser|" & sealed)(11))
    End Sub

    <Fact>
    Public Sub NoDestinationAndNoJobsFileGiveFirstJobDisabled()
        File.Delete(Path.Combine(Dir, "Jobs.txt"))
        Dim job As String() = Create(Nothing)
        Assert.Single(ReadLines("Jobs.txt"))
        ' With no destination chosen, the job defaults to Rsync Server with no password and starts
        ' Disabled. The first job takes ID 1.
        Assert.Equal({"1", "Rsync Server", "", "Disabled"}, {job(0), job(9), job(11), job(13)})
    End Sub

    <Fact>
    Public Sub BadRowsAreDroppedBeforeNumbering()
        ' Two blank lines sit between the jobs. They are dropped, so the new job is numbered 3,
        ' not 5.
        WriteLines("Jobs.txt", "1" & Job, "", "", "2" & Job)
        Create(Nothing)
        Assert.Equal({"1", "2", "3"}, ReadLines("Jobs.txt").Select(Function(l) l.Split("|"c)(0)))
    End Sub

    <Fact>
    Public Sub SkipClosesTheWizard()
        Open()
        Form.BTN_Cancel.PerformClick()
        ' Cancel must close the form, and a shown form is disposed when it closes.
        Assert.True(Form.IsDisposed)
    End Sub
End Class
