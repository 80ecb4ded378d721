Imports System.IO
Imports System.Reflection
Imports Xunit

Module StandIns
    ''' <summary>A folder of the server or SMTP stand-in: its setting, else its place in stubs/.</summary>
    Public Function StandIn(ByVal setting As String, ByVal ParamArray parts() As String) As String
        Return If(Environment.GetEnvironmentVariable(setting), Path.Combine({Dir, "..", "..", "stubs"}.Concat(parts).ToArray))
    End Function
End Module

''' <summary>
''' A job run as the scheduler (002) starts it once the licence check has passed: setupProcess writes
''' sync/directory for the job and starts DalneNexStartup (007), which snapshots the source through the
''' shadow stand-ins, runs rsync (stubs/win/rsync), moves the log into logs\ and starts client Log (011);
''' readProcessID then marks the job Idle and mails the result. Jobs keep Windows paths: C: is the
''' install folder's link to this machine's /. Mail lands where the SMTP stand-in keeps it (STUB_MAIL).
''' </summary>
Public Class SchedulerTests
    Implements IDisposable

    Private ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "dn6-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly Mark As String = "file-" & Guid.NewGuid().ToString("N") & ".txt"
    Private ReadOnly Scheduler As New DalneNexScheduler.DalneNexScheduler
    Private ReadOnly Recipients As String = "it@contoso.example;boss@contoso.example"
    Private ReadOnly Pc As String = "S" & Guid.NewGuid().ToString("N")
    Private Daemon As Process

    Public Sub New()
        Environment.CurrentDirectory = Dir
        Directory.CreateDirectory(Path.Combine(Work, "src", "docs"))
        Directory.CreateDirectory(Path.Combine(Work, "dst"))
        File.WriteAllText(Path.Combine(Work, "src", "docs", Mark), "alpha")
        WriteLines("admin.config", "AppPW=", "AppUser=", "AppLanguage=English", "CompanyID=DEMO", "ComputerID=" & Pc, "AWCServer=cloud.backup.example", "Mode=Cloud")
        For Each name As String In {"pid.txt", "LogSummary.xml", "email.config"}
            File.Delete(Path.Combine(Dir, name))
        Next
        File.WriteAllText(Path.Combine(Dir, "email.config"), "")
        Call New DalneNexScheduler.Email(1, "backup@contoso.example", Recipients, "mail.contoso.example", 25).saveConfig()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Daemon IsNot Nothing Then Daemon.Kill()
        Directory.Delete(Work, True)
    End Sub

    Private Function Invoke(ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return GetType(DalneNexScheduler.DalneNexScheduler).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(Scheduler, args)
    End Function

    Private Function Job(ByVal destination As String, ByVal type As String, ByVal vss As String, Optional ByVal user As String = "", Optional ByVal password As String = "") As String
        Return "1|Docs|00:00:00|01/01/2020|C:" & Path.Combine(Work, "src").Replace("/", "\") & "|" & destination & "|Continuous|Idle||" & type & "|" & user & "|" & password & "|Idle|Enabled|0%|False|" & vss & "||"
    End Function

    ''' <summary>Runs the job as Working does behind the licence check and returns the mail sent.</summary>
    Private Function Run(ByVal line As String) As String
        WriteLines("Jobs.txt", line)
        Dim pid As String = Invoke("setupProcess", Invoke("extractToArray", line, "|"))
        File.WriteAllText(Path.Combine(Dir, "pid.txt"), "1 " & pid & vbCrLf)
        Try
            Process.GetProcessById(CInt(pid)).WaitForExit(60000)
        Catch ex As ArgumentException ' already ended
        End Try
        Dim waited As Integer = 0
        Do ' client Log, which DalneNexStartup leaves running
            Threading.Thread.Sleep(200)
            waited += 1
        Loop While Running("client") And waited < 300
        Invoke("readProcessID")
        Return Directory.GetFiles(StandIn("STUB_MAIL", "smtp", "mail")).Select(AddressOf File.ReadAllText).FirstOrDefault(Function(m) m.Contains(Mark))
    End Function

    Private Function Running(ByVal name As String) As Boolean
        Try
            Return Process.GetProcessesByName(name).Length > 0
        Catch ex As InvalidOperationException ' one of them ended while they were listed
            Return True
        End Try
    End Function

    Private Sub AssertRan(ByVal mail As String, ByVal arrived As String)
        Assert.Equal("alpha", File.ReadAllText(Path.Combine(arrived, "docs", Mark)))
        Dim row As DataRow = New ClientModule.DataManager().LogsToDataSet.Tables("Log").Rows(0)
        Assert.Equal({"1", "Successful"}, {row(0).ToString, row(4).ToString})
        Assert.True(File.Exists(Path.Combine(Dir, "logs", row(5).ToString)))
        Dim posted As String = File.ReadAllText(Path.Combine(StandIn("STUB_DATA", "server", "data"), "DEMO", "computers", Pc, "logs.xml"))
        Assert.Contains("<LogFile>" & row(5).ToString & "</LogFile>", posted)
        Assert.Equal("Idle", Split(ReadLines("Jobs.txt")(0), "|")(7))
        Assert.NotNull(mail)
        Assert.Contains("To: it@contoso.example, boss@contoso.example", mail)
        Assert.Contains("Job #1 DalneNex backup completed successfully on " & Environment.MachineName, mail)
        Assert.False(Directory.Exists(Path.Combine(Dir, "shadow1")))
    End Sub

    <Theory>
    <InlineData("AlphaVSS")>
    <InlineData("MicrosoftVSS")>
    <InlineData("None")>
    Public Sub LocalFolderJobBacksUpLogsAndMails(ByVal vss As String)
        Dim mail As String = Run(Job("C:" & Path.Combine(Work, "dst").Replace("/", "\"), "Local Folder", vss))
        AssertRan(mail, Path.Combine(Work, "dst", "src"))
    End Sub

    ''' <summary>Paths written with slashes, as Windows takes them too, to a folder named with "rsync".</summary>
    <Fact>
    Public Sub FolderNamedRsyncIsBackedUp()
        Directory.CreateDirectory(Path.Combine(Work, "rsync-dst"))
        AssertRan(Run(Job("C:" & Path.Combine(Work, "rsync-dst"), "Local Folder", "AlphaVSS").Replace("\", "/")), Path.Combine(Work, "rsync-dst", "src"))
    End Sub

    ''' <summary>rsync refuses an extra option, so it writes no log and the job fails after its snapshot was made.</summary>
    <Theory>
    <InlineData("AlphaVSS")>
    <InlineData("MicrosoftVSS")>
    Public Sub FailedJobLeavesNoSnapshot(ByVal vss As String)
        Dim snapshots As String = Directory.CreateDirectory(Path.Combine(Dir, ".shadows")).FullName
        Dim before As Integer = Directory.GetFiles(snapshots).Length
        Run(Job("C:" & Path.Combine(Work, "dst").Replace("/", "\"), "Local Folder", vss & "|--no-such-option"))
        Assert.Equal(before, Directory.GetFiles(snapshots).Length)
    End Sub

    ''' <summary>
    ''' The password is the one the main window (003) encrypts into Jobs.txt; the scheduler decrypts it
    ''' into the password file; a local rsync daemon is the server.
    ''' </summary>
    <Theory>
    <InlineData("AlphaVSS")>
    <InlineData("MicrosoftVSS")>
    Public Sub RsyncServerJobBacksUpWithThePasswordFromJobs(ByVal vss As String)
        Dim port As Integer = 20000 + New Random().Next(20000)
        File.WriteAllLines(Path.Combine(Work, "rsyncd.conf"), {"use chroot = no", "uid = root", "gid = root", "[backup]", "path = " & Path.Combine(Work, "dst"),
                                                                "read only = false", "auth users = backupuser", "secrets file = " & Path.Combine(Work, "secrets")})
        File.WriteAllText(Path.Combine(Work, "secrets"), "backupuser:s3cret pass" & vbLf)
        Process.Start(New ProcessStartInfo("chmod", "600 " & Path.Combine(Work, "secrets")) With {.UseShellExecute = False}).WaitForExit()
        Daemon = Process.Start(New ProcessStartInfo("rsync", "--daemon --no-detach --port=" & port & " --config=" & Path.Combine(Work, "rsyncd.conf")) With {.UseShellExecute = False})
        For up As Integer = 1 To 100 ' until the daemon listens
            Threading.Thread.Sleep(100)
            If Net.NetworkInformation.IPGlobalProperties.GetIPGlobalProperties().GetActiveTcpListeners().Any(Function(l) l.Port = port) Then Exit For
        Next
        Dim mail As String = Run(Job("localhost:" & port & "\backup", "Rsync Server", vss, "backupuser", PritaVik.Crypto.Encrypt("s3cret pass", Environment.MachineName)))
        AssertRan(mail, Path.Combine(Work, "dst", "src"))
        Assert.False(File.Exists(Path.Combine(Dir, "DalneNex1")))
    End Sub

    ''' <summary>rsync ends with code 23 on a source that is not there; its marker tells the parts.</summary>
    <Fact>
    Public Sub MissingSourceEndsCompletedWithErrors()
        Dim mail As String = Run(Job("C:" & Path.Combine(Work, "dst").Replace("/", ""), "Local Folder", "AlphaVSS").Replace("\src|", "" & Mark & "|"))
        Dim row As DataRow = New ClientModule.DataManager().LogsToDataSet.Tables("Log").Rows(0)
        Assert.Equal("Completed with errors", row(4).ToString)
        Dim posted As String = File.ReadAllText(Path.Combine(StandIn("STUB_DATA", "server", "data"), "DEMO", "computers", Pc, "logs.xml"))
        Assert.Contains("<JobResult>Completed with errors</JobResult>", posted)
        Assert.Contains("Job #1 DalneNex backup completed with errors on " & Environment.MachineName, mail)
    End Sub

    <Fact>
    Public Sub TwoDigitJobsGetDifferentDriveLetters()
        Assert.NotEqual(Invoke("findFreeLetter", 1, "12"), Invoke("findFreeLetter", 1, "13"))
    End Sub

    <Fact>
    Public Sub ServiceJobRunLeavesRsyncdConfItsLength()
        File.WriteAllLines(Path.Combine(Dir, "etc", "rsyncd.conf"), {"lock file = /var/run/rsync.lock", "log file = /var/log/rsync.log", "[documents]"})
        Run(Job("C:" & Path.Combine(Work, "dst").Replace("/", "\"), "Service", "AlphaVSS"))
        Assert.Equal(3, ReadLines("etc/rsyncd.conf").Length)
    End Sub

    ''' <summary>With the rsync daemon down (no pid file), a disabled Service job is passed over and the job after it still comes to the licence check.</summary>
    <Fact>
    Public Sub DisabledServiceJobIsPassedOver()
        CType(GetType(DalneNexScheduler.DalneNexScheduler).GetField("client", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Scheduler), Process).StartInfo = New ProcessStartInfo("client") With {.UseShellExecute = False} ' as OnStart sets it
        WriteLines("Jobs.txt", Job("C:\NA", "Service", "AlphaVSS").Replace("|Enabled|", "|Disabled|"), Job("C:\NA", "Local Folder", "AlphaVSS").Replace("1|Docs", "2|Docs"))
        Invoke("Working")
        Assert.True(File.Exists(Path.Combine(StandIn("STUB_DATA", "server", "data"), "DEMO", "computers", Pc, "license.xml")))
    End Sub

    <Fact>
    Public Sub StartUpRunsItsPartsTicksAndStartsNoJobWithoutLicence()
        Dim fileUpdate As String = Path.Combine(Work, "FileUpdate.exe")
        File.Copy(Path.Combine(Dir, "FileUpdate.exe"), fileUpdate)
        File.WriteAllText(Path.Combine(Dir, "cygz.dll"), "old")
        File.WriteAllText(Path.Combine(Dir, "job #4 old.txt"), "old log")
        Directory.CreateDirectory(Path.Combine(Dir, "update"))
        File.WriteAllText(Path.Combine(Dir, "update", "Notes6.txt"), "notes")
        File.Delete(Path.Combine(Dir, "Notes6.txt"))
        File.Delete(Path.Combine(Dir, "update", "VersionUpdate.txt")) ' an update waiting holds back client Initialize
        WriteLines("admin.config", "AppPW=", "AppUser=", "AppLanguage=English", "CompanyID=", "ComputerID=", "AWCServer=", "Mode=Standalone")
        WriteLines("Jobs.txt", Job("C:" & Path.Combine(Work, "dst").Replace("/", "\"), "Local Folder", "AlphaVSS").Replace("|Idle|", "|Running|"))
        Dim service As Process = Process.Start(New ProcessStartInfo(Path.Combine(Dir, ".mono", "DalneNexScheduler"), "ServiceHost.exe DalneNexScheduler.exe") With {.UseShellExecute = False, .RedirectStandardInput = True, .WorkingDirectory = Dir})
        Try
            Threading.Thread.Sleep(12000)
            Assert.Matches("^ComputerID=.+", ReadLines("admin.config")(4)) ' client Initialize gave the computer its ID
            Assert.False(File.Exists(Path.Combine(Dir, "FileUpdate.exe")))
            Assert.False(File.Exists(Path.Combine(Dir, "cygz.dll")))
            Assert.Equal("old log", File.ReadAllText(Path.Combine(Dir, "logs", "job #4 old.txt")))
            Assert.Equal("notes", File.ReadAllText(Path.Combine(Dir, "Notes6.txt"))) ' DalneNexUpdate installed update\
            Assert.NotEqual("Active", Invoke("LicenseStatus"))
            Assert.False(File.Exists(Path.Combine(Dir, "sync1")))
            Assert.Equal("", File.ReadAllText(Path.Combine(Dir, "pid.txt")))
            Assert.Equal("Idle", Split(ReadLines("Jobs.txt")(0), "|")(7))
        Finally
            service.StandardInput.WriteLine() ' OnStop
            service.WaitForExit()
            File.Copy(fileUpdate, Path.Combine(Dir, "FileUpdate.exe"), True)
        End Try
    End Sub
End Class

''' <summary>The updater (008) as the scheduler starts it: "DalneNexUpdate update".</summary>
Public Class UpdateTests
    <Fact>
    Public Sub UpdateInstallsTheFilesInUpdateAndReportsTheVersion()
        Environment.CurrentDirectory = Dir
        Dim pc As String = "U" & Guid.NewGuid().ToString("N")
        WriteLines("admin.config", "AppPW=", "AppUser=", "AppLanguage=English", "CompanyID=DEMO", "ComputerID=" & pc, "AWCServer=cloud.backup.example", "Mode=Cloud")
        Dim update As String = Path.Combine(Dir, "update")
        Directory.CreateDirectory(update)
        File.WriteAllText(Path.Combine(update, "Notes6.txt"), "notes")
        File.WriteAllText(Path.Combine(update, "VersionUpdate.txt"), "9.8.7.6")
        DalneNexUpdate.DalneNexUpdate.Main({"update"})
        Assert.Equal("notes", File.ReadAllText(Path.Combine(Dir, "Notes6.txt")))
        Assert.Empty(Directory.GetFiles(update))
        Assert.Equal("9.8.7.6", File.ReadAllText(Path.Combine(StandIn("STUB_DATA", "server", "data"), "DEMO", "computers", pc, "version.txt")))
    End Sub

    ''' <summary>
    ''' Started from another folder, as a service starts it; Windows finds regedit and client beside it (PATH
    ''' here). A scheduler exe arrives while its service is not running (no service runs here).
    ''' </summary>
    <Fact>
    Public Sub UpdateFromAnotherFolderSwapsSchedulerAndSetsRegistry()
        Dim path0 As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", Dir & Path.PathSeparator & path0)
        Environment.CurrentDirectory = Path.GetTempPath()
        File.WriteAllText(Path.Combine(Dir, "update", "VMScheduler.exe"), "vm")
        File.WriteAllText(Path.Combine(Dir, "update", "VersionUpdate.txt"), "9.8.7.5")
        Try
            DalneNexUpdate.DalneNexUpdate.Main({"update"})
            Assert.Equal("vm", File.ReadAllText(Path.Combine(Dir, "VMScheduler.exe")))
            ' Read from Mono's registry files: this process keeps the values it read before regedit ran.
            Dim key As String = Path.Combine(If(Environment.GetEnvironmentVariable("MONO_REGISTRY_PATH"), "/etc/mono/registry"), "LocalMachine/software/microsoft/windows/currentversion/uninstall")
            Assert.Contains("""DisplayVersion"" type=""string"">9.8.7.5<", File.ReadAllText(Path.Combine(key, "{e41972db-bae9-4490-bf2d-96c54fffbfd8}_is1", "values.xml")))
        Finally
            Environment.SetEnvironmentVariable("PATH", path0)
            File.Delete(Path.Combine(Dir, "VMScheduler.exe"))
        End Try
    End Sub
End Class

''' <summary>
''' The service setup (009). Its first step starts Uninstallservice.bat, which 009 ships and no .bat runs
''' here, so it ends in its Catch; the outcome is then judged by a running DalneNexScheduler.
''' </summary>
Public Class SetupTests
    <Fact>
    Public Sub SetupLeavesNoScriptsAndReportsNoServiceRunning()
        Environment.CurrentDirectory = Dir
        Dim message As String = ""
        Assert.True(DalneNexSetup.DalneNexSetup.serviceCreation("user", "pass", False, message))
        Assert.StartsWith("There is a problem with the login credential.", message)
        Assert.Empty(Directory.GetFiles(Dir, "Installservice*.bat").Concat(Directory.GetFiles(Dir, "setupServiceCredential.reg")))
    End Sub
End Class
