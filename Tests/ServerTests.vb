Imports System.IO
Imports Xunit

''' <summary>
''' The agent (client.exe) against the server stand-in started by stubs/start.sh, as admin.config
''' points it: company DEMO (stubs/server/data/DEMO) at cloud.backup.example. Each test is a new
''' computer, so the server holds its state apart.
''' </summary>
Public Class ServerTests
    ''' <summary>
    ''' Resolves two folders above the install folder to the server's data tree. Held reads each
    ''' computer's files from here, so this relative position of the bin and stubs folders must
    ''' hold.
    ''' </summary>
    Private ReadOnly Data As String = Path.GetFullPath(Path.Combine(Dir, "..", "..", "stubs", "server", "data"))
    ''' <summary>
    ''' xUnit makes a new instance for each test, so every test gets its own "T"-prefixed
    ''' 32-hex-digit computer ID, and files the server held for earlier tests never reach this one.
    ''' </summary>
    Private ReadOnly Pc As String = "T" & Guid.NewGuid().ToString("N")

    Private Sub Config(ByVal company As String)
        WriteLines("admin.config", "AppPW=", "AppUser=", "AppLanguage=English", "CompanyID=" & company, "ComputerID=" & Pc, "AWCServer=cloud.backup.example", "Mode=Cloud")
    End Sub

    Private Sub Client(ByVal ParamArray args() As String)
        ' Runs the agent's entry point in this process. Every run therefore shares Dir and the
        ' connection limit that Setup raises.
        ClientModule.ClientModule.Main(args)
    End Sub

    Private Function Held(ByVal name As String) As String
        ' Throws FileNotFoundException when the server has stored nothing under this computer's
        ' ID, which fails the calling test.
        Return File.ReadAllText(Path.Combine(Data, "DEMO", "computers", Pc, name))
    End Function

    ''' <summary>Empties one of the install folder's own folders; the layout keeps the folder itself.</summary>
    Private Sub EmptyFolder(ByVal name As String)
        ' Directory.GetFiles is not recursive, so only the top-level files go and any subfolders
        ' are left in place.
        For Each f As String In Directory.GetFiles(Path.Combine(Dir, name))
            File.Delete(f)
        Next
    End Sub

    Private Function Plain(ByVal text As String) As String
        ' Values are encrypted with the machine name as key, so these assertions hold only on the
        ' machine that wrote the files.
        Return ClientModule.Crypto.Decrypt(text, Environment.MachineName)
    End Function

    <Fact>
    Public Sub CheckUpdateBringsJobsMailPasswordRsyncAndUpdate()
        Config("DEMO")
        ' Removing these files first means every file asserted below comes from the three runs.
        ' File.Delete does not throw on a missing file.
        File.Delete(Path.Combine(Dir, "Jobs.txt"))
        File.Delete(Path.Combine(Dir, "email.config"))
        EmptyFolder("etc")
        EmptyFolder("update")
        For i As Integer = 1 To 3 ' one group a run: 1001 jobs and mail, 1002 password, 1003 rsync
            ' Three runs are needed because each CHECKUPDATE brings at most one pending group, so
            ' later groups arrive only on later runs.
            Client("CHECKUPDATE")
        Next

        Dim jobs() As String = ReadLines("Jobs.txt")
        Assert.Equal(2, jobs.Length)
        ' There are 19 fields, that is 18 separators. Field 11 is the job's password, which is
        ' held encrypted.
        Assert.Equal(19, Split(jobs(0), "|").Length)
        Assert.Equal("demo-rsync-pass", Plain(Split(jobs(0), "|")(11)))
        Assert.Equal("demo-share-pass", Plain(Split(jobs(1), "|")(11)))
        Dim mail() As String = ReadLines("email.config").Select(AddressOf Plain).ToArray
        Assert.Equal("2D3l1m1t3rbackup@contoso.exampleD3l1m1t3rit@contoso.example;boss@contoso.exampleD3l1m1t3rmail.contoso.exampleD3l1m1t3r25D3l1m1t3rmailerD3l1m1t3rmailer-pass", mail(1))
        ' Mid from 7 skips the six characters of "AppPW=", leaving the encrypted value the server
        ' sent.
        Assert.Equal("demo-app-pass", Plain(Mid(ReadLines("admin.config")(0), 7)))
        Assert.Contains("[documents]", ReadLines("etc/rsyncd.conf"))
        Assert.Contains("    auth users = backupuser", ReadLines("etc/rsyncd.conf"))
        Assert.Equal({"backupuser:demo-rsync-pass"}, ReadLines("etc/rsyncd.secrets"))
        Assert.Equal("9.9.0.0", File.ReadAllText(Path.Combine(Dir, "update", "VersionUpdate.txt")))
        ' The downloaded release notes must match the server's copy byte for byte.
        Assert.Equal(File.ReadAllText(Path.Combine(Data, "DEMO", "update", "files", "ReleaseNotes.txt")), File.ReadAllText(Path.Combine(Dir, "update", "ReleaseNotes.txt")))

        ' A marker content is written here. If a fourth run rewrote Jobs.txt, the marker would be
        ' gone.
        File.WriteAllText(Path.Combine(Dir, "Jobs.txt"), "kept")
        Client("CHECKUPDATE") ' 0000: nothing changed since
        Assert.Equal("kept", File.ReadAllText(Path.Combine(Dir, "Jobs.txt")))
    End Sub

    <Fact>
    Public Sub ComputerDetailsReachServer()
        Config("DEMO")
        Client("COMPUTER")
        Dim sent As String = Held("details.xml")
        ' The agent has to send the real machine name and a non-empty OS element.
        Assert.Contains("<Computername>" & Environment.MachineName & "</Computername>", sent)
        Assert.Matches("<OS>[^<]+</OS>", sent)
        ' The version held by the server has to equal the client assembly's version string.
        Assert.Equal(GetType(ClientModule.Client).Assembly.GetName().Version.ToString, Held("version.txt"))
    End Sub

    <Fact>
    Public Sub LogReachesServerWithResultAndCounts()
        Config("DEMO")
        Directory.CreateDirectory(Path.Combine(Dir, "Logs"))
        File.WriteAllLines(Path.Combine(Dir, "Logs", "job7.log"), {"Number of files: 3", "Number of created files: 2", "Number of deleted files: 0",
            "Number of regular files transferred: 2", "Total file size: 1,024 bytes", "Total transferred file size: 1,024 bytes", "",
            "sent 1,200 bytes  received 60 bytes  2,520.00 bytes/sec", "total size is 1,024  speedup is 0.81"})
        ' The argument is a pipe-separated record: job ID, start, end, duration, and log file name
        ' in the Logs folder.
        Client("LOG", "7|15/12/2026 02:00:00|15/12/2026 02:01:00|00:01:00|job7.log")
        Dim sent As String = Held("logs.xml")
        Assert.Contains("<JobID>7</JobID>", sent)
        Assert.Contains("<Duration>00:01:00</Duration>", sent)
        Assert.Contains("<JobResult>Successful</JobResult>", sent)
        Assert.Contains("<LogResults>3{0}2{0}0{0}2{0}1,024 bytes{0}1,024 bytes</LogResults>", sent)
        ' job8.log was never written, and a missing log must be reported as a failed run.
        Client("LOG", "8|15/12/2026 03:00:00|15/12/2026 03:00:01|00:00:01|job8.log") ' the run wrote no log
        Assert.Contains("<JobResult>Failed</JobResult>", Held("logs.xml"))
    End Sub

    <Fact>
    Public Sub VersionUpdateIsHeldAndStopsFurtherDownloads()
        Config("DEMO")
        ' After this report, VERSION must download nothing. The update folder is emptied first so
        ' that any new file would show.
        Client("VERSIONUPDATE", "9.9.0.0")
        Assert.Equal("9.9.0.0", Held("version.txt"))
        EmptyFolder("update")
        Client("VERSION")
        Assert.Empty(Directory.GetFiles(Path.Combine(Dir, "update")))
    End Sub

    <Fact>
    Public Sub LicenceStaysRefused()
        Config("DEMO")
        ' License.xml is removed so that the file read below can only have been written by the
        ' LICENSE run.
        File.Delete(Path.Combine(Dir, "License.xml"))
        Client("LICENSE")
        Assert.Contains("<CompanyID>DEMO</CompanyID>", Held("license.xml"))
        Dim ds As New DataSet
        ds.ReadXml(Path.Combine(Dir, "License.xml"))
        ' The server registers the request but grants nothing, so both Key and ExpiryDate come
        ' back empty.
        Assert.Equal("", ds.Tables("License").Rows(0)("Key").ToString)
        Assert.Equal("", ds.Tables("License").Rows(0)("ExpiryDate").ToString)
    End Sub

    <Fact>
    Public Sub UnknownCompanyIsNotFoundAndGetsNothing()
        Config("NOPE")
        ' VerifyCompanyID answers with the strings "NotFound" or "Exist". Here the unknown company
        ' is refused, and the check below shows it also receives no jobs.
        Assert.Equal("NotFound", New JalreZa.Client().VerifyCompanyID())
        File.WriteAllText(Path.Combine(Dir, "Jobs.txt"), "kept")
        Client("CHECKUPDATE")
        Assert.Equal("kept", File.ReadAllText(Path.Combine(Dir, "Jobs.txt")))
        Config("DEMO")
        Assert.Equal("Exist", New JalreZa.Client().VerifyCompanyID())
    End Sub

    ''' <summary>The library client (001) starts without admin.config or with a short one, keeps the jobs when the server holds a short one, and records a run whose log is missing.</summary>
    <Fact>
    Public Sub LibraryClientCopesWithNoConfigShortJobAndMissingLog()
        File.Delete(Path.Combine(Dir, "admin.config"))
        ' The object is created only to prove the constructor copes with a missing config; the
        ' variable is never used.
        Dim unused As New JalreZa.Client()
        ' A two-line config lacks most keys, and construction must still succeed.
        WriteLines("admin.config", "AppPW=", "ComputerID=")
        unused = New JalreZa.Client()
        Config("DEMO")
        Dim job As String = "1|Docs|09:05:00|01/02/2026|C:\Docs|D:\Backup|Daily|Idle|NA|Local Folder|||ok|Enabled||False|AlphaVSS||"
        ' The test posts directly to the server a list of two jobs separated by "[#]". The first
        ' has only two fields, the second has the full 19.
        Call New Net.WebClient().UploadString("http://cloud.backup.example/Data/_Update_Jobs_V2.php", "<JobData><CompanyID>DEMO</CompanyID><ComputerID>" & Pc & "</ComputerID><Jobs>2|Short[#]" & job & "</Jobs></JobData>")
        Dim agent As New JalreZa.Client()
        agent.CheckForUpdate()
        ' Only the full job survives, so a short job from the server is dropped rather than
        ' written.
        Assert.Equal({job}, ReadLines("Jobs.txt"))
        agent.SendLogDetails("1", "s", "e", "d", "", "none.txt")
        ' An empty result with a missing log file is recorded as Failed in the fifth field of
        ' LogSummary.txt.
        Assert.Equal("1|s|e|d|Failed|none.txt", ReadLines("LogSummary.txt")(0))
    End Sub

    <Fact>
    Public Sub TestMailIsDeliveredToTheMailHost()
        Dim mail As String = Path.GetFullPath(Path.Combine(Dir, "..", "..", "stubs", "smtp", "mail"))
        ' The mail folder may not exist before the first delivery, so a missing folder counts as
        ' zero files.
        Dim before As Integer = If(Directory.Exists(mail), Directory.GetFiles(mail).Length, 0)
        Assert.True(New PritaVik.Email().testmail("backup@contoso.example", "it@contoso.example", "mail.contoso.example", 25))
        ' The newest file by write time is taken as the message this call delivered.
        Dim kept As String = Directory.GetFiles(mail).OrderBy(Function(f) File.GetLastWriteTimeUtc(f)).Last
        Assert.Equal(before + 1, Directory.GetFiles(mail).Length)
        Assert.Contains("X-Envelope-To: <it@contoso.example>", File.ReadAllText(kept))
        Assert.Contains("Subject: Test Email", File.ReadAllText(kept))
    End Sub
End Class
