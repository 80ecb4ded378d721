Imports System.ServiceProcess
Imports System.IO
Imports System.Timers
Imports Microsoft.Win32


Public Class DalneNexScheduler
    Inherits System.ServiceProcess.ServiceBase

    ''' <summary>
    ''' Created in OnStart; TimerFired stops it on entry and restarts it on exit, so the 8-second
    ''' interval is counted from the end of each tick's work.
    ''' </summary>
    Private t As Timers.Timer
    ''' <summary>
    ''' OnStop writes its stopping entry only when this is not Nothing.
    ''' </summary>
    Private log As System.Diagnostics.EventLog

    Private Const INFINITE As UInt32 = &HFFFFFFFFUI
    Private Const WAIT_ABANDONED As UInt32 = &H80
    Private Const WAIT_OBJECT_0 As UInt32 = &H0
    Private Const WAIT_TIMEOUT As UInt32 = &H102

    ''' <summary>
    ''' Log file name of the last run of each job, indexed by job number, so job numbers must stay
    ''' within 0 to 100; filled by setupProcess and read by readProcessID when a finished job's
    ''' email is sent. It is held only in memory and starts empty after each service start.
    ''' </summary>
    Dim logN(100) As String
    ''' <summary>
    ''' Seconds counted by adding 8 per tick; when it reaches 3600 (450 ticks) the client is started
    ''' with checkupdate and the count restarts from 0.
    ''' </summary>
    Dim time As Integer

    ''' <summary>
    ''' One Process object reused for every client run; its Arguments are overwritten before each
    ''' Start with Initialize, checkupdate or license.
    ''' </summary>
    Dim client As New Process
    ''' <summary>
    ''' Reused updater process, started once from OnStart and again on the 3-minute boundary in
    ''' TimerFired.
    ''' </summary>
    Dim update As New Process

    ''' <summary>
    ''' Each entry is a job number followed by one lowercase drive letter, for example "12k"; every
    ''' reader takes the last character as the letter and the rest as the job number.
    ''' </summary>
    Dim driveLetters As New Specialized.StringCollection

    Private components As System.ComponentModel.IContainer


    ''' <summary>
    ''' Sets the service name through InitializeComponent, then opts in to shutdown and power
    ''' notifications.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' This call is required by the Component Designer.
        InitializeComponent()


        ' Without these two flags the service control manager would not call OnShutdown or
        ' OnPowerEvent, and mapped drives would stay in place across shutdown and suspend.
        CanShutdown = True
        CanHandlePowerEvent = True
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If

        ' Base disposal runs whether or not managed components were released above.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Hands the single service instance to ServiceBase.Run, which blocks until the service stops.
    ''' </summary>
    <MTAThread()>
    Shared Sub Main()
        Dim ServicesToRun() As System.ServiceProcess.ServiceBase
        ServicesToRun = New System.ServiceProcess.ServiceBase() {New DalneNexScheduler}

        System.ServiceProcess.ServiceBase.Run(ServicesToRun)
    End Sub

    'Required by the Component Designer
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.ServiceName = "DalneNexScheduler"
    End Sub


    ''' <summary>
    ''' Starts the timer first, then runs the start-up helpers and cleanup synchronously; any
    ''' exception is rethrown so the service control manager sees the start fail.
    ''' </summary>
    Protected Overrides Sub OnStart(ByVal args() As String)

        Try

            'a timer with elapsed times of 8 seconds is initilized
            t = New Timers.Timer(8000)

            'when timer id elapsed, TimerFired function is called
            AddHandler t.Elapsed, AddressOf TimerFired

            'the timer is set to be enable so TimerFired will be called after every 8 seconds
            With t
                ' AutoReset keeps the timer periodic, while TimerFired's own Stop and Start calls
                ' keep one tick's work from running beside the next.
                .AutoReset = True
                .Enabled = True
                .Start()
            End With

            ' Resets the hourly update counter used by TimerFired.
            time = 0

            'Process for initializing the client
            client.StartInfo.FileName = "client"
            client.StartInfo.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
            client.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            client.StartInfo.UseShellExecute = False
            client.StartInfo.Arguments = "Initialize"

            'If there are no updates then start the client to check for updates
            If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "update\VersionUpdate.txt") = False Then
                ' The client runs with Initialize only when update\VersionUpdate.txt is absent,
                ' and OnStart blocks until it exits.
                client.Start()
                client.WaitForExit()
            End If

            'process for checking for updates every 3 minutes
            driveLetters.Add("PLACEHOLDER")


            update.StartInfo.FileName = "DalneNexUpdate"
            update.StartInfo.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
            update.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            update.StartInfo.UseShellExecute = False
            update.StartInfo.Arguments = "update"
            ' Starts the updater only if no DalneNexUpdate process is already running, so a second
            ' instance is not launched.
            If Process.GetProcessesByName("DalneNexUpdate").Length = 0 Then
                update.Start()
            End If

            ' Releases every mapping currently listed in driveLetters, running one unmap batch per
            ' entry.
            clearMappings()

            'Check if FileUpdate should be run
            'FileUpdate contains important updates

            If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "FileUpdate.exe") Then
                ' FileUpdate is run and waited for before its exe is deleted, because a running
                ' executable cannot be deleted.
                Dim proc As Process = New Process()
                proc.StartInfo.FileName = "FileUpdate"
                proc.StartInfo.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
                proc.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                proc.StartInfo.UseShellExecute = False
                proc.StartInfo.Arguments = ""
                proc.Start()
                proc.WaitForExit()
                My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & "FileUpdate.exe")
            End If

            'At the startup of the service check in the application folder
            'if there cmd files not deleted
            'Check if there are older versions from the same batch files
            ' then delete those batch files along with the shadow copy log files and cab files

            Dim folderInfo As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)

            ' Deletes leftover shadow*.CMD scripts from the application folder; each failure is
            ' ignored so one locked file does not stop the rest or abort start-up.
            Dim oldCmds As FileInfo() = folderInfo.GetFiles("shadow*.CMD", SearchOption.TopDirectoryOnly)
            For i = 0 To oldCmds.Length - 1
                If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & oldCmds(i).Name) Then
                    Try
                        My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & oldCmds(i).Name)
                    Catch ex As Exception

                    End Try
                End If
            Next


            ' Shadow logs are named "shadow" plus a job number plus ".txt"; for each one cleanup
            ' deletes the recorded shadow copy and the job's files.
            Dim oldShadow As FileInfo() = folderInfo.GetFiles("shadow*.txt", SearchOption.TopDirectoryOnly)
            For i = 0 To oldShadow.Length - 1
                If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & oldShadow(i).Name) Then
                    Try
                        ' Substring(6, 1) takes the single character after "shadow": "shadow7.txt"
                        ' gives "7", while "shadow12.txt" gives "1".
                        cleanup(oldShadow(i).Name.Substring(6, 1))
                    Catch ex As Exception

                    End Try
                End If
            Next

            ' Removes leftover cab files from the top folder only.
            Dim cabs As FileInfo() = folderInfo.GetFiles("*.cab", SearchOption.TopDirectoryOnly)
            For i = 0 To cabs.Length - 1
                If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & cabs(i).Name) Then
                    Try
                        My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & cabs(i).Name)
                    Catch ex As Exception

                    End Try
                End If
            Next
            ' Moves job logs into logs\; a move that fails, for example because the target already
            ' exists, is ignored.
            Dim jbtxts As FileInfo() = folderInfo.GetFiles("job #*.txt", SearchOption.TopDirectoryOnly)
            For i = 0 To jbtxts.Length - 1
                If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & jbtxts(i).Name) Then
                    Try
                        My.Computer.FileSystem.MoveFile(AppDomain.CurrentDomain.BaseDirectory & jbtxts(i).Name, (AppDomain.CurrentDomain.BaseDirectory & "logs\" & jbtxts(i).Name))
                    Catch ex As Exception
                    End Try
                End If
            Next

            ' Kills every rsync process and then removes var\run\rsyncd.pid, so
            ' serviceUpdateStatus starts with no daemon recorded.
            Dim pidList As Process() = Process.GetProcessesByName("rsync")

            For Each pid In pidList
                pid.Kill()
            Next

            If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "var\run\rsyncd.pid") Then
                My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & "var\run\rsyncd.pid")
            End If

        Catch ex As Exception

            ' Rethrowing makes OnStart fail, so the service does not report itself as started.
            Throw ex

        End Try

    End Sub

    ''' <summary>
    ''' Stops and disposes the timer; any exception, such as t being Nothing after a failed start,
    ''' is swallowed.
    ''' </summary>
    Protected Overrides Sub OnStop()

        Try

            If log IsNot Nothing Then log.WriteEntry("Service Stopping", EventLogEntryType.Information)
            t.Stop()
            t.Dispose()

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' On QuerySuspend, mappings are released and True lets the suspend go ahead; every other
    ''' status is passed to the base class and answered with False.
    ''' </summary>
    Protected Overrides Function OnPowerEvent(ByVal powerStatus As PowerBroadcastStatus) As Boolean

        Select Case powerStatus
            Case PowerBroadcastStatus.QuerySuspend
                clearMappings()
                Return True
            Case Else
                MyBase.OnPowerEvent(powerStatus)
        End Select

        Return False
    End Function
    ''' <summary>
    ''' Releases every recorded drive mapping before the base shutdown handling runs.
    ''' </summary>
    Protected Overrides Sub OnShutdown()

        clearMappings()

        MyBase.OnShutdown()
    End Sub

    ''' <summary>
    ''' One tick: hourly client update check, 3-minute updater run, staged updater replacement,
    ''' FileUpdate, the job work in Working, then removal of checkshadow.txt.
    ''' </summary>
    Private Sub TimerFired(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)

        ' The timer is stopped first so a long tick, which can wait on child processes, is not
        ' entered again while running.
        t.Stop()


        Try

            ' Adds this tick's 8 seconds to the running count.
            time = time + 8

            'Client check for updates every 1 hour
            If time >= 3600 Then
                time = 0
                client.StartInfo.Arguments = "checkupdate"
                ' Started without waiting, so the tick continues while the client checks for
                ' updates.
                client.Start()

            End If

            Dim time1 As Date
            time1 = TimeValue(Now)

            ' Both conditions hold only during seconds 0 to 8 of a minute divisible by 3, for
            ' example 10:21:05, so one or occasionally two ticks fall inside each 9-second window.
            If time1.Minute Mod 3 = 0 Then
                If time1.Second >= 0 And time1.Second <= 8 Then
                    ' The updater is started only while no DalneNexStartup process, and so no job
                    ' copy, is running.
                    If Process.GetProcessesByName("DalneNexStartup").Length = 0 Then update.Start()
                End If
            End If

            ' A staged updater in update\ overwrites the live DalneNexUpdate.exe and is then
            ' deleted so the copy happens once.
            If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "update\DalneNexUpdate.exe") Then
                File.Copy(AppDomain.CurrentDomain.BaseDirectory & "update\DalneNexUpdate.exe", AppDomain.CurrentDomain.BaseDirectory & "DalneNexUpdate.exe", True)
                My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & "update\DalneNexUpdate.exe")
            End If

            ' Same FileUpdate run-then-delete step as OnStart, so a FileUpdate.exe that arrives
            ' while the service runs is run on the next tick.
            If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "FileUpdate.exe") Then
                Dim proc As Process = New Process()
                proc.StartInfo.FileName = "FileUpdate"
                proc.StartInfo.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
                proc.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                proc.StartInfo.UseShellExecute = False
                proc.StartInfo.Arguments = ""
                proc.Start()
                proc.WaitForExit()
                My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & "FileUpdate.exe")
            End If


            ' Working reconciles job status and launches due jobs; it handles its own exceptions.
            Working()


            If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "checkshadow.txt") Then
                My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & "checkshadow.txt")
            End If
        Catch ex As Exception

            ' The timer is restarted both here and after the Try block, so it runs again whether
            ' or not the tick succeeded.
            t.Start()
        End Try
        t.Start()
    End Sub
    ''' <summary>
    ''' Returns "Active", "Expired" or "Corrupted" from License.xml: column 4 of the License table's
    ''' first row is decrypted and split on "#", and field 2 is read as a dd/MM/yyyy expiry date.
    ''' </summary>
    Private Function LicenseStatus() As String
        Dim status = "Expired"
        Dim licenseFile As String = (AppDomain.CurrentDomain.BaseDirectory & "License.xml")
        Dim salt As String = "LICENSE_FILE_KEY_PLACEHOLDER"
        Dim xmlLicense As New DataSet()
        Try
            xmlLicense.ReadXml(licenseFile)
            Dim fields() As String
            fields = Split(Crypto.Decrypt(xmlLicense.Tables("License").Rows(0)(4).ToString(), salt), "#")
            Dim CurrentDate As Date
            Dim LicenseDate As Date
            ' Today is rebuilt as dd/MM/yyyy text and parsed back, giving a date with no time part
            ' to compare against the expiry date.
            DateTime.TryParseExact(Today.Day.ToString("d2") + "/" + Today.Month.ToString("d2") + "/" + Today.Year.ToString("d4"), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, CurrentDate)
            DateTime.TryParseExact(fields(2), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, LicenseDate)
            ' A job is licensed only while today is strictly before the expiry date: with expiry
            ' 10/05/2030, 09/05/2030 is Active and 10/05/2030 is Expired. An unparsable expiry
            ' leaves LicenseDate at its minimum value, which also gives Expired.
            If Date.Compare(CurrentDate, LicenseDate) < 0 Then

                status = "Active"
            Else
                status = "Expired"
            End If
        Catch ex As Exception
            ' A missing file, a missing table or row, a failed decrypt or fewer than three fields
            ' all end up here.
            status = "Corrupted"
        End Try
        Return status
    End Function

    ''' <summary>
    ''' Splits a delimited line into exactly 19 fields (indices 0 to 18) using 1-based InStr and
    ''' Mid; text after the nineteenth delimiter is dropped. The line must hold at least 19 fields,
    ''' because after the last field the next Mid call gets a negative length and throws.
    ''' </summary>
    Private Function extractToArray(ByVal arrayA As String, ByVal space As String) As String()
        Dim array1(18) As String
        Dim i As Integer
        i = 0

        Dim currentSpaceLoc As Integer
        currentSpaceLoc = 1

        Dim nextSpaceLoc As Integer
        nextSpaceLoc = 1


        While i < 19
            ' InStr returns the 1-based position of the delimiter, so subtracting 1 gives the
            ' position of the field's last character, or -1 when no delimiter remains.
            nextSpaceLoc = InStr(currentSpaceLoc, arrayA, space) - 1
            If nextSpaceLoc = -1 Then
                nextSpaceLoc = arrayA.Length
                ' With no delimiter left, the rest of the line is the field and the scan position
                ' moves past the end of the line.
                array1(i) = Mid(arrayA, currentSpaceLoc, arrayA.Length + 1 - currentSpaceLoc)
            Else
                ' Example with "a|bc|d": the first field spans positions 1 to 1, giving "a", and
                ' the next field starts at 3, giving "bc".
                array1(i) = Mid(arrayA, currentSpaceLoc, nextSpaceLoc + 1 - currentSpaceLoc)
            End If
            ' Skips the delimiter: the next field starts two positions after the last character of
            ' this one.
            currentSpaceLoc = nextSpaceLoc + 2
            i = i + 1
        End While

        Return array1
    End Function


    ''' <summary>
    ''' Replaces every backslash with a forward slash, one character at a time, so "C:\Data\x"
    ''' becomes "C:/Data/x"; an empty input gives an empty string.
    ''' </summary>
    Private Function convertSlash(ByVal word As String) As String
        Dim array1(word.Length - 1) As String

        Dim i As Integer
        For i = 0 To word.Length - 1
            If String.Compare(word.Substring(i, 1), "\") = 0 Then
                array1(i) = "/"
            Else
                array1(i) = word.Substring(i, 1)
            End If
        Next


        Return String.Join("", array1)

    End Function

    ''' <summary>
    ''' Splits a dd/mm/yyyy date into day, month and year text, for example "05/11/2024" gives "05",
    ''' "11" and "2024". The third part runs to the end of the string, and input with fewer than
    ''' three parts makes Mid throw.
    ''' </summary>
    Private Function arrayDate(ByVal jobVal As String) As String()
        Dim dateJ(2) As String

        Dim currentSpaceLoc As Integer
        currentSpaceLoc = 1

        Dim nextSpaceLoc As Integer
        nextSpaceLoc = 1


        Dim i As Integer

        For i = 0 To 2
            nextSpaceLoc = InStr(currentSpaceLoc, jobVal, "/") - 1
            If nextSpaceLoc = -1 Then
                nextSpaceLoc = jobVal.Length
            End If
            dateJ(i) = Mid(jobVal, currentSpaceLoc, nextSpaceLoc + 1 - currentSpaceLoc)
            currentSpaceLoc = nextSpaceLoc + 2
        Next

        Return dateJ
    End Function

    ''' <summary>
    ''' Splits an hh:mm:ss time into up to three parts and stores "AM" or "PM" in index 3. If fewer
    ''' colons are present the loop stops early, so "14:30" gives "14", "30" and Nothing.
    ''' </summary>
    Private Function arrayTime(ByVal jobVal As String) As String()
        Dim timeJ(3) As String
        timeJ(3) = "AM"
        Dim currentSpaceLoc As Integer
        currentSpaceLoc = 1

        Dim nextSpaceLoc As Integer
        nextSpaceLoc = 1


        Dim i As Integer

        For i = 0 To 2
            nextSpaceLoc = InStr(currentSpaceLoc, jobVal, ":") - 1
            If nextSpaceLoc = -1 Then
                nextSpaceLoc = jobVal.Length
                timeJ(i) = Mid(jobVal, currentSpaceLoc, nextSpaceLoc + 1 - currentSpaceLoc)
                Exit For
            End If
            timeJ(i) = Mid(jobVal, currentSpaceLoc, nextSpaceLoc + 1 - currentSpaceLoc)
            currentSpaceLoc = nextSpaceLoc + 2
        Next
        ' The hour text is compared numerically with 12, so "14" sets "PM" and "09" leaves "AM".
        If timeJ(0) >= 12 Then timeJ(3) = "PM"

        Return timeJ
    End Function


    ''' <summary>
    ''' Compares the job's start date and time with now, field by field from year down to second,
    ''' the way dates are ordered; it returns True once the start moment has been reached. Example:
    ''' a start of 05/11/2024 14:30:00 seen at 14:29:59 that day stops at the minute test, 30 &gt;
    ''' 29, and returns False.
    ''' </summary>
    Private Function copyOrNot(ByVal jobDateArray As String(), ByVal jobTimeArray As String()) As Boolean
        'Comparing the start date and time of a job with the current time
        'The function returns with true if the job is to be started
        If Val(jobDateArray(2)) <> Year(Now) Then
            If Val(jobDateArray(2)) < Year(Now) Then
                copyOrNot = True
            Else
                copyOrNot = False
            End If
        ElseIf Val(jobDateArray(1)) <> Month(Now) Then
            If Val(jobDateArray(1)) < Month(Now) Then
                copyOrNot = True
            Else
                copyOrNot = False
            End If
        ElseIf Val(jobDateArray(0)) <> Day(Now) Then
            If Val(jobDateArray(0)) < Day(Now) Then
                copyOrNot = True
            Else
                copyOrNot = False
            End If
        ElseIf Val(jobTimeArray(0)) <> Hour(Now) Then

            If Val(jobTimeArray(0)) < Hour(Now) Then
                copyOrNot = True
            Else
                copyOrNot = False
            End If
        ElseIf Val(jobTimeArray(1)) <> Minute(Now) Then
            If Val(jobTimeArray(1)) < Minute(Now) Then
                copyOrNot = True
            Else
                copyOrNot = False
            End If
        ElseIf Val(jobTimeArray(2)) <= Second(Now) Then
            copyOrNot = True
        Else
            copyOrNot = False
        End If



    End Function
    ''' <summary>
    ''' Picks the num-th (0-based) free drive letter, records it for jobNo in driveLetters and
    ''' returns it. Free letters are a to y minus every existing drive letter and every letter
    ''' already held by a job. Example: with drives C and D and no jobs, num 1 gives "b" and num 2
    ''' gives "e". Throws ApplicationException when the free list has num or fewer entries.
    ''' </summary>
    Public Function findFreeLetter(ByVal num As Integer, jobNo As String) As String
        Dim letter As String

        'create string collectoion object STC
        Dim freeLetters As Specialized.StringCollection = New Specialized.StringCollection()

        Dim chrI As Short = Convert.ToInt16("a"c)
        Dim chrE As Integer = Convert.ToInt16("z"c)
        'Fill the string collection with the letters of the alphabet
        Dim i As Integer
        ' The loop stops at chrE - 1, so "z" is never offered.
        For i = chrI To chrE - 1
            Dim counter As Char
            counter = ChrW(i)

            freeLetters.Add(counter.ToString())
        Next

        'Remove the letters that are being used by other devices
        For Each drive As IO.DriveInfo In IO.DriveInfo.GetDrives

            ' DriveInfo names look like "C:\", so the first character, lowercased, is removed from
            ' the free list.
            freeLetters.Remove(drive.Name.Substring(0, 1).ToLower())
        Next

        'Remove the lettes that are being used by other jobs
        Dim iter As Specialized.StringEnumerator
        iter = driveLetters.GetEnumerator()
        Do While iter.MoveNext()

            ' The last character of each entry is its letter, so letters reserved by any job, even
            ' ones not yet mapped, are skipped.
            freeLetters.Remove(iter.Current.Substring(iter.Current.Length - 1))

        Loop

        'Check if enough letters to use are available
        If freeLetters.Count > num Then
            'if yes, add the selected drive letter to the list to keep a track of the letter in use
            driveLetters.Add(jobNo + freeLetters(num))
            letter = freeLetters(num)
            'return the letter
        Else
            'if no, throw an exception
            Throw New ApplicationException("No available drive letters available.")
        End If
        Return letter

    End Function
    ''' <summary>
    ''' Doubles the first percent sign of a line: InStr gives its 1-based position p, and inserting
    ''' at 0-based index p puts the new sign right after it, so "a%b" becomes "a%%b"; later percent
    ''' signs are left as they are.
    ''' </summary>
    Public Function AppendPercentageSign(ByVal line As String) As String
        Dim percentageSign = "%"
        If InStr(line, percentageSign) <> 0 Then
            line = line.Insert(InStr(line, percentageSign), percentageSign) ' Add % to path
        End If

        Return line
    End Function
    ''' <summary>
    ''' Removes a job's drive mapping with a generated unmap batch (net use delete plus dosdev
    ''' removal), deletes the batch, and drops the job's entry from driveLetters. Returns False,
    ''' with the entry still recorded, when writing or running the batch throws.
    ''' </summary>
    Public Function removeMapping(ByVal letterDrive As String, ByVal jobNo As String) As Boolean

        ' Built in the same form findFreeLetter records, job number then lowercase letter, so the
        ' Remove call below finds the entry.
        Dim str As String = jobNo & letterDrive.ToLower()
        Try
            'Remove Mapping

            File.WriteAllText(AppDomain.CurrentDomain.BaseDirectory & "unmap" & letterDrive & ".bat", "net use " & letterDrive & ": /y /delete" & vbCrLf & "dosdev -r -d " & letterDrive & ":")

            Dim unmap As Process = New Process()
            unmap.StartInfo.FileName = "unmap" & letterDrive & ".bat"
            unmap.StartInfo.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
            unmap.StartInfo.Arguments = ""
            unmap.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            unmap.Start()
            ' Waiting keeps the batch file from being deleted while it is still running.
            unmap.WaitForExit()
        Catch ex As Exception
            Return False
        End Try

        If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "unmap" & letterDrive & ".bat") Then
            My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & "unmap" & letterDrive & ".bat")
        End If

        driveLetters.Remove(str)
        Return True
    End Function

    ''' <summary>
    ''' Deletes a job's volume shadow copy and its working files. The shadow set ID is read from
    ''' shadow&lt;job&gt;.txt, and the marker found selects diskshadow or alphashadow for the
    ''' deletion. The log, delete script, cab, sync, directory, credential and CMD files of the job
    ''' are then removed. Any exception returns False and leaves the remaining files in place.
    ''' </summary>
    Public Function cleanup(ByVal jobNo As String) As Boolean
        Dim log As IO.StreamReader
        Dim command As String
        Dim shadowErrorCheck = ""


        Try
            If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "shadow" & jobNo & ".txt") Then

                log = New IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & "shadow" & jobNo & ".txt")
                Dim shadowID As String = ""
                Do While log.Peek <> -1

                    Dim currentLine As String = log.ReadLine

                    ' Only the first line holding either marker is used; the ID is everything from
                    ' its first "{" to the end of the line, so "SNAPSHOT ID = {abc}" gives
                    ' "{abc}".
                    If InStr(currentLine, "Contents of shadow copy set ID:") <> 0 Then
                        shadowID = currentLine.Substring(InStr(currentLine, "{") - 1)
                        shadowErrorCheck = "MicrosoftVSS"
                        Exit Do
                    ElseIf InStr(currentLine, "SNAPSHOT ID = ") <> 0 Then
                        shadowID = currentLine.Substring(InStr(currentLine, "{") - 1)
                        shadowErrorCheck = "AlphaVSS"

                        Exit Do
                    End If
                Loop

                ' The log is closed before the deletion steps below remove it.
                log.Close()

                'Delete Shadow copy

                If shadowErrorCheck = "AlphaVSS" Then
                    Dim deleteCmd2 As Process = New Process()
                    command = "delete /sid:" & shadowID
                    deleteCmd2.StartInfo.FileName = "alphashadow"
                    deleteCmd2.StartInfo.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
                    deleteCmd2.StartInfo.Arguments = (command)
                    deleteCmd2.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                    deleteCmd2.Start()
                    deleteCmd2.WaitForExit()


                ElseIf shadowErrorCheck = "MicrosoftVSS" Then

                    ' diskshadow runs in script mode with -s, so a one-off script holding reset
                    ' and delete shadows set is written first and removed below.
                    IO.File.WriteAllText(AppDomain.CurrentDomain.BaseDirectory & "shadow-delete" & jobNo & ".txt", ("#DiskShadow delete file" & vbCrLf & "reset" & vbCrLf & "delete shadows set " + shadowID + vbCrLf & "#End of script"))

                    Dim deleteCmd As Process = New Process()
                    command = "-s shadow-delete" & jobNo & ".txt"
                    deleteCmd.StartInfo.FileName = "diskshadow"
                    deleteCmd.StartInfo.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
                    deleteCmd.StartInfo.Arguments = (command)
                    deleteCmd.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                    deleteCmd.Start()
                    deleteCmd.WaitForExit()

                End If

            End If

            ' These deletions run whether or not a shadow log existed.
            If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "shadow" & jobNo & ".txt") Then
                My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & "shadow" & jobNo & ".txt")
            End If

            If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "shadow-delete" & jobNo & ".txt") Then
                My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & "shadow-delete" & jobNo & ".txt")
            End If

            If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "shadowcopy" & jobNo & ".cab") Then
                My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & "shadowcopy" & jobNo & ".cab")
            End If
            If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "sync" & jobNo) Then
                My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & "sync" & jobNo)
            End If
            If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "directory" & jobNo) Then
                My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & "directory" & jobNo)
            End If
            ' DalneNex<job> is the plain-text rsync password file setupProcess writes for Rsync
            ' Server jobs.
            If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "DalneNex" & jobNo) Then
                My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & "DalneNex" & jobNo)
            End If

            If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "shadow" & jobNo & ".CMD") Then
                My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & "shadow" & jobNo & ".CMD")
            End If
            If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "job #*.CMD") Then
                My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & "shadow" & jobNo & ".CMD")
            End If


        Catch
            Return False
        End Try

        Return True


    End Function

    ''' <summary>
    ''' Releases every recorded mapping. Entries are copied to a separate collection first, because
    ''' removeMapping removes entries from driveLetters and an enumerator over the collection being
    ''' changed would become invalid. Each entry is split with the last character as the letter and
    ''' the rest as the job number, so "12k" calls removeMapping("k", "12"). Always returns True.
    ''' </summary>
    Public Function clearMappings() As Boolean
        Dim iter As Specialized.StringEnumerator
        Dim mapped As New Specialized.StringCollection
        mapped.AddRange(driveLetters.Cast(Of String).ToArray())
        iter = mapped.GetEnumerator()
        Do While iter.MoveNext()

            removeMapping(iter.Current.Substring(iter.Current.Length - 1), iter.Current.Substring(0, iter.Current.Length - 1))

        Loop
        Return True
    End Function
    ''' <summary>
    ''' Keeps mappings of jobs still listed in pid.txt and releases the rest, running cleanup for
    ''' each released job. pidList lines are "job pid"; only the first pidNum lines are read.
    ''' </summary>
    Public Function checkMappings(ByVal jobList As String(), ByVal pidList As String(), ByVal pidNum As Integer) As Boolean

        Dim actualList As New Specialized.StringCollection

        Try

            Dim iter As Specialized.StringEnumerator
            iter = driveLetters.GetEnumerator()
            Do While iter.MoveNext()

                actualList.Add(iter.Current)
            Loop


            Dim i As Integer
            For i = 0 To pidNum - 1
                Dim j As Integer
                For j = 0 To driveLetters.Count - 1
                    ' Matching uses only the first two characters: a pid line whose second
                    ' character is a space (a one-digit job) keeps every entry starting with that
                    ' digit, so "1 345" keeps both "1k" and "12m", while "12 345" keeps only
                    ' entries starting with "12".
                    If String.Compare(pidList(i).Substring(0, 1), driveLetters(j).Substring(0, 1)) = 0 Then
                        If String.Compare(pidList(i).Substring(1, 1), " ") = 0 Then
                            actualList.Remove(driveLetters(j))
                        Else
                            If String.Compare(pidList(i).Substring(1, 1), driveLetters(j).Substring(1, 1)) = 0 Then
                                actualList.Remove(driveLetters(j))
                            End If
                        End If

                    End If
                Next j
            Next i

            For i = 0 To actualList.Count - 1
                ' A length of 3 means a two-digit job number plus letter, so "12k" releases letter
                ' "k" for job "12"; any other length is read as one digit plus letter.
                If actualList(i).Length = 3 Then
                    removeMapping(actualList(i).Substring(2, 1), actualList(i).Substring(0, 2))
                    cleanup(actualList(i).Substring(0, 2))
                Else
                    removeMapping(actualList(i).Substring(1, 1), actualList(i).Substring(0, 1))
                    cleanup(actualList(i).Substring(0, 1))
                End If
            Next i

        Catch
            Return False
        End Try

        Return True
    End Function
    ''' <summary>
    ''' Replaces each space with \040, the octal escape fstab uses for a space, so "My Docs" becomes
    ''' "My\040Docs".
    ''' </summary>
    Private Function convertSpaces(ByVal line As String) As String
        Dim array1(line.Length - 1) As String

        Dim i As Integer
        For i = 0 To line.Length - 1
            If String.Compare(line.Substring(i, 1), " ") = 0 Then
                array1(i) = "\040"
            Else
                array1(i) = line.Substring(i, 1)
            End If
        Next

        Return String.Join("", array1)
    End Function

    ''' <summary>
    ''' True when the folder holds no files directly inside it; subfolders are ignored, and a
    ''' missing folder makes GetFiles throw.
    ''' </summary>
    Private Function detectEmptyFolder(ByVal filePath As String) As Boolean
        If IO.Directory.GetFiles(filePath).Length = 0 Then
            Return True
        Else

            Return False
        End If
    End Function
    ''' <summary>
    ''' Prepares one job launch from its 19 fields and returns the id of the DalneNexStartup process
    ''' it starts. Fields used: 0 job number, 4 source, 5 destination, 9 destination type, 10 user,
    ''' 11 encrypted password, 16 and 17 extra values. The sync&lt;job&gt; and directory&lt;job&gt;
    ''' files it writes, and the pid it returns, are what DalneNexStartup and readProcessID work
    ''' from.
    ''' </summary>
    Private Function setupProcess(ByVal job() As String) As String

        Dim txtFile1 As String
        Dim option1 As String
        Dim option2 As String = job(17)

        Dim option3 As String = job(18)
        Dim sourceSync As String
        Dim destination As String

        Dim origPath As String
        Dim newPath As String
        Dim argCopy As String

        Dim freeLetter As String

        ' Environment variables in the source, such as %USERPROFILE%, are expanded before
        ' backslashes become forward slashes.
        sourceSync = convertSlash(Environment.ExpandEnvironmentVariables(job(4)))
        destination = convertSlash(job(5))
        Dim copyProcess As Process = New Process()

        option1 = "" 'Default for source rsync folder
        origPath = sourceSync
        ' Default Cygwin-style destination: "D:/Backup/x" becomes "/cygdrive/D/Backup/x", skipping
        ' the three-character "D:/" prefix; the drive letter keeps its case.
        newPath = "/cygdrive/" & destination.Substring(0, 1) & "/" & destination.Substring(3)
        txtFile1 = "" 'Default password file name for duration rsync folder
        freeLetter = "NA"

        ' Reserves a letter for the job in driveLetters even though the returned letter is not
        ' used; the reservation lasts until the job's mapping is released.
        findFreeLetter(2, job(0))

        ' Appends a mount line that maps the destination, with spaces escaped, to /filepath<job>
        ' in the Cygwin fstab.
        Dim writeFstab As New IO.StreamWriter((AppDomain.CurrentDomain.BaseDirectory & "etc\fstab"), True)
        writeFstab.WriteLine(convertSpaces(destination) & " /filepath" & job(0) & " cygdrive ntfs noacl,posix=0 0 0")
        writeFstab.Close()

        Select Case job(9)
            Case "Service"

                option1 = "" 'Option deleted from new rsyncd.conf
                origPath = "NA"
                newPath = "NA"


                ' Service jobs only rewrite rsyncd.conf: the whole file (up to 101 lines) is read,
                ' line index 1 is replaced with a log file path named by today's date, and the
                ' lines are written back.
                Dim rsyncdreader As New IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & "etc\rsyncd.conf")
                Dim line As String
                Dim array(100) As String
                Dim count = 0

                While rsyncdreader.Peek <> -1
                    line = rsyncdreader.ReadLine
                    array(count) = line
                    count = count + 1
                End While
                rsyncdreader.Close()

                ' editDate gives ddMMyyyy, so on 5 November 2024 the line reads "log file =
                ' /var/log/05112024.log".
                array(1) = "log file = /var/log/" + editDate(DateValue(Now)) + ".log"

                Dim rsyncdwriter As New IO.StreamWriter(AppDomain.CurrentDomain.BaseDirectory & "etc\rsyncd.conf")
                Dim j As Integer
                For j = 0 To count - 1
                    rsyncdwriter.WriteLine(array(j))
                Next j

                rsyncdwriter.Close()
            Case "Rsync Server"
                newPath = """rsync://" & job(10) & "@" & destination & """"

                txtFile1 = "DalneNex"
                'Create Credential File
                File.WriteAllText((AppDomain.CurrentDomain.BaseDirectory & txtFile1 & job(0)), Crypto.Decrypt(job(11), Environment.MachineName))
                'Create Credential File end

                option1 = "--password-file=" + txtFile1 & job(0)

            Case "Network Folder"

                'Network share with no credentials or that does not needs password input
                ' No mapping is required so the network path is assigned to rsync destination
                If job(10) = "" Then
                    ' Without a user name the share path itself, in quotes, is the rsync
                    ' destination.
                    newPath = """" & destination & """"
                Else
                    'Network share with credentials require mapping before it can be accessed
                    freeLetter = findFreeLetter(1, job(0))

                    'Map the network share to the free drive letter
                    Dim mapCmd As Process = New Process()
                    mapCmd.StartInfo.FileName = "net"
                    mapCmd.StartInfo.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
                    ' Each value is quoted with QuoteArgument so spaces or quotes in the share,
                    ' password or user cannot split the net use arguments.
                    mapCmd.StartInfo.Arguments = "use " & freeLetter & ": " & QuoteArgument(job(5)) & " " & QuoteArgument(Crypto.Decrypt(job(11), Environment.MachineName)) & " /USER:" & QuoteArgument(job(10))
                    mapCmd.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                    mapCmd.Start()
                    mapCmd.WaitForExit()

                    ' rsync then writes through the mapped letter, for example /cygdrive/f/.
                    newPath = "/cygdrive/" & freeLetter & "/"
                End If

                option1 = ""

            Case "Local Folder"

                option1 = "" 'Default for source rsync folder

                ' Local, USB and virtual machine jobs each reserve a further letter at index 3 of
                ' the free list, on top of the one reserved above.
                findFreeLetter(3, job(0))

            Case "USB Device"

                option1 = "" 'Default for source rsync folder

                findFreeLetter(3, job(0))

            Case "Virtual Machine"
                option1 = "" 'Default for source rsync folder

                findFreeLetter(3, job(0))


        End Select

        ' Log name built as "Job #<job> <ddMMyyyy> <HHmmss>.txt", for example "Job #12 05112024
        ' 143000.txt"; the job number text is used as the logN index.
        logN(job(0)) = ("Job #" & job(0)) & " " & editDate(DateValue(Now)) & " " & editTime(TimeValue(Now)) & ".txt"

        'UPDATE SYNC FILE

        argCopy = option1 + " -rltDvz --stats --human-readable --no-p --chmod=ugo=rwX " & option2 & " --progress --bwlimit=10000 -4 " & """--log-file=" & logN(job(0)) & """ --delete "

        ' sync<job> gets five lines appended: rsync arguments, source, destination, log name and
        ' field 16.
        My.Computer.FileSystem.WriteAllText(AppDomain.CurrentDomain.BaseDirectory & "sync" & job(0), argCopy + vbCrLf + origPath + vbCrLf + newPath + vbCrLf + logN(job(0)) + vbCrLf + job(16), True)
        My.Computer.FileSystem.WriteAllText(AppDomain.CurrentDomain.BaseDirectory & "directory" & job(0), (Environment.ExpandEnvironmentVariables(job(4)) + vbCrLf + job(5)), True)


        'CREATE DUPLICATE COPY FILE

        Dim duplicateCopy As New Process()
        ' Arguments look like "12 12-duration DalneNex12" for Rsync Server jobs and "12
        ' 12-duration 12" otherwise, since txtFile1 is empty then.
        Dim CMD As String = job(0) & " " & job(0) & "-duration " & txtFile1 & job(0)
        duplicateCopy.StartInfo.FileName = "DalneNexStartup"
        duplicateCopy.StartInfo.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
        duplicateCopy.StartInfo.Arguments = (CMD)
        duplicateCopy.StartInfo.WindowStyle = ProcessWindowStyle.Hidden

        Try
            ' A failed Start is swallowed here, but reading Id afterwards then throws because no
            ' process is attached, so the failure reaches Working's handler.
            duplicateCopy.Start()
        Catch ex As Exception

        End Try

        'Adds the job number in the pid list along with the process number of the duplicate copy processes

        Return duplicateCopy.Id.ToString


    End Function
    ''' <summary>
    ''' Wraps a value in double quotes using the Windows command-line escaping rules: backslashes
    ''' are doubled only before a quote or the closing quote, and embedded quotes get a backslash.
    ''' Examples: a"b becomes "a\"b", C:\dir\ becomes "C:\dir\\", and Nothing becomes "".
    ''' </summary>
    Private Function QuoteArgument(ByVal value As String) As String
        If value Is Nothing Then value = ""
        Dim sb As New System.Text.StringBuilder("""")
        Dim backslashes As Integer = 0
        For Each c As Char In value
            ' Backslashes are only counted here, because how many to write depends on what follows
            ' them.
            If c = "\"c Then
                backslashes += 1
            ElseIf c = """"c Then
                ' A run of n backslashes before a quote becomes 2n + 1 backslashes, so the run
                ' survives and the quote is read as a literal character.
                sb.Append("\"c, backslashes * 2 + 1)
                sb.Append(c)
                backslashes = 0
            Else
                ' Before an ordinary character backslashes need no escaping, so the run is written
                ' as it was.
                sb.Append("\"c, backslashes)
                sb.Append(c)
                backslashes = 0
            End If
        Next
        ' Trailing backslashes are doubled so the last one does not escape the closing quote.
        sb.Append("\"c, backslashes * 2)
        sb.Append(""""c)
        Return sb.ToString()
    End Function
    ''' <summary>
    ''' Sums the byte lengths of a folder's files, and of all subfolders when bRecursive is set; any
    ''' exception returns 0. readProcessID divides destination size by source size to get a job's
    ''' percent complete.
    ''' </summary>
    Private Function DirectorySize(ByVal sPath As String, ByVal bRecursive As Boolean) As Long
        Dim lSize As Long, lLen As Long, lCount As Long
        Dim oDirs As IO.DirectoryInfo, oDir As IO.DirectoryInfo
        Dim oFiles As IO.FileInfo(), oFile As IO.FileInfo

        Try
            oDirs = New IO.DirectoryInfo(sPath)
            oFiles = oDirs.GetFiles()
            For Each oFile In oFiles
                lLen = oFile.Length
                lSize = lSize + lLen
            Next oFile

            If bRecursive Then
                For Each oDir In oDirs.GetDirectories()
                    lSize = lSize + DirectorySize(oDir.FullName, True)
                    lCount += 1
                Next oDir
            End If

            Return lSize

        Catch ex As IO.FileNotFoundException

        Catch ex As Exception
            Return 0
        End Try

    End Function
    ''' <summary>
    ''' Day and month are zero-padded, so 5 November 2024 becomes "05112024".
    ''' </summary>
    Private Function editDate(ByVal currentDate As Date) As String
        Return currentDate.Day.ToString("00") + currentDate.Month.ToString("00") + currentDate.Year.ToString
    End Function

    ''' <summary>
    ''' Zero-padded 24-hour time, so 14:30:05 becomes "143005".
    ''' </summary>
    Private Function editTime(ByVal currentTime As Date) As String
        Return currentTime.Hour.ToString("00") + currentTime.Minute.ToString("00") + currentTime.Second.ToString("00")
    End Function

    ''' <summary>
    ''' Matches pid.txt ("job pid" lines) with live DalneNexStartup processes and rewrites jobs.txt
    ''' and pid.txt to match. Jobs whose process is alive stay Running and keep their pid line;
    ''' finished jobs become Idle, their mappings are released, an email is sent with their log and
    ''' their percent complete is updated. Returns 1 when pid.txt had lines and 0 otherwise.
    ''' </summary>
    Private Function readProcessID() As Integer

        ' An empty pid.txt is created so the reader below can open it on first run.
        If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "pid.txt") = False Then
            My.Computer.FileSystem.WriteAllText(AppDomain.CurrentDomain.BaseDirectory & "pid.txt", "", False)
        End If
        Dim pidReader As IO.StreamReader
        Dim jobsReader As IO.StreamReader

        Dim pidWriter As IO.StreamWriter
        Try

            pidReader = New IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & "pid.txt")

            Dim count As Integer
            count = 0

            Dim pidArray(100) As String

            Do While pidReader.Peek() <> -1
                pidArray(count) = pidReader.ReadLine
                count = count + 1
            Loop


            pidReader.Close()

            If count <> 0 Then


                'Remove a job detail that is complete


                jobsReader = New IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & "jobs.txt")


                Dim jobArr(100) As String
                Dim jobNos(100) As Integer
                Dim line As String
                Dim p As Integer
                p = 0

                Do While jobsReader.Peek() <> -1
                    line = jobsReader.ReadLine
                    ' A job number is the text before the first "|"; a line without a numeric
                    ' prefix makes Integer.Parse throw.
                    jobNos(p) = Integer.Parse(Mid(line, 1, InStr(1, line, "|") - 1))
                    jobArr(p) = line
                    p = p + 1
                Loop

                jobsReader.Close()

                ' Drive mappings of jobs missing from pid.txt are released before statuses are
                ' rewritten.
                checkMappings(jobArr, pidArray, count)


                Try
                    ' Check if jobs are running and update the rsyc % complete
                    Dim pidlist As Process() = Process.GetProcessesByName("DalneNexStartup")

                    ' pid.txt is deleted and rebuilt below from only the entries whose process is
                    ' still alive.
                    If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "pid.txt") = True Then
                        My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & "pid.txt")
                    End If

                    If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "pid.txt") = False Then

                        'Clear the entire jobs files
                        pidWriter = My.Computer.FileSystem.OpenTextFileWriter(AppDomain.CurrentDomain.BaseDirectory & "jobs.txt", False)
                        ' Opening without append and closing at once empties jobs.txt, which is
                        ' then rebuilt one job per line.
                        pidWriter.Close()

                        Dim i, j As Integer


                        For i = 0 To p - 1

                            Dim array1() As String
                            array1 = extractToArray(jobArr(i), "|")
                            ' Every job starts as Idle and becomes Running only when its recorded
                            ' pid is found alive.
                            array1(7) = "Idle"


                            Try
                                For j = 0 To count - 1
                                    ' A pid line belongs to this job when the number before its
                                    ' first space equals the job number.
                                    If Integer.Parse(Mid(pidArray(j), 1, InStr(1, pidArray(j), " ") - 1)) = jobNos(i) Then


                                        Dim x As Integer
                                        For x = 0 To pidlist.Length - 1
                                            ' The pid after the space must equal the id of a live
                                            ' DalneNexStartup process for the job to stay Running.
                                            If pidlist(x).Id = Integer.Parse(Mid(pidArray(j), InStr(1, pidArray(j), " ") + 1)) Then
                                                array1(7) = "Running"
                                                My.Computer.FileSystem.WriteAllText(AppDomain.CurrentDomain.BaseDirectory & "pid.txt", array1(0) & " " & pidlist(x).Id & vbCrLf, True)
                                                ' Jumps past the email and percent steps to write
                                                ' the job line as Running.
                                                GoTo nextstep
                                            End If
                                        Next x

                                        'SEND EMAIL

                                        If array1(7) = "Idle" Then

                                            Try
                                                Dim mail As New Email
                                                ' Reached only for a job with a pid.txt entry and no
                                                ' live process, meaning its run has finished; mail
                                                ' failures are ignored.
                                                mail.readConfig((jobNos(i)))

                                                mail.sendmail(logN(jobNos(i)))
                                            Catch ex As Exception

                                            End Try

                                        End If


                                        ' update percentComplete

                                        If array1(15) = "True" Then

                                            ' Percent complete is destination size over source
                                            ' size, so 300 MB copied of a 1200 MB source gives
                                            ' "25%".
                                            array1(14) = (Int(DirectorySize(array1(5), True) / DirectorySize(array1(4), True) * 100)).ToString + "%"

                                        End If

                                    End If
                                Next j
                            Catch ex As Exception

                            End Try

