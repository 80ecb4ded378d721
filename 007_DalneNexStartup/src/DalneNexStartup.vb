' Runs one backup job named by its first argument. It reads the job's settings from the per-job
' files "sync" & id and "directory" & id in the application folder and deletes both once read. In
' server mode it starts an rsync daemon and returns. Otherwise it takes a shadow copy of the
' source volume with the tool the settings choose (or none), runs rsync from the snapshot or the
' live drive, moves the log file and starts the "client" program with a "Log" record of start, end
' and duration. Temporary scripts are named with the job ID, and the snapshot and mount folder are
' removed after the run or on failure. The module fields shadow_device and drive are written only
' by checkSourcePath.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Security.Permissions

Module DalneNexStartup
    ''' <summary>
    ''' Set by checkSourcePath. shadow_device gets the source drive root, or a "//" source as given,
    ''' when vssChoice is neither "MicrosoftVSS" nor "AlphaVSS". drive gets the "X:" prefix for
    ''' those two choices.
    ''' </summary>
    Private shadow_device As String = ""
    Private drive As String = ""

    Private driveLetters As New Specialized.StringCollection

    ''' <summary>
    ''' True only when both directories exist. The non-short-circuit And evaluates both checks even
    ''' when the first is False. Main calls it with the folders read from the directory file.
    ''' </summary>
    Function checkFolderExist(ByVal source As String, ByVal destination As String) As Boolean
        Dim sourceExist As Boolean
        Dim destinationExist As Boolean
        Dim checkSD As Boolean

        sourceExist = My.Computer.FileSystem.DirectoryExists(source)
        destinationExist = My.Computer.FileSystem.DirectoryExists(destination)

        checkSD = sourceExist And destinationExist
        Return checkSD
    End Function

    ''' <summary>
    ''' Turns a source spec into quoted rsync paths; a "?" anywhere marks a list of paths. A drive
    ''' path becomes /cygdrive/&lt;driveOne&gt;/&lt;rest after "X:\"&gt;, using driveOne rather than
    ''' the path's own letter; a "//" path is kept as given. Example: "C:\data" with driveOne "c"
    ''' gives "/cygdrive/c/data" wrapped in double quotes.
    ''' </summary>
    Function checkSourcePath(ByVal sourceA As String, ByVal driveOne As String, ByVal vssChoice As String) As String
        Dim hasMultiFolder As Boolean = False
        Dim tempSource As String
        Dim removeDot As String
        Dim setPos As Integer = 0
        Dim pos As Integer
        Dim formatTemp As String
        Dim formatArray() As String
        Dim posA As Integer
        Dim arraySource As String
        Dim posD As Integer
        Dim arrayIndex As Integer = 0
        Dim formatSourceStart As Integer = 0
        Dim formatSourceEnd As Integer = 0


        ' Stops at the first "?", since one is enough to select list handling.
        For pos = setPos To sourceA.Length - 1
            If (String.Compare(sourceA.Substring(pos, 1), "?") = 0) Then
                hasMultiFolder = True
                Exit For
            End If
        Next

        If (Not hasMultiFolder) Then
            ' A colon as the second character marks a drive path. Substring(3) drops the "X:\"
            ' prefix, so the path needs at least three characters.
            If (String.Compare(sourceA.Substring(1, 1), ":") = 0) Then
                removeDot = "     "
                If ((vssChoice <> "MicrosoftVSS") And (vssChoice <> "AlphaVSS")) Then
                    shadow_device = sourceA.Substring(0, 1) + ":\"
                Else
                    drive = sourceA.Substring(0, 2)
                End If
                Return ("""/cygdrive/" & driveOne & "/" + sourceA.Substring(3) & """")
            ElseIf (String.Compare(sourceA.Substring(0, 2), "//") = 0) Then
                shadow_device = sourceA
                Return ("""" & sourceA & """")
            End If
        Else
            ' One slot per character is always enough, because n segments need n-1 "?" characters.
            ' Each "?" closes the segment before it, and the last character closes the final one.
            ' Trace for "C:\a?//srv/b": the "?" at index 4 stores "C:\a" and sets the start to 5;
            ' index 11 stores Substring(5) = "//srv/b"; arrayIndex ends at 1.
            ReDim formatArray(sourceA.Length - 1)
            arrayIndex = 0
            formatSourceStart = 0
            formatSourceEnd = 0
            For posA = 0 To (sourceA.Length - 1)
                If (String.Compare(sourceA.Substring(posA, 1), "?") = 0) Then
                    formatArray(arrayIndex) = sourceA.Substring(formatSourceStart, posA - formatSourceStart)
                    arrayIndex = arrayIndex + 1
                    formatSourceStart = posA + 1
                End If

                If (posA = (sourceA.Length - 1)) Then
                    formatArray(arrayIndex) = sourceA.Substring(formatSourceStart)
                End If
            Next posA

            arraySource = ""
            ' Each segment is quoted and followed by a space, so the result ends with a space. For
            ' the trace above with driveOne "c", the result is "/cygdrive/c/a" then "//srv/b",
            ' each quoted. In list form shadow_device gets "C:" without the backslash. A segment
            ' of any other form adds an empty pair of quotes.
            For posD = 0 To arrayIndex
                arraySource = arraySource & """"
                If (String.Compare(formatArray(posD).Substring(1, 1), ":") = 0) Then
                    Dim driveDel As String = ""
                    If ((vssChoice <> "MicrosoftVSS") And (vssChoice <> "AlphaVSS")) Then
                        shadow_device = formatArray(posD).Substring(0, 1) + ":"
                    Else
                        drive = formatArray(posD).Substring(0, 2)
                    End If
                    arraySource = arraySource & "/cygdrive/" & driveOne & "/" + formatArray(posD).Substring(3)
                ElseIf (String.Compare(formatArray(posD).Substring(0, 2), "//") = 0) Then
                    arraySource = arraySource & formatArray(posD)
                End If
                arraySource = arraySource & """" & " "
            Next posD

            Return (arraySource)

        End If

    End Function

    ''' <summary>
    ''' The result comes only from My.Computer.Info.OSFullName, tested in order: "XP" gives 1,
    ''' "2003" or "Vista" gives 2, anything else gives 0. A name containing both "XP" and "2003"
    ''' gives 1. In Main, with "MicrosoftVSS", 1 selects the drive-letter vshadow run, 2 the single
    ''' batch script and 0 diskshadow.
    ''' </summary>
    Private Function checkOSver(ByVal os As String) As Integer
        If My.Computer.Info.OSFullName.Contains("XP") Then
            Return 1
        ElseIf My.Computer.Info.OSFullName.Contains("2003") Then
            Return 2
        ElseIf My.Computer.Info.OSFullName.Contains("Vista") Then
            Return 2
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Copies the string one character at a time, replacing each backslash with "/", so
    ''' "\App\shadow42" becomes "/App/shadow42". An empty string gives an empty array, and Join
    ''' returns "".
    ''' </summary>
    Private Function convertSlash(ByVal word As String) As String
        Dim letter() As String
        ReDim letter(word.Length - 1)

        For perLetter As Integer = 0 To word.Length - 1
            If String.Compare(word.Substring(perLetter, 1), "\") = 0 Then
                letter(perLetter) = "/"
            Else
                letter(perLetter) = word.Substring(perLetter, 1)
            End If
        Next
        Return String.Join("", letter)
    End Function


    ''' <summary>
    ''' Builds lowercase candidates starting from character code 97 ('a'), removes the first letter
    ''' of each drive DriveInfo reports, and returns the zero-based entry at index num. Example:
    ''' with only C and D in use, the list begins a, b, e, so num 1 gives "b". When too few letters
    ''' remain it throws, and in Main that lands in the Catch.
    ''' </summary>
    Function findFreeLetter(ByVal num As Integer) As String
        ''Searches for an unused drive letter and returns it.
        ''Should be called immediately before using the letter.
        Dim availableLetters As New Specialized.StringCollection

        Dim currentLetter As Integer = Convert.ToInt16("a"c)
        Dim endLetter As Integer = Convert.ToInt16("z"c)

        For idx As Integer = currentLetter To endLetter - 1
            Dim ltr As Char = ChrW(idx)
            availableLetters.Add(ltr.ToString())
        Next

        Dim drvs As System.IO.DriveInfo() = System.IO.DriveInfo.GetDrives()
        For Each drv As System.IO.DriveInfo In drvs
            ' Drive names such as "C:\" are lowercased to "c" to match the candidates.
            ' StringCollection.Remove does nothing for a letter not in the list.
            availableLetters.Remove(drv.Name.Substring(0, 1).ToLower())
        Next

        If availableLetters.Count > num - 1 Then
            Return availableLetters(num)
        Else
            Throw New ApplicationException("No available drive letters available.")
        End If
    End Function


    '*************************************************************************************************
    '*************************************************************************************************
    '*************************************************************************************************
    Sub Main(ByVal cmdArgs As String())
        Dim startExitTimeProcess As Process
        Dim clientSource As String
        Dim cmdArray() As String
        Dim args As String

        Dim shadowDrive As String
        Dim shadowResult As String

        ' With no arguments Main does nothing.
        If (cmdArgs.Length > 0) Then
            'sha = current jobID (also being used in syncstartup)
            'srcp = current source folder
            'dstp = current destination folder
            Dim sha As String = cmdArgs(0)
            ' cmdArgs(1) and cmdArgs(2) are read before the Try, so Main needs at least three
            ' arguments or it throws outside its handler.
            Dim srcp As String = cmdArgs(1)
            Dim dstp As String = cmdArgs(2)

            Dim shadowResponse As Process
            Dim rsyncDaemon As Process
            Dim rsyncProcess As Process

            Dim shadowTextFile As System.IO.StreamReader
            Dim logFileName As String
            Dim shadowScriptText As String
            Dim endAndDuration As String
            Dim shadowID As String
            Dim shadowLine As String
            Dim shadowOutput As String

            Dim drivePosition As Integer

            Dim OSver As OperatingSystem
            Dim OSString As String
            Dim osKind As Integer

            Dim response As String
            Dim rsync As String
            Dim rsyncOptions As String
            Dim rsyncDestination As String

            Dim volumeShadowName As String

            Dim shadowDrivePos As String

            Dim shadowDeviceChoice As String

            Dim driveLetterChange As String


            Try
                volumeShadowName = "diskshadow"

                'String to take all info from rsync file
                Dim readRsync As System.IO.StreamReader
                ' The sync file holds five lines in order: rsync options, client source, rsync
                ' destination, log file name and shadow choice. ReadLine gives Nothing for any
                ' missing line. All paths below are built by plain concatenation, so BaseDirectory
                ' must end with a separator.
                readRsync = New StreamReader(AppDomain.CurrentDomain.BaseDirectory & "sync" & sha)

                rsyncOptions = readRsync.ReadLine()
                clientSource = readRsync.ReadLine()
                rsyncDestination = readRsync.ReadLine()
                logFileName = readRsync.ReadLine()
                shadowDeviceChoice = readRsync.ReadLine()
                ' The reader is closed before the delete because an open reader keeps the file in
                ' use. The delete means each job file is read only once.
                readRsync.Close()

                If (My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "sync" & sha)) Then
                    My.Computer.FileSystem.DeleteFile((AppDomain.CurrentDomain.BaseDirectory & "sync" & sha))
                End If

                'String to take all info from directory file
                Dim readDirectory As System.IO.StreamReader
                ' The directory file holds the source and destination folders as two lines, read
                ' and deleted in the same way.
                readDirectory = New StreamReader(AppDomain.CurrentDomain.BaseDirectory & "directory" & sha)
                Dim srcpNew As String
                Dim dstpNew As String
                srcpNew = readDirectory.ReadLine()
                dstpNew = readDirectory.ReadLine()
                readDirectory.Close()

                If (My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "directory" & sha)) Then
                    My.Computer.FileSystem.DeleteFile((AppDomain.CurrentDomain.BaseDirectory & "directory" & sha))
                End If

                'check if folder exist or not/rsync script empty has something in
                If (checkFolderExist(srcpNew, dstpNew)) And ((InStr(rsyncDestination, "rsync", CompareMethod.Binary)) <> 0) Then
                    ' This branch runs when both folders exist and the destination contains
                    ' "rsync" (case-sensitive). If dstp differs from sha, a file named dstp is
                    ' written and removed in the application folder and Main returns with no
                    ' backup. If dstp equals sha, the job goes on.
                    If (My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "sync" & sha)) Then
                        My.Computer.FileSystem.DeleteFile((AppDomain.CurrentDomain.BaseDirectory & "sync" & sha))
                    End If
                    If (dstp <> sha) Then
                        System.IO.File.WriteAllText((AppDomain.CurrentDomain.BaseDirectory & dstp), "THIS IS A DUMMY")
                        If (My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & dstp)) Then
                            My.Computer.FileSystem.DeleteFile((AppDomain.CurrentDomain.BaseDirectory & dstp))
                        End If
                        Return
                    End If
                End If

                ' "NA" in both client source and destination means server mode. The rsync daemon
                ' starts and Main returns without a backup.
                If (clientSource = "NA" And rsyncDestination = "NA") Then
                    ' Server mode writes a one-line batch that starts the daemon from bin. A pid
                    ' file left from an earlier run is deleted before the start. The output is
                    ' read to the end and then the batch is waited on, so Main blocks until that
                    ' output closes; the batch file is deleted afterwards.
                    System.IO.File.WriteAllText((AppDomain.CurrentDomain.BaseDirectory & "RsyncServerService.CMD"), "bin\Rsync --daemon")
                    If (My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "var\run\rsyncd.pid")) Then
                        My.Computer.FileSystem.DeleteFile((AppDomain.CurrentDomain.BaseDirectory & "var\run\rsyncd.pid"))
                    End If
                    rsyncDaemon = New Process
                    rsyncDaemon.StartInfo.FileName = "RsyncServerService.CMD"
                    rsyncDaemon.StartInfo.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
                    rsyncDaemon.StartInfo.Arguments = ""
                    rsyncDaemon.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                    rsyncDaemon.StartInfo.UseShellExecute = False
                    rsyncDaemon.StartInfo.RedirectStandardOutput = True
                    rsyncDaemon.Start()
                    response = rsyncDaemon.StandardOutput.ReadToEnd()
                    rsyncDaemon.WaitForExit()
                    If (My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "RsyncServerService.CMD")) Then
                        My.Computer.FileSystem.DeleteFile((AppDomain.CurrentDomain.BaseDirectory & "RsyncServerService.CMD"))
                    End If
                    Return
                Else
                    ' Each job gets its own mount folder, "shadow" & sha, where a snapshot is
                    ' exposed. It is deleted at the end of the run and in the Catch.
                    If Not System.IO.Directory.Exists(AppDomain.CurrentDomain.BaseDirectory & "shadow" & sha) Then
                        System.IO.Directory.CreateDirectory(AppDomain.CurrentDomain.BaseDirectory & "shadow" & sha)
                    End If
                    shadowDrive = (AppDomain.CurrentDomain.BaseDirectory & "shadow" & sha)
                    ' Turns the mount folder into a /cygdrive path. Example: BaseDirectory
                    ' "C:\App\" and sha "42" give "C:\App\shadow42"; GetPathRoot is "C:\" (length
                    ' 3), so Substring(2) is "\App\shadow42", and the result is
                    ' "/cygdrive/C/App/shadow42".
                    shadowResult = ("/cygdrive/" & shadowDrive.Substring(0, 1) & convertSlash(shadowDrive.Substring(Path.GetPathRoot(shadowDrive).Length - 1)))
                    ' With neither VSS choice nothing is mounted there, so rsync reads the source
                    ' drive itself: "C:\data" becomes "/cygdrive/C/data".
                    If (shadowDeviceChoice <> "MicrosoftVSS") And (shadowDeviceChoice <> "AlphaVSS") Then shadowResult = "/cygdrive/" & clientSource.Substring(0, 1)

                    shadowResponse = New Process
                    OSver = Environment.OSVersion
                    ' osKind selects the snapshot method when the choice is "MicrosoftVSS"; the
                    ' other choices ignore it.
                    osKind = checkOSver((OSver.Version.ToString).Substring(0, 3))

                    ' The trailing space lets the batch lines put the options straight after the
                    ' program name.
                    rsync = "bin\rsync "

                    ' shadowID stays "" unless the AlphaVSS output yields an ID. The Catch uses
                    ' this to decide whether a snapshot needs deleting.
                    shadowID = ""
                    ' checkOSver gives 2 for 2003 or Vista. A single batch run creates a
                    ' persistent snapshot of the source drive, exposes it at shadowDrive, runs
                    ' rsync from there and deletes the snapshot set. With clientSource "C:\data",
                    ' the snapshot is of "C:" and rsync reads shadowResult & "/data".
                    If ((shadowDeviceChoice = "MicrosoftVSS") And (osKind = 2)) Then

                        ' The %SHADOW_ID_1% and %SHADOW_SET_ID% variables are set by calling
                        ' setvar, which the first vshadow line writes. Quoting keeps paths with
                        ' spaces as one argument. rsyncOptions goes straight before the quoted
                        ' source, so it must be empty or end in a space.
                        response = ("vshadow -p -nw -script=setvar" _
                                & sha & ".cmd " & clientSource.Substring(0, 2) & vbCrLf & "call setvar" & sha & ".cmd" & vbCrLf & "vshadow ""-el=%SHADOW_ID_1%," & shadowDrive & """" & vbCrLf _
                        & rsync & rsyncOptions & """" & shadowResult & "/" & clientSource.Substring(3) & """ """ & rsyncDestination & """" & vbCrLf & "vshadow -dx=%SHADOW_SET_ID%")

                        ' The batch runs with the application folder as its working directory, so
                        ' setvar & sha & ".cmd" is written beside it. Both files are deleted after
                        ' the wait.
                        System.IO.File.WriteAllText((AppDomain.CurrentDomain.BaseDirectory & "vsha" & sha & ".CMD"), response)
                        args = ("")
                        shadowResponse.StartInfo.FileName = ("vsha" & sha & ".CMD")
                        shadowResponse.StartInfo.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
                        shadowResponse.StartInfo.Arguments = args
                        shadowResponse.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                        shadowResponse.StartInfo.UseShellExecute = False
                        shadowResponse.StartInfo.RedirectStandardOutput = True
                        shadowResponse.Start()
                        ' rsync's output is read to the end first, so it cannot fill the pipe.
                        shadowOutput = shadowResponse.StandardOutput.ReadToEnd()
                        shadowResponse.WaitForExit()
                        If (My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "vsha" & sha & ".CMD")) Then
                            My.Computer.FileSystem.DeleteFile((AppDomain.CurrentDomain.BaseDirectory & "vsha" & sha & ".CMD"))
                        End If
                        If (My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "setvar" & sha & ".cmd")) Then
                            My.Computer.FileSystem.DeleteFile((AppDomain.CurrentDomain.BaseDirectory & "setvar" & sha & ".cmd"))
                        End If
                    ElseIf ((shadowDeviceChoice = "MicrosoftVSS") And (osKind = 1)) Then
                        ' The batch maps the free letter to %SHADOW_DEVICE_1%, runs rsync through
                        ' it and then drops the mapping. Example: letter "b" and clientSource
                        ' "C:\data" give the source "/cygdrive/b/data".
                        driveLetterChange = findFreeLetter(1)
                        response = ("call setvar" & sha & ".cmd" & vbCrLf & _
                                        "dosdev " & driveLetterChange & ": %SHADOW_DEVICE_1%" & vbCrLf & _
                                        rsync & rsyncOptions & """" & "/cygdrive/" & driveLetterChange & "/" & clientSource.Substring(3) & """ """ & rsyncDestination & """" & vbCrLf & _
                                        "dosdev -r -d " & driveLetterChange & ":")

                        ' The batch must exist before vshadow starts, because -exec names it. Its
                        ' first line calls the setvar file that -script tells vshadow to write.
                        System.IO.File.WriteAllText((AppDomain.CurrentDomain.BaseDirectory & "vsha" & sha & ".CMD"), response)
                        args = (" -script=setvar" & sha & ".cmd -exec=vsha" & sha & ".cmd " & clientSource.Substring(0, 2))
                        shadowResponse.StartInfo.FileName = ("vshadow")
                        shadowResponse.StartInfo.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
                        shadowResponse.StartInfo.Arguments = args
                        shadowResponse.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                        shadowResponse.StartInfo.UseShellExecute = False
                        shadowResponse.StartInfo.RedirectStandardOutput = True
                        shadowResponse.Start()
                        ' rsync's output is read to the end first, so it cannot fill the pipe.
                        shadowOutput = shadowResponse.StandardOutput.ReadToEnd()
                        shadowResponse.WaitForExit()
                        If (My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "vsha" & sha & ".CMD")) Then
                            My.Computer.FileSystem.DeleteFile((AppDomain.CurrentDomain.BaseDirectory & "vsha" & sha & ".CMD"))
                        End If
                        If (My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "setvar" & sha & ".cmd")) Then
                            My.Computer.FileSystem.DeleteFile((AppDomain.CurrentDomain.BaseDirectory & "setvar" & sha & ".cmd"))
                        End If
                    ElseIf (shadowDeviceChoice = "AlphaVSS") Then
                        ' Creates a snapshot of the source volume ("C:" from "C:\data") with -p.
                        ' The output is saved to "shadow" & sha & ".txt" and then scanned line by
                        ' line.
                        args = ("create " & clientSource.Substring(0, 2) & " -p")
                        shadowResponse.StartInfo.FileName = ("alphashadow")
                        shadowResponse.StartInfo.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
                        shadowResponse.StartInfo.Arguments = args
                        shadowResponse.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                        shadowResponse.StartInfo.UseShellExecute = False
                        shadowResponse.StartInfo.RedirectStandardOutput = True
                        shadowResponse.Start()
                        shadowOutput = shadowResponse.StandardOutput.ReadToEnd()
                        shadowResponse.WaitForExit()
                        System.IO.File.WriteAllText((AppDomain.CurrentDomain.BaseDirectory & "shadow" & sha & ".txt"), shadowOutput)
                        shadowTextFile = New StreamReader(AppDomain.CurrentDomain.BaseDirectory & "shadow" & sha & ".txt")
                        Do While shadowTextFile.Peek() <> -1
                            shadowLine = shadowTextFile.ReadLine()
                            ' A line containing "SNAPSHOT ID" (case-sensitive) gives the ID as
                            ' everything from index 14 on. The same Process object is then reused
                            ' to expose that ID at shadowDrive, so afterwards shadowResponse is
                            ' the expose run and its StartTime is what the log and duration use.
                            ' If no line matches, nothing is exposed.
                            If InStr(shadowLine, "SNAPSHOT ID", CompareMethod.Binary) <> 0 Then
                                shadowID = shadowLine.Substring(14)
                                shadowResponse.Close()
                                shadowResponse.StartInfo.FileName = ("alphashadow")
                                shadowResponse.StartInfo.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
                                shadowResponse.StartInfo.Arguments = ("expose /sid:" & shadowID & " ""/mountpoint:" & shadowDrive & """")
                                shadowResponse.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                                shadowResponse.StartInfo.UseShellExecute = False
                                shadowResponse.StartInfo.RedirectStandardOutput = True
                                shadowResponse.Start()
                                shadowResponse.WaitForExit()
                            End If
                        Loop
                        shadowTextFile.Close()
                    ElseIf (shadowDeviceChoice = "MicrosoftVSS") Then
                        ' The diskshadow script uses a persistent context without writers, writes
                        ' metadata to "shadowcopy" & sha & ".cab", adds the volume under the alias
                        ' "shadowcopy" & sha and exposes it at shadowDrive through %alias%. rsync
                        ' then reads from the mount folder below.
                        shadowScriptText = "shadowcopy" & sha
                        response = ("#DiskShadow script file" & vbCrLf & _
                                    "reset" & vbCrLf & _
                                    "set context persistent nowriters" & vbCrLf & _
                                    "set metadata " & shadowScriptText & ".cab" & vbCrLf & _
                                    "add volume " & clientSource.Substring(0, 1) & ": alias shadowcopy" & sha & vbCrLf & vbCrLf & _
                                    "create" & vbCrLf & vbCrLf & _
                                    "expose %shadowcopy" & sha & "% """ & shadowDrive & """" & vbCrLf & _
                                    "#End of script")

                        System.IO.File.WriteAllText((AppDomain.CurrentDomain.BaseDirectory & "ShadowScript-" & sha & "-" & shadowScriptText & ".txt"), response)
                        args = ("-s ShadowScript-" & sha & "-" & shadowScriptText & ".txt")
                        shadowResponse.StartInfo.FileName = volumeShadowName
                        shadowResponse.StartInfo.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
                        shadowResponse.StartInfo.Arguments = args
                        shadowResponse.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                        shadowResponse.StartInfo.UseShellExecute = False
                        ' No output is redirected here, so WaitForExit alone is enough.
                        shadowResponse.Start()
                        shadowResponse.WaitForExit()
                        If (My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "ShadowScript-" & sha & "-" & shadowScriptText & ".txt")) Then
                            My.Computer.FileSystem.DeleteFile((AppDomain.CurrentDomain.BaseDirectory & "ShadowScript-" & sha & "-" & shadowScriptText & ".txt"))
                        End If
                    End If

                    ' This run's own process: its start is the job's start when no snapshot is made.
                    startExitTimeProcess = Process.GetCurrentProcess()
                    rsyncProcess = New Process
                    endAndDuration = ""

                    ' "MicrosoftVSS" with a nonzero osKind means rsync already ran inside the
                    ' vshadow batch, so it is skipped here. Every other case runs rsync from
                    ' shadowResult, which is the mount folder or the live source drive.
                    If (shadowDeviceChoice = "MicrosoftVSS") And osKind <> 0 Then
                    Else
                        rsyncProcess.StartInfo.FileName = rsync
                        rsyncProcess.StartInfo.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
                        ' Example with AlphaVSS, shadowResult "/cygdrive/C/App/shadow42" and
                        ' clientSource "D:\docs": the source argument is
                        ' "/cygdrive/C/App/shadow42/docs", quoted and placed after the options.
                        rsyncProcess.StartInfo.Arguments = rsyncOptions & """" & shadowResult & "/" & clientSource.Substring(3) & """ """ & rsyncDestination & """"
                        rsyncProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                        rsyncProcess.StartInfo.UseShellExecute = False
                        rsyncProcess.StartInfo.RedirectStandardOutput = True
                        rsyncProcess.Start()
                        ' The output is read to the end before WaitForExit, so a full pipe cannot
                        ' stall rsync.
                        shadowOutput = rsyncProcess.StandardOutput.ReadToEnd()
                        rsyncProcess.WaitForExit()
                        ' Gives "dd/MM/yyyy HH:mm:ss|duration", taken from rsync's exit time. The
                        ' duration runs from the snapshot process start (this run's start with no
                        ' VSS choice) to rsync's exit and is a TimeSpan string, e.g. 01:30:15, plus
                        ' fractional seconds when present.
                        endAndDuration = ((rsyncProcess.ExitTime.Day.ToString("00") & "/" & rsyncProcess.ExitTime.Month.ToString("00") & "/" & rsyncProcess.ExitTime.Year.ToString() & " " & rsyncProcess.ExitTime.Hour.ToString("00") & ":" & rsyncProcess.ExitTime.Minute.ToString("00") & ":" & rsyncProcess.ExitTime.Second.ToString("00") & "|" & rsyncProcess.ExitTime.Subtract(If((shadowDeviceChoice = "AlphaVSS") Or (shadowDeviceChoice = "MicrosoftVSS"), shadowResponse, startExitTimeProcess).StartTime).ToString()))
                        rsyncProcess.Close()

                    End If


                    ' MoveFile does not overwrite, so a missing log or a file of the same name
                    ' already in logs\ throws, and the Catch handles it.
                    My.Computer.FileSystem.MoveFile((AppDomain.CurrentDomain.BaseDirectory & logFileName), (AppDomain.CurrentDomain.BaseDirectory & "logs\" & logFileName))


                    ' The same write-and-remove of the dstp file. Errors here are ignored so the
                    ' log record is still sent.
                    If (dstp <> sha) Then
                        Try
                            System.IO.File.WriteAllText((AppDomain.CurrentDomain.BaseDirectory & dstp), "THIS IS A DUMMY")
                            If (My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & dstp)) Then
                                My.Computer.FileSystem.DeleteFile((AppDomain.CurrentDomain.BaseDirectory & dstp))
                            End If
                        Catch ex As Exception

                        End Try
                    End If

                    ' "client" gets one quoted argument, Log "sha|start|end|duration|logFileName",
                    ' with times as dd/MM/yyyy HH:mm:ss.
                    Dim clientLog As New Process
                    clientLog.StartInfo.FileName = ("client")
                    clientLog.StartInfo.WorkingDirectory = (AppDomain.CurrentDomain.BaseDirectory)
                    clientLog.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                    clientLog.StartInfo.UseShellExecute = False
                    If (shadowDeviceChoice = "MicrosoftVSS") And osKind <> 0 Then
                        ' On this path the snapshot, rsync and any removal all ran inside
                        ' shadowResponse, so its start and exit bound the whole job. Example:
                        ' start 10:00:00 and exit 10:45:30 give the duration 00:45:30.
                        clientLog.StartInfo.Arguments = ("Log """ & sha & "|" & shadowResponse.StartTime.Day.ToString("00") & "/" & shadowResponse.StartTime.Month.ToString("00") & "/" & shadowResponse.StartTime.Year.ToString() & " " & shadowResponse.StartTime.Hour.ToString("00") & ":" & shadowResponse.StartTime.Minute.ToString("00") & ":" & shadowResponse.StartTime.Second.ToString("00") & "|" & shadowResponse.ExitTime.Day.ToString("00") & "/" & shadowResponse.ExitTime.Month.ToString("00") & "/" & shadowResponse.ExitTime.Year.ToString() & " " & shadowResponse.ExitTime.Hour.ToString("00") & ":" & shadowResponse.ExitTime.Minute.ToString("00") & ":" & shadowResponse.ExitTime.Second.ToString("00") & "|" & shadowResponse.ExitTime.Subtract(shadowResponse.StartTime).ToString() & "|" & logFileName & """")
                    ElseIf (shadowDeviceChoice = "AlphaVSS") Or (shadowDeviceChoice = "MicrosoftVSS") Then
                        ' Start is the snapshot process start. End and duration come from
                        ' endAndDuration.
                        clientLog.StartInfo.Arguments = ("Log """ & sha & "|" & shadowResponse.StartTime.Day.ToString("00") & "/" & shadowResponse.StartTime.Month.ToString("00") & "/" & shadowResponse.StartTime.Year.ToString() & " " & shadowResponse.StartTime.Hour.ToString("00") & ":" & shadowResponse.StartTime.Minute.ToString("00") & ":" & shadowResponse.StartTime.Second.ToString("00") & "|" & endAndDuration & "|" & logFileName & """")
                    Else
                        ' With no VSS choice the start is this process's start, which is the same
                        ' reference endAndDuration used.
                        clientLog.StartInfo.Arguments = ("Log """ & sha & "|" & startExitTimeProcess.StartTime.Day.ToString("00") & "/" & startExitTimeProcess.StartTime.Month.ToString("00") & "/" & startExitTimeProcess.StartTime.Year.ToString() & " " & startExitTimeProcess.StartTime.Hour.ToString("00") & ":" & startExitTimeProcess.StartTime.Minute.ToString("00") & ":" & startExitTimeProcess.StartTime.Second.ToString("00") & "|" & endAndDuration & "|" & logFileName & """")
                    End If
                    ' Main does not wait for the client; Close only releases the handle and leaves
                    ' the client running.
                    clientLog.Start()
                    clientLog.Close()
                    shadowResponse.Close()
                    startExitTimeProcess.Close()

                    ' The two vshadow paths get no removal step here; the 2003/Vista batch already
                    ' ran its own -dx deletion.
                    If (shadowDeviceChoice = "MicrosoftVSS") And osKind <> 0 Then

                    ElseIf (shadowDeviceChoice = "AlphaVSS") Then
                        ' Deletes the snapshot found by the ID parsed from the create output.
                        args = ("delete /sid:" & shadowID)
                        shadowResponse.StartInfo.FileName = ("alphashadow")

                        shadowResponse.StartInfo.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
                        shadowResponse.StartInfo.Arguments = args
                        shadowResponse.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                        shadowResponse.StartInfo.UseShellExecute = False
                        shadowResponse.Start()
                        shadowResponse.WaitForExit()

                    ElseIf (shadowDeviceChoice = "MicrosoftVSS") Then
                        shadowScriptText = "shadowcopyRemove" & sha
                        ' A one-line diskshadow script deletes the shadows exposed at the mount
                        ' folder. Its name is kept in shadowScriptText so the check below deletes
                        ' the script file.
                        System.IO.File.WriteAllText((AppDomain.CurrentDomain.BaseDirectory & shadowScriptText & ".txt"), "delete shadows exposed """ & shadowDrive & """")

                        args = ("-s " & shadowScriptText & ".txt")
                        shadowResponse.StartInfo.FileName = (volumeShadowName)
                        shadowResponse.StartInfo.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
                        shadowResponse.StartInfo.Arguments = args
                        shadowResponse.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                        shadowResponse.StartInfo.UseShellExecute = False
                        shadowResponse.Start()
                        shadowResponse.WaitForExit()
                    End If
                    ' The folder is deleted only after the snapshot is removed, so
                    ' DeleteAllContents no longer walks an exposed snapshot.
                    If (My.Computer.FileSystem.DirectoryExists(shadowDrive)) Then
                        My.Computer.FileSystem.DeleteDirectory(shadowDrive, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    End If
                    If (My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & shadowScriptText & ".txt")) Then
                        My.Computer.FileSystem.DeleteFile((AppDomain.CurrentDomain.BaseDirectory & shadowScriptText & ".txt"))
                    End If
                    shadowResponse.Close()
                End If
            Catch ex As Exception
                ' Any failure in the job ends here: it is reported, the run exits with code 1, a
                ' snapshot already made is deleted, and the mount folder and the last named script
                ' file are removed.
                Console.Error.WriteLine(ex.Message)
                Environment.ExitCode = 1
                ' VB compares a Nothing string as equal to "", so this deletion runs only when an
                ' ID was parsed. The diskshadow removal runs only for osKind 0, since the vshadow
                ' paths manage their snapshots within their own runs.
                If (shadowDeviceChoice = "AlphaVSS") And (shadowID <> "") Then
                    Process.Start(New ProcessStartInfo("alphashadow", "delete /sid:" & shadowID) With {.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory, .UseShellExecute = False}).WaitForExit()
                ElseIf (shadowDeviceChoice = "MicrosoftVSS") And (osKind = 0) And (shadowDrive <> "") Then
                    shadowScriptText = "shadowcopyRemove" & sha
                    System.IO.File.WriteAllText((AppDomain.CurrentDomain.BaseDirectory & shadowScriptText & ".txt"), "delete shadows exposed """ & shadowDrive & """")
                    Process.Start(New ProcessStartInfo(volumeShadowName, "-s " & shadowScriptText & ".txt") With {.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory, .UseShellExecute = False}).WaitForExit()
                End If
                If (My.Computer.FileSystem.DirectoryExists(shadowDrive)) Then
                    My.Computer.FileSystem.DeleteDirectory(shadowDrive, FileIO.DeleteDirectoryOption.DeleteAllContents)
                End If
                If (My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & shadowScriptText & ".txt")) Then
                    My.Computer.FileSystem.DeleteFile((AppDomain.CurrentDomain.BaseDirectory & shadowScriptText & ".txt"))
                End If
            End Try
        End If

    End Sub

End Module
