''' <summary>
''' Reads CompanyID, ComputerID and AWCServer from admin.config beside the executable. It then maps
''' the first command-line argument, compared case-insensitively, to one Client call or a fixed
''' sequence of calls on a new Client. The config values stay in module fields and are not passed to
''' Client here. LOG and VERSIONUPDATE need a second argument, and any exception they raise is
''' printed to the console.
''' </summary>
Module ClientModule
    Private strCompanyID, strComputerID, strAWCServer As String
    Private ConfigFile As String = AppDomain.CurrentDomain.BaseDirectory & "admin.config"
    Private JobFile As String = AppDomain.CurrentDomain.BaseDirectory & "Jobs.txt"

    Sub Main(ByVal cmdArgs() As String)
        If IO.File.Exists(ConfigFile) Then
            For Each line As String In IO.File.ReadAllLines(ConfigFile)
                If line.Contains("CompanyID=") Then
                    ' Mid is 1-based, so offset 11 skips the ten characters of "CompanyID=" only
                    ' when the key starts the line; "CompanyID= ABC" gives "ABC" after Trim.
                    strCompanyID = Trim(Mid(line, 11))
                ElseIf line.Contains("ComputerID=") Then
                    ' Offset 12 skips the eleven characters of "ComputerID=".
                    strComputerID = Trim(Mid(line, 12))
                ElseIf line.Contains("AWCServer=") Then
                    strAWCServer = Trim(Mid(line, 11))
                End If
            Next
        End If

        If cmdArgs.Length > 0 Then
            Dim arg As String = cmdArgs.ElementAt(0)

            Dim awc As New Client

            Select Case UCase(arg)
                Case "INITIALIZE"
                    awc.SendComputerDetails()
                    awc.Update()
                    awc.License()
                    awc.CheckForUpdate()
                Case "LOG"
                    Try
                        ' Limit -1 splits on every pipe, and indexes 0 to 4 must all exist:
                        ' "a|b|c|d|e" works, while "a|b|c|d" or a missing second argument throws
                        ' into the Catch below.
                        Dim LogData() As String = Split(cmdArgs(1), "|", -1)
                        awc.SendLogDetails(LogData(0), LogData(1), LogData(2), LogData(3), LogData(4))
                    Catch ex As Exception
                        Console.WriteLine(ex.ToString)
                    End Try
                Case "COMPUTER"
                    awc.SendComputerDetails()
                Case "CHECKUPDATE"
                    awc.CheckForUpdate()
                    awc.Update()
                Case "VERSION"
                    awc.Update()
                Case "VERSIONUPDATE"
                    Try
                        Dim newversion As String = cmdArgs(1)
                        awc.UpdateVersion(newversion)
                    Catch ex As Exception
                        Console.WriteLine(ex.ToString)
                    End Try
                Case "LICENSE"
                    awc.License()
                Case "TESTRUN"
            End Select
        End If
    End Sub


End Module
