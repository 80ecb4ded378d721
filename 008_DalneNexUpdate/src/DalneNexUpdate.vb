' Applies a staged update from the "update" folder beside the executable, but only when the first
' argument is "update". Each staged file is copied to its place: fstab to etc, the rsync and
' cygwin files to bin, and the two scheduler exes to the base folder after their service is
' stopped. Any other file also goes to the base folder. A second listing of the folder decides
' what happens next. If anything but the version file is left, the service is restarted and the
' run ends. Otherwise the version text is written into the product's uninstall registry entry
' through a generated .reg file, passed to the client program, and the service is started.
Imports System.IO
Imports System.ServiceProcess
Imports System.Threading

Module DalneNexUpdate
    <STAThread()>
    Public Sub Main(ByVal cmdArgs() As String)
        ' Uninstall subkey names of the three products; the version step tries them in the order
        ' Be, Ee, Vmbe.
        Dim keyNameBe As String = "{E41972DB-BAE9-4490-BF2D-96C54FFFBFD8}_is1"
        Dim keyNameEe As String = "{F5138246-AACA-4475-8A0F-85A9C5476FE8}_is1"
        Dim keyNameVmbe As String = "{B71CBC60-2552-461D-B4FF-3FF7D743BE6E}_is1"

        Try
            ' With no arguments, or a first argument other than "update", the program does nothing
            ' and exits.
            If (cmdArgs.Length > 0) Then
                If (cmdArgs(0) = "update") Then
                    ' Defaults to the DalneNexScheduler service; it is replaced only when
                    ' VMScheduler.exe is met in the loop.
                    Dim controller = New ServiceController("DalneNexScheduler")

                    '------------------------------------
                    'proses update file
                    '------------------------------------
                    Dim di = New DirectoryInfo(System.AppDomain.CurrentDomain.BaseDirectory() + "update")
                    ' The folder is listed once here, so files added during the loop are not seen
                    ' by it.
                    Dim fi = di.GetFiles("*.*", SearchOption.TopDirectoryOnly)

                    If Not My.Computer.FileSystem.DirectoryExists(System.AppDomain.CurrentDomain.BaseDirectory() + "etc") Then
                        My.Computer.FileSystem.CreateDirectory(System.AppDomain.CurrentDomain.BaseDirectory() + "etc")
                    End If

                    If Not My.Computer.FileSystem.DirectoryExists(System.AppDomain.CurrentDomain.BaseDirectory() + "bin") Then
                        My.Computer.FileSystem.CreateDirectory(System.AppDomain.CurrentDomain.BaseDirectory() + "bin")
                    End If

                    ' Each file is handled in its own Try, so a failure on one file does not stop
                    ' the others.
                    For i = 0 To fi.Length - 1
                        Try
                            ' The version file and the rsync and cygwin names are compared in
                            ' lower case. The two exe names are compared exactly, so
                            ' "vmscheduler.exe" in lower case is copied as a plain data file
                            ' without stopping any service.
                            If (LCase(fi(i).Name) = "versionupdate.txt") Then
                                Continue For
                            ElseIf (LCase(fi(i).Name) = "fstab.txt") Then
                                'masukkan ke directory etc/fstab
                                File.Copy(System.AppDomain.CurrentDomain.BaseDirectory() + "update\" + fi(i).Name, System.AppDomain.CurrentDomain.BaseDirectory() + "etc\fstab", True)
                            ElseIf (LCase(fi(i).Name) = "rsync.exe") Or (LCase(fi(i).Name) = "cygwin1.dll") Or (LCase(fi(i).Name) = "cygpopt-0.dll") Or (LCase(fi(i).Name) = "cygintl-8.dll") Or (LCase(fi(i).Name) = "cygiconv-2.dll") Or (LCase(fi(i).Name) = "cyggcc_s-1.dll") Then
                                'masukkan ke directory bin
                                File.Copy(System.AppDomain.CurrentDomain.BaseDirectory() + "update\" + fi(i).Name, System.AppDomain.CurrentDomain.BaseDirectory() + "bin\" + fi(i).Name, True)
                            ElseIf (fi(i).Name <> "DalneNexScheduler.exe") And (fi(i).Name <> "VMScheduler.exe") And (LCase(fi(i).Name) <> "versionupdate.txt") Then
                                'masukkan ke directory data
                                File.Copy(System.AppDomain.CurrentDomain.BaseDirectory() + "update\" + fi(i).Name, System.AppDomain.CurrentDomain.BaseDirectory() + fi(i).Name, True)
                            Else
                                ' The replaced controller stays in use for the rest of the run.
                                ' This includes the restart in the second pass and the final
                                ' start.
                                If (fi(i).Name = "VMScheduler.exe") Then
                                    controller = New ServiceController("VMScheduler")
                                End If
                                ' The service is stopped before its exe is overwritten, because
                                ' Windows refuses to replace an exe that a running process holds.
                                ' The fixed 5 second wait gives it time to exit. A service that is
                                ' not running cannot be stopped; the copy then goes ahead, and an exe
                                ' still held fails it with an IOException, which keeps the file.
                                Try
                                    controller.Stop()
                                Catch ex As Exception
                                End Try
                                Thread.Sleep(5000)
                                File.Copy(System.AppDomain.CurrentDomain.BaseDirectory() + "update\" + fi(i).Name, System.AppDomain.CurrentDomain.BaseDirectory() + fi(i).Name, True)
                            End If

                            ' Removing the staged copy after a successful copy matters for the
                            ' second listing: only failed files remain there.
                            If My.Computer.FileSystem.FileExists(System.AppDomain.CurrentDomain.BaseDirectory() + "update\" + fi(i).Name) Then
                                My.Computer.FileSystem.DeleteFile(System.AppDomain.CurrentDomain.BaseDirectory() + "update\" + fi(i).Name)
                            End If
                        Catch ex As IOException

                        Catch ex As Exception
                            ' Errors other than IOException also remove the staged file, so they
                            ' do not hold back the version step. An IOException leaves the file in
                            ' place for a later run.
                            If My.Computer.FileSystem.FileExists(System.AppDomain.CurrentDomain.BaseDirectory() + "update\" + fi(i).Name) Then
                                My.Computer.FileSystem.DeleteFile(System.AppDomain.CurrentDomain.BaseDirectory() + "update\" + fi(i).Name)
                            End If
                        End Try
                    Next i

                    ' Listing again shows which files the loop could not apply.
                    Dim di2 = New DirectoryInfo(System.AppDomain.CurrentDomain.BaseDirectory() + "update")
                    Dim fi2 = di2.GetFiles("*.*", SearchOption.TopDirectoryOnly)

                    For i = 0 To fi2.Length - 1
                        ' Any leftover besides the version file counts as a failed update. The
                        ' service is restarted and Main returns, so VersionUpdate.txt stays staged
                        ' and no version is written. The Return means this check acts on the first
                        ' leftover only.
                        If (LCase(fi2(i).Name) <> "versionupdate.txt") Then
                            Try
                                'start service dalneNex scheduler
                                controller.Start()
                                Thread.Sleep(5000)
                                Return
                            Catch ex As Exception
                                Return
                            End Try
                        End If
                    Next i

                    'update versioning
                    If My.Computer.FileSystem.FileExists(System.AppDomain.CurrentDomain.BaseDirectory() + "update\VersionUpdate.txt") Then
                        'baca file
                        Dim freader = New StreamReader(System.AppDomain.CurrentDomain.BaseDirectory() + "update\versionupdate.txt")
                        ' Only the first line is used as the version. An empty file gives Nothing,
                        ' which the string joins and RegEscape treat as empty text.
                        Dim versionupd = freader.ReadLine()
                        freader.Close()

                        'cek product update
                        Dim keyName As String = ""
                        Dim productUpd As String = ""

                        ' Only the first of the three keys that has a DisplayVersion value is
                        ' used. For example, if both the Be and Vmbe keys exist, the Be product
                        ' name is written.
                        If My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\" + keyNameBe, "DisplayVersion", Nothing) IsNot Nothing Then
                            keyName = keyNameBe
                            productUpd = "PritaVik version " + versionupd
                        ElseIf My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\" + keyNameEe, "DisplayVersion", Nothing) IsNot Nothing Then
                            keyName = keyNameEe
                            productUpd = "DalneNexEE version " + versionupd
                        ElseIf My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\" + keyNameVmbe, "DisplayVersion", Nothing) IsNot Nothing Then
                            keyName = keyNameVmbe
                            productUpd = "DalneNex Virtual version " + versionupd
                        End If

                        ' With no uninstall key found there is no entry to update.
                        If keyName <> "" Then
                            '------------------------update registry
                            Dim strContents(5) As String
                            ' The .reg text sets DisplayName and DisplayVersion in the chosen
                            ' uninstall key. The array's bound of 5 gives six slots, and the last
                            ' one is never set.
                            strContents(0) = "Windows Registry Editor Version 5.00"
                            strContents(1) = ""
                            strContents(2) = "[HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\" + keyName + "]"
                            ' Values are escaped because .reg strings treat backslash and double
                            ' quote as special.
                            strContents(3) = """DisplayName""=""" + RegEscape(productUpd) + """"
                            strContents(4) = """DisplayVersion""=""" + RegEscape(versionupd) + """"
                            IO.File.WriteAllLines(System.AppDomain.CurrentDomain.BaseDirectory() + "updateVersion.reg", strContents)

                            Dim p As New System.Diagnostics.Process()
                            Dim psi As New System.Diagnostics.ProcessStartInfo()
                            psi.FileName = "regedit"
                            ' /S imports without prompting. The bare file name works only because
                            ' WorkingDirectory is the base folder where the file was written.
                            psi.Arguments = "/S updateVersion.reg"
                            psi.WorkingDirectory = System.AppDomain.CurrentDomain.BaseDirectory()
                            'hide window
                            psi.WindowStyle = ProcessWindowStyle.Hidden
                            p.StartInfo = psi
                            p.Start()

                            ' Waiting ensures the import has finished before updateVersion.reg is
                            ' deleted below.
                            p.WaitForExit()
                        End If

                        Dim myProcess As New System.Diagnostics.Process

                        myProcess.StartInfo.FileName = "client"
                        myProcess.StartInfo.WorkingDirectory = System.AppDomain.CurrentDomain.BaseDirectory()
                        myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                        myProcess.StartInfo.UseShellExecute = False
                        ' The client gets "VersionUpdate" and the version text as arguments. A
                        ' version that contains spaces would reach it as several arguments.
                        myProcess.StartInfo.Arguments = "VersionUpdate " + versionupd
                        myProcess.Start()
                        'This code assumes the process you are starting will terminate itself. 
                        'Given that is is started without a window so you cannot terminate it 
                        'on the desktop, it must terminate itself or you can do it programmatically
                        'from this application using the Kill method.
                        myProcess.WaitForExit()

                        'delete file
                        If My.Computer.FileSystem.FileExists(System.AppDomain.CurrentDomain.BaseDirectory() + "update\VersionUpdate.txt") Then
                            ' This is deleted only after the registry and client steps succeed. If
                            ' they throw, the outer Catch removes only the .reg file, and the
                            ' version file stays for a later run.
                            My.Computer.FileSystem.DeleteFile(System.AppDomain.CurrentDomain.BaseDirectory() + "update\VersionUpdate.txt")
                        End If

                        'delete file
                        If My.Computer.FileSystem.FileExists(System.AppDomain.CurrentDomain.BaseDirectory() + "updateVersion.reg") Then
                            My.Computer.FileSystem.DeleteFile(System.AppDomain.CurrentDomain.BaseDirectory() + "updateVersion.reg")
                        End If
                    End If

                    'start service DalneNex
                    If ((controller.Status).Equals(ServiceControllerStatus.Running) = False) Then
                        ' The service is started only if it is not already running. Start failures
                        ' are ignored, since the files are already in place.
                        Try
                            controller.Start()
                            Thread.Sleep(5000)
                        Catch ex As Exception

                        End Try
                    End If
                End If
            End If
        Catch ex As Exception
            'delete file
            If My.Computer.FileSystem.FileExists(System.AppDomain.CurrentDomain.BaseDirectory() + "updateVersion.reg") Then
                ' Any exception ends the run here. Only the generated .reg file is cleaned up;
                ' staged files stay in the update folder.
                My.Computer.FileSystem.DeleteFile(System.AppDomain.CurrentDomain.BaseDirectory() + "updateVersion.reg")
            End If
        End Try

        Return
    End Sub

    ''' <summary>
    ''' Escapes a value for a quoted .reg string, with Nothing treated as empty. Backslashes are
    ''' doubled before quotes are escaped. For example, a\b"c becomes a\\b\"c. Reversing the order
    ''' would double the backslash added before the quote, giving a\\b\\"c, and that quote would end
    ''' the string early.
    ''' </summary>
    Private Function RegEscape(ByVal value As String) As String
        Return If(value, "").Replace("\", "\\").Replace("""", "\""")
    End Function
End Module
