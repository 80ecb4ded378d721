''' <summary>
''' Reconfigures the DalneNexScheduler Windows service to log on as a given account and records the
''' outcome in the Application event log. Main reads the user and password from the command line and
''' calls serviceCreation. That function writes temporary batch and .reg files beside the
''' executable, runs them through regedit, sc and ntrights in a fixed order, waiting on each, and
''' then deletes the files. Each failure path returns True, and Main then retries once with the
''' account rewritten by the string helpers. The message from the last attempt is the one that gets
''' logged.
''' </summary>
Module DalneNexSetup


    ''' <summary>
    ''' Because check is passed by value, the answer is the return value: True on either failure
    ''' path, and otherwise the value passed in. The message argument is overwritten on every path.
    ''' </summary>
    Public Function serviceCreation(ByVal user As String, ByVal pass As String, ByVal check As Boolean, ByRef message As String) As Boolean
        ' When both user and pass equal NA, the built-in LocalSystem account is used with an empty
        ' password, and checkSlash leaves that name as it is.
        If user = "NA" And pass = "NA" Then
            user = "LocalSystem"
            pass = ""
        End If

        Try
            ' Both batch files are regenerated on each run so the quoted path to
            ' DalneNexScheduler.exe matches the current base directory. The quotes keep a path
            ' with spaces together.
            IO.File.WriteAllText(AppDomain.CurrentDomain.BaseDirectory & "Installservice.bat", "ServiceInstaller -i DalneNexScheduler " & Chr(34) & AppDomain.CurrentDomain.BaseDirectory & "DalneNexScheduler.exe" & Chr(34))
            IO.File.WriteAllText(AppDomain.CurrentDomain.BaseDirectory & "Installservice2.bat", "ServiceInstaller -r DalneNexScheduler" & vbCrLf)

            ' This is waited on before ServiceInstaller -i runs, so its work is finished before
            ' the install starts.
            Dim remRegProc As New Process
            Dim remRegPsi As New ProcessStartInfo
            remRegPsi.FileName = "Uninstallservice.bat"
            remRegPsi.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
            remRegPsi.Arguments = ""
            remRegPsi.WindowStyle = ProcessWindowStyle.Hidden
            remRegProc.StartInfo = remRegPsi
            remRegProc.Start()
            remRegProc.WaitForExit()

            'create setupServiceCredential.reg temporary 
            IO.File.WriteAllLines(AppDomain.CurrentDomain.BaseDirectory & "setupServiceCredential.reg",
                                  New String() {
                                  "Windows Registry Editor Version 5.00",
                                  "", "[HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\DalneNexScheduler]", """ObjectName""=""" & doubleBackslashes(checkSlash(user)) & """", """Type""=dword:00000010", ""
                                  })
            ' The credential .reg file is written before the service is installed but imported
            ' only afterwards.
            Dim installProcess As New Process
            Dim installPsi As New ProcessStartInfo
            installPsi.FileName = "Installservice.bat"
            installPsi.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
            installPsi.Arguments = ""
            installPsi.WindowStyle = ProcessWindowStyle.Hidden
            installProcess.StartInfo = installPsi
            installProcess.Start()
            installProcess.WaitForExit()

            Dim regP As New Process
            Dim regPsi As New ProcessStartInfo

            ' regedit /S imports silently. It runs after Installservice.bat, so the service key
            ' already exists when ObjectName and the own-process Type 0x10 are written, matching
            ' the TYPE= own given to sc.
            regPsi.FileName = "regedit"
            regPsi.Arguments = "/S setupServiceCredential.reg"
            regPsi.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
            regPsi.WindowStyle = ProcessWindowStyle.Hidden
            regP.StartInfo = regPsi
            regP.Start()
            regP.WaitForExit()

            Dim p As New Process
            Dim psi As New ProcessStartInfo
            psi.FileName = "sc"
            ' The same account is given to sc, this time with its password. Double quotes inside
            ' the password are escaped, so pa"ss becomes pa\"ss and the quoted value stays one
            ' argument.
            psi.Arguments = "config DalneNexScheduler obj= """ & checkSlash(user) & """ password= """ & Replace(pass, """", "\""") & """ TYPE= own"
            psi.WindowStyle = ProcessWindowStyle.Hidden
            p.StartInfo = psi
            p.Start()
            p.WaitForExit()

            Dim pProcess As New Process
            Dim pRights As New ProcessStartInfo
            pRights.FileName = "ntrights"
            ' ntrights gets the bare name from extractUser, so corp\ann is passed as ann.
            pRights.Arguments = "-u " & Chr(34) & extractUser(user) & Chr(34) & " +r SeServiceLogonRight"
            pRights.WindowStyle = ProcessWindowStyle.Hidden
            pProcess.StartInfo = pRights
            pProcess.Start()
            pProcess.WaitForExit()

            Dim serviceProcess As New Process
            Dim psiStart As New ProcessStartInfo
            ' This runs ServiceInstaller -r only after the credentials and the logon right have
            ' been applied.
            psiStart.FileName = "Installservice2.bat"
            psiStart.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
            psiStart.Arguments = ""
            psiStart.WindowStyle = ProcessWindowStyle.Hidden
            serviceProcess.StartInfo = psiStart
            serviceProcess.Start()
            serviceProcess.WaitForExit()

            ' The .reg file holds the account name, so it is removed along with both batch files
            ' once every step has run.
            If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "setupServiceCredential.reg") Then
                My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & "setupServiceCredential.reg")
            End If

            If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "Installservice.bat") Then
                My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & "Installservice.bat")
            End If

            If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "Installservice2.bat") Then
                My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & "Installservice2.bat")
            End If

        Catch ex As Exception

            ' The same cleanup is repeated here because an exception can stop the Try block after
            ' any of the files has been written.
            If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "setupServiceCredential.reg") Then
                My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & "setupServiceCredential.reg")
            End If

            If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "Installservice.bat") Then
                My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & "Installservice.bat")
            End If

            If My.Computer.FileSystem.FileExists(AppDomain.CurrentDomain.BaseDirectory & "Installservice2.bat") Then
                My.Computer.FileSystem.DeleteFile(AppDomain.CurrentDomain.BaseDirectory & "Installservice2.bat")
            End If

            check = True
            message = "There is a problem with the login credential." & vbCrLf & "Please run the Manager and update the credential." & vbCrLf & ex.Message
            ' A failed step is not judged by a scheduler process that may still run from before.
            Return check
        End Try
        ' When every step ran, the outcome is judged by whether a DalneNexScheduler process is
        ' running.
        Dim processList() As Process = Process.GetProcessesByName("DalneNexScheduler")

        ' A missing scheduler process counts as a failure even though no step threw an exception.
        If processList.Length = 0 Then
            check = True
            message = "There is a problem with the login credential." & vbCrLf & "Please run the Manager and update the credential."
        Else
            message = "New Credentials successfully applied."
        End If

        Return check

    End Function

    Public Sub Main(ByVal cmdArgs() As String)
        ' Arguments are the user, then the password. With no arguments nothing is configured or
        ' logged.
        If cmdArgs.Length > 0 Then
            Dim user As String = cmdArgs(0)
            Dim pass As String = cmdArgs(1)
            Dim check As Boolean = False
            Dim message As String = ""
            check = serviceCreation(user, pass, check, message)
            If check Then
                Dim userAlt As String = ""
                ' For the retry, a domain\name account becomes name@domain, so corp\ann becomes
                ' ann@corp. Plain names, name@domain and .\name are retried unchanged.
                If InStr(user, "\") = 0 Then
                    If InStr(user, "@") = 0 Then
                        userAlt = user
                    Else
                        userAlt = user 'UserAlt is for local admin 
                    End If
                Else
                    If user(0) <> "." Then
                        userAlt = extractUser(user) & "@" & extractDomain(user)
                    Else
                        userAlt = user 'a local account given as .\name is tried again as given
                    End If
                End If

                ' check is True at this point and is passed in, and the result replaces it. From
                ' here, message holds the retry's text.
                check = serviceCreation(userAlt, pass, check, message)
            End If
            ' The message from the last attempt is logged as Information whatever the outcome. The
            ' source is created only when it does not exist yet.
            Dim eventLog As New System.Diagnostics.EventLog("Application")
            If Not System.Diagnostics.EventLog.SourceExists("DalneNexScheduler") Then
                System.Diagnostics.EventLog.CreateEventSource("DalneNexScheduler", "Application")
            End If
            System.Diagnostics.EventLog.WriteEntry("DalneNexScheduler", message, System.Diagnostics.EventLogEntryType.Information)
        End If

    End Sub

    ''' <summary>
    ''' Marks a bare name as a local account, so ann becomes .\ann. LocalSystem, domain\name and
    ''' name@domain are returned unchanged.
    ''' </summary>
    Public Function checkSlash(ByVal line As String) As String
        If line = "LocalSystem" Then
            Return line

        End If
        If InStr(line, "\") = 0 Then
            If InStr(line, "@") = 0 Then
                Return ".\" & line
            Else
                Return line
            End If
        Else
            Return line
        End If
    End Function

    ''' <summary>
    ''' Removes the qualifier, so corp\ann and ann@corp both give ann. With backslashes, only the
    ''' text between the first backslash and any second one is kept.
    ''' </summary>
    Public Function extractUser(ByVal line As String) As String
        If InStr(line, "\") = 0 Then
            Dim parts() As String
            If InStr(line, "@") = 0 Then
                Return line
            Else

                parts = Split(line, "@")
                Return parts(0)
            End If
        Else

            Dim parts() As String = Split(line, "\")
            Return parts(1)
        End If
    End Function

    ''' <summary>
    ''' Returns the text before the first backslash. Main calls it only for names that contain one,
    ''' so corp\ann gives corp.
    ''' </summary>
    Public Function extractDomain(ByVal line As String) As String
        Dim parts() As String = Split(line, "\")
        Return parts(0)
    End Function

    ''' <summary>
    ''' Escapes backslashes for a .reg string value by splitting on each one and joining with two,
    ''' so .\ann becomes .\\ann. A name without a backslash comes back unchanged.
    ''' </summary>
    Public Function doubleBackslashes(ByVal line As String) As String
        Dim parts() As String = Split(line, "\")
        Return Join(parts, "\\")
    End Function

End Module