nextstep:
                            ' The writer is reopened in append mode for each job line and closed
                            ' straight after.
                            pidWriter = New IO.StreamWriter(AppDomain.CurrentDomain.BaseDirectory & "jobs.txt", True)
                            pidWriter.WriteLine(String.Join("|", array1))
                            pidWriter.Close()


                        Next

                    End If

                Catch ex As Exception
                    ' On any failure the original jobs.txt and pid.txt lines read at the start are
                    ' written back.
                    pidWriter.Close()


                    pidWriter = My.Computer.FileSystem.OpenTextFileWriter(AppDomain.CurrentDomain.BaseDirectory & "jobs.txt", False)
                    pidWriter.Close()

                    pidWriter = New IO.StreamWriter(AppDomain.CurrentDomain.BaseDirectory & "jobs.txt", True)
                    Dim v As Integer

                    For v = 0 To p - 1
                        pidWriter.WriteLine(jobArr(v))
                    Next v


                    pidWriter.Close()

                    pidWriter = My.Computer.FileSystem.OpenTextFileWriter(AppDomain.CurrentDomain.BaseDirectory & "pid.txt", False)
                    pidWriter.Close()

                    pidWriter = New IO.StreamWriter(AppDomain.CurrentDomain.BaseDirectory & "pid.txt", True)
                    Dim w As Integer
                    For w = 0 To count - 1
                        pidWriter.WriteLine(pidArray(w))
                    Next w
                    pidWriter.Close()

                End Try


                ' Service job statuses depend on the rsync daemon rather than pid.txt, so they are
                ' corrected after the rewrite.
                serviceUpdateStatus()

                readProcessID = 1
            Else

                ' With no pid lines every job is marked Idle and all recorded mappings are
                ' released.
                jobsReader = New IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & "jobs.txt")

                Dim line As String
                Dim jobArr(100) As String
                Dim jobNos(100) As Integer
                Dim p As Integer
                p = 0
                Do While jobsReader.Peek() <> -1

                    line = jobsReader.ReadLine

                    jobNos(p) = Integer.Parse(Mid(line, 1, InStr(1, line, "|") - 1))
                    jobArr(p) = line
                    p = p + 1
                Loop
                jobsReader.Close()

                checkMappings(jobArr, pidArray, count)


                pidWriter = My.Computer.FileSystem.OpenTextFileWriter(AppDomain.CurrentDomain.BaseDirectory & "jobs.txt", False)
                pidWriter.Close()

                pidWriter = New IO.StreamWriter(AppDomain.CurrentDomain.BaseDirectory & "jobs.txt", True)

                Dim i As Integer


                For i = 0 To p - 1

                    Dim array1() As String
                    array1 = extractToArray(jobArr(i), "|")
                    array1(7) = "Idle"

                    pidWriter.WriteLine(String.Join("|", array1))

                Next

                pidWriter.Close()

                serviceUpdateStatus()

                readProcessID = 0
            End If
        Catch ex As Exception
            pidReader.Close()
            jobsReader.Close()
            pidWriter.Close()

        End Try

    End Function

    ''' <summary>
    ''' Sets the status of Service jobs from the rsync daemon: Running when a live rsync process has
    ''' the id read from the first line of var\run\rsyncd.pid, otherwise Idle with the stale pid
    ''' file removed. Other jobs are written back with their 19 fields from extractToArray. On
    ''' failure the original lines are restored.
    ''' </summary>
    Private Function serviceUpdateStatus() As Boolean

        Dim jobsReader As New IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & "jobs.txt")

        Dim jobsWriter As IO.StreamWriter
        Dim line As String
        Dim jobArr(100) As String
        Dim jobNos(100) As Integer
        Dim p As Integer
        p = 0
        Do While jobsReader.Peek() <> -1

            line = jobsReader.ReadLine

            jobNos(p) = Integer.Parse(Mid(line, 1, InStr(1, line, "|") - 1))
            jobArr(p) = line
            p = p + 1
        Loop
        jobsReader.Close()
        Try
            jobsWriter = My.Computer.FileSystem.OpenTextFileWriter(AppDomain.CurrentDomain.BaseDirectory & "jobs.txt", False)
            jobsWriter.Close()

            jobsWriter = New IO.StreamWriter(AppDomain.CurrentDomain.BaseDirectory & "jobs.txt", True)
            Dim array() As String
            ' Without rsyncd.pid this stays "0", which no rsync process id matches, so Service
            ' jobs become Idle.
            Dim port As String = "0"
            If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "var\run\rsyncd.pid") Then
                jobsReader = New IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & "var\run\rsyncd.pid")
                port = jobsReader.ReadLine
                jobsReader.Close()
            End If

            Dim rsyncRunning As Boolean = False

            Dim pidList As Process() = Process.GetProcessesByName("rsync")
            For Each pid In pidList

                If pid.Id = Integer.Parse(port) Then
                    rsyncRunning = True
                    Exit For
                End If
            Next


            Dim i As Integer

            For i = 0 To p - 1

                array = extractToArray(jobArr(i), "|")
                If array(9) = "Service" And rsyncRunning = True Then
                    array(7) = "Running"
                ElseIf array(9) = "Service" Then
                    array(7) = "Idle"
                    If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "var\run\rsyncd.pid") Then
                        My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & "var\run\rsyncd.pid")
                    End If
                End If
                jobsWriter.WriteLine(String.Join("|", array))
            Next i

            jobsWriter.Close()

        Catch ex As Exception

            jobsWriter.Close()

            jobsWriter = My.Computer.FileSystem.OpenTextFileWriter(AppDomain.CurrentDomain.BaseDirectory & "jobs.txt", False)
            jobsWriter.Close()
            jobsWriter = New IO.StreamWriter(AppDomain.CurrentDomain.BaseDirectory & "jobs.txt", True)

            Dim v As Integer
            For v = 0 To p - 1
                jobsWriter.WriteLine(jobArr(v))
            Next v

            jobsWriter.Close()

        End Try

    End Function

    ''' <summary>
    ''' Decides whether the schedule fires on this tick from the job's start date and time. Windows
    ''' span 9 seconds against 8-second ticks, so a tick normally lands inside each one. Unknown
    ''' schedules never fire, and continuous always does.
    ''' </summary>
    Private Function checkFreq(ByVal schedule As String, ByVal dateJ As String(), ByVal timeJ As String()) As Boolean
        schedule = LCase(schedule)
        Select Case schedule
            Case "once"
                If (DateSerial(CType(dateJ(2), Integer), CType(dateJ(1), Integer), CType(dateJ(0), Integer)) = DateSerial(Date.Now.Year, Date.Now.Month, Date.Now.Day)) Then
                    ' The seconds from start time to now must be under 8; a start still ahead of
                    ' now also passes here, but Working also needs copyOrNot, leaving seconds 0 to
                    ' 7 after the start. Example: start 14:30:00 fires at 14:30:05 but not at
                    ' 14:30:09.
                    If DateDiff(DateInterval.Second, TimeSerial(CInt(timeJ(0)), CInt(timeJ(1)), CInt(timeJ(2))), TimeSerial(Date.Now.Hour, Date.Now.Minute, Date.Now.Second)) < 8 Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Return False
                End If
            Case "hourly"
                ' Fires every hour during the start minute, from the start second to 8 seconds
                ' after it: a start of 30:10 fires from xx:30:10 to xx:30:18.
                If Val(timeJ(1)) = Minute(Now) And Second(Now) >= Val(timeJ(2)) And Second(Now) <= Val(timeJ(2)) + 8 Then
                    Return True
                Else
                    Return False
                End If

            Case "daily"
                ' Daily is the hourly window limited to the start hour; weekly and monthly narrow
                ' daily further by weekday or day of month.
                If checkFreq("hourly", dateJ, timeJ) And Val(timeJ(0)) = Hour(Now) Then
                    Return True
                Else
                    Return False
                End If

            Case "weekly"
                If checkFreq("daily", dateJ, timeJ) And Weekday(Now, FirstDayOfWeek.Sunday) = Weekday(DateSerial(CInt(dateJ(2)), CInt(dateJ(1)), CInt(dateJ(0))), FirstDayOfWeek.Sunday) Then
                    Return True
                Else
                    Return False
                End If

            Case "monthly"

                ' The day must equal the start day, so a start on the 31st fires only in months
                ' that have one.
                If checkFreq("daily", dateJ, timeJ) And Val(dateJ(0)) = Day(Now) Then
                    Return True
                Else
                    Return False
                End If

            Case "continuous"

                Return True
            Case Else
                Return False

        End Select
    End Function

    ''' <summary>
    ''' Rounds up to the next multiple of 5 and wraps 60 to 0: 12 gives 15, 57 gives 0, and 15 stays
    ''' 15.
    ''' </summary>
    Private Function roundUP5(ByVal value As Double) As Double
        If (value Mod 5) <> 0 Then
            value = value \ 5 * 5 + 5
            If value = 60 Then
                value = 0
            End If
            Return value
        Else
            Return value
        End If
    End Function
    ''' <summary>
    ''' Rounds down to a multiple of 5, so 12 gives 10 and 15 stays 15.
    ''' </summary>
    Private Function roundDown5(ByVal value As Double) As Double
        If (value Mod 5) <> 0 Then
            value = value \ 5 * 5
            If value = 60 Then
                value = 0
            End If
            Return value
        Else
            Return value
        End If
    End Function

    ''' <summary>
    ''' Only an Idle job may be launched; Running and any other status text block a launch.
    ''' </summary>
    Private Function checkRunProcess(ByVal status As String) As Boolean
        Select Case status
            Case "Running"

                Return False
            Case "Idle"

                Return True
            Case Else
                Return False

        End Select
    End Function

    ''' <summary>
    ''' Deletes job logs in Logs\ that are about a month old or older, judged by the ddMMyyyy date
    ''' in their names. The first GetFiles call sizes the name array, and the loop below fills it
    ''' with bare file names used to build the delete paths.
    ''' </summary>
    Private Function circularLogging() As Boolean
        Dim fileNames As String()
        fileNames = IO.Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory & "Logs\", "Job #*.txt")

        Dim folderInfo As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory & "Logs\")

        Dim intI As Integer
        intI = 0

        Dim logFiles As FileInfo() = folderInfo.GetFiles("Job #*.txt")
        For Each File As FileInfo In logFiles

            fileNames(intI) = File.Name
            intI = intI + 1

        Next

        Dim dates(fileNames.Length - 1) As String


        Dim i As Integer
        For i = 0 To fileNames.Length - 1

            Dim array1(3) As String
            Dim j As Integer
            j = 0
            Dim currentSpaceLoc As Integer
            currentSpaceLoc = 1

            Dim nextSpaceLoc As Integer
            nextSpaceLoc = 1



            ' Splits a name such as "Job #12 05112024 143000.txt" on spaces into "Job", "#12",
            ' "05112024" and "143000.txt"; the third part is the date.
            While j < 4
                nextSpaceLoc = InStr(currentSpaceLoc, fileNames(i), " ") - 1
                If nextSpaceLoc = -1 Then
                    nextSpaceLoc = fileNames.Length
                    array1(j) = Mid(fileNames(i), currentSpaceLoc, fileNames(i).Length + 1 - currentSpaceLoc)
                Else
                    array1(j) = Mid(fileNames(i), currentSpaceLoc, nextSpaceLoc + 1 - currentSpaceLoc)
                End If
                currentSpaceLoc = nextSpaceLoc + 2
                j = j + 1
            End While
            dates(i) = array1(2)


        Next

        Dim time1 As Date
        time1 = DateValue(Now)



        For i = 0 To fileNames.Length - 1
            ' Compares months only: a log two or more months back is deleted, and one from last
            ' month is deleted once today's day reaches its day, so on 20 December a log from 15
            ' November goes and one from 25 November stays.
            If (time1.Month - CDbl(dates(i).Substring(2, 2))) > 1 Then
                If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "Logs\" & fileNames(i)) = True Then
                    My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & "Logs\" & fileNames(i))

                End If
            ElseIf ((time1.Month - Val(dates(i).Substring(2, 2))) = 1) Then
                If ((time1.Day - Val(dates(i).Substring(0, 2))) >= 0) Then
                    If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "Logs\" & fileNames(i)) = True Then
                        My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & "Logs\" & fileNames(i))
                    End If
                End If
            End If
        Next i
        Return True

    End Function

    ''' <summary>
    ''' Runs once per tick: readProcessID refreshes statuses first, then every job line of Jobs.txt
    ''' is checked and due jobs are launched and recorded in pid.txt. Disabled Service jobs have
    ''' their rsync daemon killed, and other disabled jobs are skipped.
    ''' </summary>
    Private Sub Working()
        Dim sFile As String

        Dim objReader As IO.StreamReader


        Try
            readProcessID()

            sFile = "Jobs.txt"

            objReader = New IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & sFile)


            Dim time As Date
            Dim copyTime As Date
            Dim line As String

            Dim jobArr(100) As String


            Dim count As Integer
            count = 0

            While (objReader.Peek <> -1)

                Try
                    ' CRLF is put back on each line so the last field can be trimmed the same way
                    ' for every line below.
                    line = objReader.ReadLine & vbCrLf
                    jobArr(count) = line
                    count = count + 1
                Catch ex As Exception
                End Try


            End While

            objReader.Close()

            Dim k As Integer

            k = 0
            While k < count

                time = DateValue(Now)
                copyTime = TimeValue(Now)
                ' Lines without any "|" are skipped as non-job lines.
                If InStr(jobArr(k), "|") <> 0 Then

                    Dim array1 As String()

                    array1 = extractToArray(jobArr(k), "|")

                    ' Strips the two trailing CRLF characters from field 18; a field shorter than
                    ' 2 becomes empty.
                    array1(18) = Left(array1(18), IIf(Len(array1(18)) - 2 >= 0, Len(array1(18)) - 2, 0)) 'Remove the Enter character that is invisible

                    ' Field 13 is the enabled flag; a disabled Service job kills only the rsync
                    ' process whose id is in rsyncd.pid.
                    If LCase(array1(13)) = "disabled" And array1(9) = "Service" And File.Exists(AppDomain.CurrentDomain.BaseDirectory & "var/run/rsyncd.pid") Then
                        'kill rsync process

                        Dim portReader As New IO.StreamReader(AppDomain.CurrentDomain.BaseDirectory & "var/run/rsyncd.pid")
                        Dim port As String
                        port = portReader.ReadLine
                        portReader.Close()


                        Dim pidList As Process() = Process.GetProcessesByName("rsync")

                        For Each pid In pidList
                            If pid.Id = Integer.Parse(port) Then
                                pid.Kill()
                                ' k is advanced here and the jump lands after the normal
                                ' increment, so each job is counted once.
                                k = k + 1
                                GoTo skip1
                            End If
                        Next
                        k = k + 1
                        Continue While

                    ElseIf LCase(array1(13)) = "disabled" Then

                        k = k + 1

                        Continue While

                    End If


                    Dim sourceTime, sourceDate As String


                    sourceTime = array1(2)
                    sourceDate = array1(3)


                    Dim sTime As String
                    sTime = copyTime & " " & time

                    Dim jDate(2) As String
                    Dim jTime(3) As String

                    jDate = arrayDate(sourceDate)
                    jTime = arrayTime(sourceTime)

                    Dim copy As Boolean
                    copy = copyOrNot(jDate, jTime)

                    Dim checkF As Boolean
                    ' Field 6 is the schedule name, such as once, hourly, daily, weekly, monthly
                    ' or continuous.
                    checkF = checkFreq(array1(6), jDate, jTime)


                    If checkF = True Then
                        'To start the license check

                        client.StartInfo.Arguments = ("license")
                        ' Whenever the schedule window is open, the client runs its license step
                        ' and is waited for before License.xml is read below.
                        client.Start()
                        client.WaitForExit()
                    End If
                    ' A job launches only when its start moment has passed, its schedule window is
                    ' open, its status (field 7) is Idle and the license is Active.
                    If copy = True And checkF = True And checkRunProcess(array1(7)) = True And LicenseStatus() = "Active" Then

                        Dim pid As String
                        pid = setupProcess(array1)

                        ' Appends "job pid", the form readProcessID reads on the next tick to tell
                        ' whether the job is still running.
                        My.Computer.FileSystem.WriteAllText(AppDomain.CurrentDomain.BaseDirectory & "pid.txt", array1(0) & " " & pid & vbCrLf, True)

                        circularLogging()
                    End If

                End If


                k = k + 1
skip1:
            End While

        Catch ex As Exception

            ' Closing the reader here releases Jobs.txt when reading or launching fails part way.
            objReader.Close()


        End Try


    End Sub

    ''' <summary>
    ''' Writes an Information entry to the Application log under the DalneNexScheduler source,
    ''' creating the source first if it is missing; every failure is swallowed.
    ''' </summary>
    Public Shared Sub LogInfo(ByVal sMessage As String)
        Try
            Dim myLog As New EventLog("Application")
            If Not (EventLog.SourceExists("DalneNexScheduler")) Then
                EventLog.CreateEventSource("DalneNexScheduler", "Application")
            End If
            EventLog.WriteEntry("DalneNexScheduler", sMessage, EventLogEntryType.Information)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same as LogInfo but writes the entry as an Error.
    ''' </summary>
    Public Shared Sub LogEvent(ByVal sMessage As String)
        Try
            Dim myLog As New EventLog("Application")
            If Not (EventLog.SourceExists("DalneNexScheduler")) Then
                EventLog.CreateEventSource("DalneNexScheduler", "Application")
            End If
            EventLog.WriteEntry("DalneNexScheduler", sMessage, EventLogEntryType.[Error])
        Catch ex As Exception

        End Try


    End Sub
End Class
