' Connects this machine to a remote server by posting small XML documents over HTTPS and acting on
' the text replies. The constructor must run first: it reads CompanyID, ComputerID and AWCServer
' from admin.config, and it generates and saves a ComputerID when none is set. Most requests then
' check those three fields and quietly do nothing when one is empty. CheckForUpdate reads a status
' code from the server and calls GetPass and GetJobs, which rewrite admin.config and Jobs.txt.
' SendLogDetails scores a job's log file with GetLastRunResult, adds a row to LogSummary.txt
' through UpdateLogfile, and then posts the result.
Imports System.IO
Imports System.Text
Imports System.Net
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates

Imports Microsoft.Win32
Imports System.Management

Public Class Client
    ''' <summary>
    ''' Both paths are built on the application's base directory, so they don't depend on the
    ''' current working directory. The constructor, CheckMode and GetPass read and rewrite
    ''' admin.config, while GetJobs, ListJobs and UpdateJobs use Jobs.txt.
    ''' </summary>
    Private ConfigFile As String = AppDomain.CurrentDomain.BaseDirectory & "admin.config"
    Private JobFile As String = AppDomain.CurrentDomain.BaseDirectory & "Jobs.txt"
    ''' <summary>
    ''' These three fields are set only by the constructor, and GetPass and GetJobs never change
    ''' them. An empty value makes most request methods return early.
    ''' </summary>
    Private strCompanyID As String
    Private strComputerID As String
    Private strAWCServer As String

    ''' <summary>
    ''' Used as the process-wide certificate callback. It returns True only when the platform
    ''' reported no SSL policy errors, so it passes on the normal validation result and widens
    ''' nothing.
    ''' </summary>
    Public Function AcceptAllCertifications(ByVal sender As Object, ByVal certification As X509Certificate, ByVal chain As X509Chain, ByVal sslPolicyErrors As SslPolicyErrors) As Boolean
        Return sslPolicyErrors = SslPolicyErrors.None
    End Function

    Public Sub New()
        Try
            If File.Exists(ConfigFile) = True Then
                Dim cLines() As String = File.ReadAllLines(ConfigFile)
                For Each Line As String In cLines
                    ' The test is Contains, not StartsWith, so a line holding the key anywhere
                    ' still matches, and Mid still cuts a fixed count of characters. The key
                    ' "CompanyID=" is ten characters, so Mid(Line, 11) keeps the rest of the line.
                    ' Likewise "ComputerID=" is eleven characters, giving Mid(Line, 12).
                    If Line.Contains("CompanyID=") = True Then
                        strCompanyID = Trim(Mid(Line, 11))
                    ElseIf Line.Contains("ComputerID=") = True Then
                        strComputerID = Trim(Mid(Line, 12))
                    ElseIf Line.Contains("AWCServer=") = True Then
                        strAWCServer = Trim(Mid(Line, 11))
                    End If
                Next
            End If
        Catch ex As Exception

        End Try

        ' A missing ComputerID line leaves this field Nothing, and VB treats Nothing =
        ' String.Empty as True, so both cases lead here. The rewrite assumes the file has at least
        ' five lines and that ComputerID is the fifth; a missing or shorter file is left as it is.
        If strComputerID = String.Empty Then
            Try
                Dim cLines() As String = File.ReadAllLines(ConfigFile)
                Dim si As New ComputerInfo
                strComputerID = si.MachineID
                cLines(4) = "ComputerID=" & strComputerID
                Dim sw1 As New StreamWriter(ConfigFile, False)
                sw1.Write("")
                sw1.Close()

                ' Each line is appended with its own writer and a CRLF, so the rewritten file ends
                ' with a line break even if the original did not.
                For Each Line As String In cLines
                    Dim sw As New StreamWriter(ConfigFile, True)
                    sw.Write(Line & vbCrLf)
                    sw.Close()
                Next
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Every failure here, including a non-200 reply, is caught and ignored, so the caller gets no
    ''' signal whether the check ran.
    ''' </summary>
    Public Sub CheckForUpdate()
        If strAWCServer = String.Empty Then Exit Sub
        If strCompanyID = String.Empty Then Exit Sub
        If strComputerID = String.Empty Then Exit Sub

        Dim DataToSend As String = "<?xml version='1.0' encoding='utf-8'?>" & vbCrLf
        DataToSend &= "<UpdateInfo>" & vbCrLf
        DataToSend &= "<CompanyID>" & strCompanyID & "</CompanyID>" & vbCrLf
        DataToSend &= "<ComputerID>" & strComputerID & "</ComputerID>" & vbCrLf
        DataToSend &= "</UpdateInfo>"
        Try
            Dim buffer() As Byte = Encoding.UTF8.GetBytes(DataToSend)

            ' The host comes straight from the AWCServer config value, so that value must be a
            ' bare host name, with an optional port, and no scheme.
            Dim request As HttpWebRequest = WebRequest.Create("https://" & strAWCServer & "/Data/_CheckUpdate.php")
            request.Method = "POST"
            request.ContentLength = buffer.Length
            request.ContentType = "text/xml"
            Using stream As Stream = request.GetRequestStream()
                stream.Write(buffer, 0, buffer.Length)
            End Using

            Dim FileText As String

            Dim response As HttpWebResponse = request.GetResponse()
            If response.StatusCode <> HttpStatusCode.OK Then
                Dim message As String = String.Format("POST failed. Received HTTP {0}", response.StatusCode)
                Throw New ApplicationException(message)
            End If

            Dim responseStream As Stream = response.GetResponseStream()
            Dim readStream As New StreamReader(responseStream)
            FileText = readStream.ReadToEnd

            ' The reply is compared as an exact whole string. A trailing newline or any unknown
            ' code falls through every branch and does nothing, and "1003" is also handled as no
            ' action.
            If FileText = "0000" Then
                'up-to-date
                Exit Sub
            ElseIf FileText = "1001" Then
                'There is new jobs to update
                GetJobs()
                Exit Sub
            ElseIf FileText = "1002" Then
                'There is a password update - update password
                GetPass()
                ' The password is refreshed before the jobs are fetched. Both calls swallow their
                ' own errors, so a failed GetPass does not stop GetJobs.
                GetJobs()
                Exit Sub
            ElseIf FileText = "1003" Then
                'There is a Config Update
                Exit Sub

            End If
        Catch ex As Exception

        End Try
        
    End Sub

    ''' <summary>
    ''' Unlike the other requests, this one does not check whether CompanyID is empty. An empty
    ''' value is sent as an empty element.
    ''' </summary>
    Public Function VerifyCompanyID() As String
        Dim FileText As String

        Dim DataToSend As String = "<?xml version='1.0' encoding='utf-8'?>" & vbCrLf
        DataToSend &= "<Client>" & vbCrLf
        DataToSend &= "<CompanyID>" & strCompanyID & "</CompanyID>" & vbCrLf
        DataToSend &= "</Client>"
        Try

            ' ServicePointManager's callback is global to the application domain, so once this
            ' method runs, every later HTTPS request in the process uses AcceptAllCertifications.
            ServicePointManager.ServerCertificateValidationCallback = AddressOf AcceptAllCertifications


            Dim buffer() As Byte = Encoding.UTF8.GetBytes(DataToSend)

            ' The host here is fixed rather than taken from AWCServer, so verification works
            ' before a server is configured.
            Dim request As HttpWebRequest = WebRequest.Create("https://cloud.example/Data/_VerifyCompanyID.php")
            request.Method = "POST"
            request.ContentLength = buffer.Length
            request.ContentType = "text/xml"
            Using stream As Stream = request.GetRequestStream()
                stream.Write(buffer, 0, buffer.Length)
            End Using

            Dim response As HttpWebResponse = request.GetResponse()
            If response.StatusCode <> HttpStatusCode.OK Then
                Dim message As String = String.Format("POST failed. Received HTTP {0}", response.StatusCode)
                Throw New ApplicationException(message)
            End If

            Dim responseStream As Stream = response.GetResponseStream()
            Dim readStream As New StreamReader(responseStream)
            FileText = readStream.ReadToEnd


        Catch ex As Exception
            ' Every failure, including a non-200 status, is reported to the caller as this one
            ' fixed string rather than as the exception.
            FileText = "FailedToConnect"
        End Try

        Return FileText

    End Function

    ''' <summary>
    ''' Reads the seventh line of admin.config by position and drops its first five characters. For
    ''' example, a line "Mode=Backup" gives "Backup". Files with fewer than seven lines give "". A
    ''' missing file throws to the caller, because there is no Try here.
    ''' </summary>
    Public Function CheckMode() As String
        Dim rMode As String = ""
        Dim cLines() As String = File.ReadAllLines(ConfigFile)

        If cLines.Length >= 7 Then
            rMode = Trim(Mid(cLines(6), 6))
        End If

        Return rMode
    End Function

    ''' <summary>
    ''' Only AWCServer and CompanyID are required. An empty ComputerID is still sent, as an empty
    ''' element.
    ''' </summary>
    Public Function SendComputerDetails() As String
        If strAWCServer = String.Empty Or strCompanyID = String.Empty Then Return Nothing

        Dim ci As New ComputerInfo
        Dim DataToSend As String = "<?xml version='1.0' encoding='utf-8'?>" & vbCrLf
        DataToSend &= "<ComputerInfo>" & vbCrLf
        DataToSend &= "<CompanyID>" & strCompanyID & "</CompanyID>" & vbCrLf
        DataToSend &= "<ComputerID>" & strComputerID & "</ComputerID>" & vbCrLf
        DataToSend &= "<Computername>" & System.Environment.MachineName & "</Computername>" & vbCrLf
        ' The values are inserted without escaping. A value holding "<" or "&" would produce XML
        ' the server may not parse.
        DataToSend += "<IP>" + ci.IPAddress + "</IP>" + vbCrLf
        DataToSend += "<OS>" + ci.OsName + "</OS>" + vbCrLf
        DataToSend += "<HardwareType>" + ci.HardwareType + "</HardwareType>" + vbCrLf
        DataToSend &= "<IsVMHost>0</IsVMHost>" & vbCrLf
        DataToSend &= "</ComputerInfo>"

        Dim FileText As String

        Try
            Dim buffer() As Byte = Encoding.UTF8.GetBytes(DataToSend)

            Dim request As HttpWebRequest = WebRequest.Create("https://" & strAWCServer & "/Data/_Send_ComputerDetails.php")
            request.Method = "POST"
            request.ContentLength = buffer.Length
            request.ContentType = "text/xml"
            Using stream As Stream = request.GetRequestStream()
                stream.Write(buffer, 0, buffer.Length)
            End Using

            Dim response As HttpWebResponse = request.GetResponse()
            If response.StatusCode <> HttpStatusCode.OK Then
                Dim message As String = String.Format("POST failed. Received HTTP {0}", response.StatusCode)
                Throw New ApplicationException(message)
            End If

            Dim responseStream As Stream = response.GetResponseStream()
            Dim readStream As New StreamReader(responseStream)
            FileText = readStream.ReadToEnd

        Catch ex As Exception
            ' Failures come back as text starting with "error:" followed by the full exception, so
            ' callers must check the prefix to tell an error from a server reply.
            FileText = "error:" & ex.ToString
        End Try

        Return FileText
    End Function

    ''' <summary>
    ''' The Result argument is always replaced with GetLastRunResult's verdict, so the value the
    ''' caller passes is never used.
    ''' </summary>
    Public Function SendLogDetails(ByVal JobID As String, ByVal StartTime As String, ByVal EndTime As String, ByVal Duration As String, ByVal Result As String, ByVal LogFilename As String) As String
        If strAWCServer = String.Empty Or strCompanyID = String.Empty Or strComputerID = String.Empty Then
            ' Without full configuration the run is still scored and recorded in LogSummary.txt,
            ' but nothing is sent and Nothing is returned.
            Result = GetLastRunResult(LogFilename)
            UpdateLogfile(JobID.ToString, StartTime.ToString, EndTime.ToString, Duration.ToString, Result.ToString, LogFilename.ToString)

            Return Nothing
        End If

        Result = GetLastRunResult(LogFilename)

        Dim DataToSend As String = "<?xml version='1.0' encoding='utf-8'?>" & vbCrLf
        DataToSend &= "<Logs>" & vbCrLf
        DataToSend &= "<CompanyID>" & strCompanyID & "</CompanyID>" & vbCrLf
        DataToSend &= "<ComputerID>" & strComputerID & "</ComputerID>" & vbCrLf
        DataToSend &= "<JobID>" & JobID.ToString & "</JobID>" & vbCrLf
        DataToSend &= "<JobStart>" & StartTime.ToString & "</JobStart>" & vbCrLf
        DataToSend &= "<JobEnd>" & EndTime.ToString & "</JobEnd>" & vbCrLf
        DataToSend &= "<Duration>" & Duration.ToString & "</Duration>" & vbCrLf
        DataToSend &= "<JobResult>" & Result.ToString & "</JobResult>" & vbCrLf
        DataToSend &= "<LogFile>" & LogFilename.ToString & "</LogFile>" & vbCrLf
        DataToSend &= "</Logs>" & vbCrLf

        Dim FileText As String

        ' The local summary is written before the POST, so a network failure still leaves the run
        ' recorded on disk.
        UpdateLogfile(JobID.ToString, StartTime.ToString, EndTime.ToString, Duration.ToString, Result.ToString, LogFilename.ToString)

        Try
            Dim buffer() As Byte = Encoding.UTF8.GetBytes(DataToSend)

            Dim request As HttpWebRequest = WebRequest.Create("https://" & strAWCServer & "/Data/_Send_LogDetails.php")
            request.Method = "POST"
            request.ContentLength = buffer.Length
            request.ContentType = "text/xml"
            Using stream As Stream = request.GetRequestStream()
                stream.Write(buffer, 0, buffer.Length)
            End Using

            Dim response As HttpWebResponse = request.GetResponse()
            If response.StatusCode <> HttpStatusCode.OK Then
                Dim message As String = String.Format("POST failed. Received HTTP {0}", response.StatusCode)
                Throw New ApplicationException(message)
            End If

            Dim responseStream As Stream = response.GetResponseStream()
            Dim readStream As New StreamReader(responseStream)
            FileText = readStream.ReadToEnd


        Catch ex As Exception
            ' The exception is appended to Error.txt in the base directory and the caller gets
            ' Nothing.
            My.Computer.FileSystem.WriteAllText(AppDomain.CurrentDomain.BaseDirectory & "Error.txt", ex.ToString, True)
            FileText = Nothing
        End Try

        Return FileText
    End Function

    ''' <summary>
    ''' Reports the local job list so the server can compare it with its own copy.
    ''' </summary>
    Public Function UpdateJobs() As String
        If strAWCServer = String.Empty Or strCompanyID = String.Empty Or strComputerID = String.Empty Then Return Nothing

        Dim DataToSend As String = "<?xml version='1.0' encoding='utf-8'?>" & vbCrLf
        DataToSend &= "<JobData>" & vbCrLf
        DataToSend &= "<CompanyID>" & strCompanyID & "</CompanyID>" & vbCrLf
        DataToSend &= "<ComputerID>" & strComputerID & "</ComputerID>" & vbCrLf

        ' This read is outside the Try, so a missing Jobs.txt throws to the caller instead of
        ' returning Nothing.
        DataToSend &= "<JobCount>" & File.ReadAllLines(JobFile).Count.ToString & "</JobCount>" & vbCrLf

        ' The ListJobs output is embedded without XML escaping, so the job text must not contain
        ' markup characters.
        DataToSend &= "<Jobs>" & ListJobs() & "</Jobs>" & vbCrLf

        DataToSend &= "</JobData>"

        Dim FileText As String

        Try
            Dim buffer() As Byte = Encoding.UTF8.GetBytes(DataToSend)

            Dim request As HttpWebRequest = WebRequest.Create("https://" & strAWCServer & "/Data/_Update_Jobs_V2.php")
            request.Method = "POST"
            request.ContentLength = buffer.Length
            request.ContentType = "text/xml"
            Using stream As Stream = request.GetRequestStream()
                stream.Write(buffer, 0, buffer.Length)
            End Using

            Dim response As HttpWebResponse = request.GetResponse()
            If response.StatusCode <> HttpStatusCode.OK Then
                Dim message As String = String.Format("POST failed. Received HTTP {0}", response.StatusCode)
                Throw New ApplicationException(message)
            End If

            Dim responseStream As Stream = response.GetResponseStream()
            Dim readStream As New StreamReader(responseStream)
            FileText = readStream.ReadToEnd


        Catch ex As Exception
            FileText = Nothing
        End Try

        Return FileText
    End Function


    ''' <summary>
    ''' Joins the Jobs.txt lines, with "[#]" after each one. For example, lines "a" and "b" give
    ''' "a[#]b[#]". A missing or unreadable file gives "".
    ''' </summary>
    Private Function ListJobs() As String
        Dim str As String = ""
        Try
            Dim lines() As String = IO.File.ReadAllLines(JobFile)
            For Each job As String In lines
                str &= job & "[#]"
            Next
        Catch ex As Exception

        End Try
       
        Return str
    End Function

    ''' <summary>
    ''' Scores an rsync-style log in the Logs subfolder by searching for marker strings. InStr is
    ''' 1-based and returns 0 when the text is not found, and CompareMethod.Text makes the search
    ''' case-insensitive.
    ''' </summary>
    Private Function GetLastRunResult(ByVal Filename As String) As String
        Dim lRes As String = ""

        Dim FullFileName As String = AppDomain.CurrentDomain.BaseDirectory & "Logs\" & Filename
        Try
            Dim logtext As String
            Dim ByteReceived, TotalSize, RSync310Error, RSync309Error As Integer
            logtext = File.ReadAllText(FullFileName)

            ' This marker has two spaces between "bytes" and "received", so it must match the
            ' log's spacing exactly.
            ByteReceived = InStr(logtext, "bytes  received", CompareMethod.Text)
            TotalSize = InStr(logtext, "total size is", CompareMethod.Text)

            RSync310Error = InStr(logtext, "[sender=3.1.0]", CompareMethod.Text)
            RSync309Error = InStr(logtext, "[sender=3.0.9]", CompareMethod.Text)


            ' A run counts as finished only when both summary markers appear. If it also contains
            ' either sender marker, it is "Completed with errors". For example, a log with both
            ' markers and "[sender=3.1.0]" scores as "Completed with errors", and a log with only
            ' "total size is" scores as "Failed".
            If ByteReceived > 0 And TotalSize > 0 Then
                If RSync310Error > 0 Then
                    lRes = "Completed with errors"
                    GoTo 10
                ElseIf RSync309Error > 0 Then
                    lRes = "Completed with errors"
                    GoTo 10
                Else
                    lRes = "Successful"
                    GoTo 10
                End If
            Else
                lRes = "Failed"
                GoTo 10
            End If
        Catch ex As Exception
            ' A log that cannot be read is a run that did not finish: "Failed". Every other path
            ' jumps to label 10 with a verdict set.
            lRes = "Failed"
        End Try

10:
        Return lRes
    End Function

    ''' <summary>
    ''' Adds one run to LogSummary.txt as a pipe-separated row. It relies on DataMgr for reading and
    ''' writing the file, and it assumes the table has at least six columns.
    ''' </summary>
    Private Sub UpdateLogfile(ByVal JobID As String, ByVal StartTime As String, ByVal EndTime As String, ByVal Duration As String, ByVal Result As String, ByVal LogFile As String)
        Dim Table As New DataTable
        Dim LogSummary As String = AppDomain.CurrentDomain.BaseDirectory & "LogSummary.txt"
        Dim dm As New DataMgr

        Try
            Table = dm.LogsToDataTable(LogSummary, "|"c)

            Dim dr As DataRow = Table.NewRow
            dr.Item(0) = JobID
            dr.Item(1) = StartTime
            dr.Item(2) = EndTime
            dr.Item(3) = Duration
            dr.Item(4) = Result
            dr.Item(5) = LogFile
            ' Inserting at index 0 places the newest run at the top of the summary when DataMgr
            ' writes the table back.
            Table.Rows.InsertAt(dr, 0)

            dm.DataTableToLogFile(LogSummary, Table)

        Catch ex As Exception
            My.Computer.FileSystem.WriteAllText(AppDomain.CurrentDomain.BaseDirectory & "Error.txt", ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces Jobs.txt with the server's job list. The reply is split into jobs on "#" and each
    ''' job into fields on "|".
    ''' </summary>
    Private Sub GetJobs()
        If strAWCServer = String.Empty Then Exit Sub

        Dim DataToSend As String = "<?xml version='1.0' encoding='utf-8'?>" & vbCrLf
        DataToSend &= "<ComputerInfo>" & vbCrLf
        ' The CompanyID and ComputerID properties return the same fields that the other methods
        ' use directly.
        DataToSend += "<CompanyID>" + CompanyID + "</CompanyID>" + vbCrLf
        DataToSend += "<ComputerID>" + ComputerID + "</ComputerID>" + vbCrLf
        DataToSend &= "</ComputerInfo>"

        Try
            Dim buffer() As Byte = Encoding.UTF8.GetBytes(DataToSend)

            Dim request As HttpWebRequest = WebRequest.Create("https://" & strAWCServer & "/Data/_Get_Jobs.php")
            request.Method = "POST"
            request.ContentLength = buffer.Length
            request.ContentType = "text/xml"
            Using stream As Stream = request.GetRequestStream()
                stream.Write(buffer, 0, buffer.Length)
            End Using

            Dim response As HttpWebResponse = request.GetResponse()
            If response.StatusCode <> HttpStatusCode.OK Then
                Dim message As String = String.Format("POST failed. Received HTTP {0}", response.StatusCode)
                Throw New ApplicationException(message)
            End If

            Dim responseStream As Stream = response.GetResponseStream()
            Dim readStream As New StreamReader(responseStream)
            Dim FileText As String = readStream.ReadToEnd

            Dim jobs() As String = Split(FileText, "#")
            ' Jobs.txt is emptied before the new jobs are written. If parsing fails after this
            ' point, the file is left empty or only partly written.
            Dim sw1 As New StreamWriter(JobFile, False)
            sw1.Write("")
            sw1.Close()

            Dim sw As New StreamWriter(JobFile, True)
            For Each job As String In jobs
                Dim fields() As String = Split(job, "|")

                ' A job with fewer than ten fields, such as the empty one after a trailing "#", is
                ' not written.
                If fields.Length < 10 Then Continue For
                ' Field 9 is compared as an exact string. For a job of this type, field 11 is
                ' replaced by Crypto.Encrypt's output, keyed on the machine name, before the job
                ' is saved.
                If fields(9) = "Rsync Server" Then
                    fields(11) = Crypto.Encrypt(fields(11), System.Environment.MachineName)
                End If

                Dim WriteString As String = fields(0)
                ' The loop stops at Length - 2, so the last field of every job is not written. For
                ' example, a job with twelve fields keeps fields 0 to 10.
                For i = 1 To fields.Length - 2
                    WriteString &= "|" & fields(i)
                Next

                sw.WriteLine(WriteString)
            Next
            sw.Close()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fetches a new application password and stores it in place of the first line of admin.config.
    ''' </summary>
    Private Sub GetPass()
        If strAWCServer = String.Empty Then Exit Sub

        Dim DataToSend As String = "<?xml version='1.0' encoding='utf-8'?>" & vbCrLf
        DataToSend &= "<ComputerInfo>" & vbCrLf
        DataToSend += "<CompanyID>" + CompanyID + "</CompanyID>" + vbCrLf
        DataToSend += "<ComputerID>" + ComputerID + "</ComputerID>" + vbCrLf
        DataToSend &= "</ComputerInfo>"

        Try
            Dim buffer() As Byte = Encoding.UTF8.GetBytes(DataToSend)

            Dim request As HttpWebRequest = WebRequest.Create("https://" & strAWCServer & "/Data/_Get_AppPass.php")
            request.Method = "POST"
            request.ContentLength = buffer.Length
            request.ContentType = "text/xml"
            Using stream As Stream = request.GetRequestStream()
                stream.Write(buffer, 0, buffer.Length)
            End Using

            Dim response As HttpWebResponse = request.GetResponse()
            If response.StatusCode <> HttpStatusCode.OK Then
                Dim message As String = String.Format("POST failed. Received HTTP {0}", response.StatusCode)
                Throw New ApplicationException(message)
            End If

            Dim responseStream As Stream = response.GetResponseStream()
            Dim readStream As New StreamReader(responseStream)
            Dim FileText As String = readStream.ReadToEnd

            'Update the Pass on the system 
            Dim cLines() As String = File.ReadAllLines(ConfigFile)
            ' The whole reply is passed to Crypto.Encrypt, including any whitespace. This
            ' overwrites index 0 by position, so admin.config must already exist with the password
            ' on its first line.
            cLines(0) = "AppPW=" & Crypto.Encrypt(FileText, System.Environment.MachineName)

            Dim sw As New StreamWriter(ConfigFile, False)
            sw.Write("")
            sw.Close()

            For Each Line As String In cLines
                Dim sw1 As New StreamWriter(ConfigFile, True)
                sw1.Write(Line & vbCrLf)
                sw1.Close()
            Next

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' These properties are declared without a type, so they return Object, and each one simply
    ''' returns its backing field as loaded by the constructor.
    ''' </summary>
    Public ReadOnly Property CompanyID
        Get
            CompanyID = strCompanyID
        End Get
    End Property

    Public ReadOnly Property ComputerID
        Get
            ComputerID = strComputerID
        End Get
    End Property

    Public ReadOnly Property AWCServer
        Get
            AWCServer = strAWCServer
        End Get
    End Property

End Class
