Imports System.IO
Imports System.Net
Imports System.Security.Cryptography
Imports System.Text
Imports System.Math
Imports System.Management
Imports Microsoft.Win32
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security
Imports System.Data.SqlClient
Imports System.Security.Principal

''' <summary>
''' Keeps one backup client machine in step with a central web server. The constructor reads the
''' company ID, computer ID and server host from admin.config, creating and saving a computer ID
''' when none is stored. Each network method then posts a small hand-built XML document carrying
''' those IDs to an HTTPS endpoint on that host. CheckForUpdate is the usual entry point: its reply
''' code decides which of GetJobs, GetPass, GetEmailNotification and GetRsyncServer run, and these
''' rewrite Jobs.txt, admin.config, email.config and the rsync files beside the executable. Other
''' methods report machine details, versions and job results, parse rsync logs in the Logs folder,
''' prune the run log and download update files; most swallow errors and leave files unchanged.
''' </summary>
Public Class Client
    ''' <summary>
    ''' All three files sit in the application base directory, which ends with a separator, so plain
    ''' concatenation yields a full path.
    ''' </summary>
    Private ConfigFile As String = AppDomain.CurrentDomain.BaseDirectory & "admin.config"
    Private EmailConfig As String = AppDomain.CurrentDomain.BaseDirectory & "email.config"
    Private JobFile As String = AppDomain.CurrentDomain.BaseDirectory & "Jobs.txt"
    ''' <summary>
    ''' Filled by the constructor; an unset field is Nothing, which VB compares as equal to
    ''' String.Empty, so the guarded network methods treat it as missing and skip their request.
    ''' </summary>
    Dim strCompanyID As String
    Dim strComputerID As String
    ''' <summary>
    ''' Host name only; each request prefixes it with the HTTPS scheme and appends an endpoint path.
    ''' EncryptionKey may overwrite it with the text EMPTY.
    ''' </summary>
    Dim strAWCServer As String
    Dim EncryptKey As String

    ''' <summary>
    ''' Installed as the process-wide certificate validation callback. It returns True only when
    ''' SslPolicyErrors is None, so a name mismatch, an untrusted chain or a missing certificate
    ''' makes the HTTPS request throw, and the callers catch that.
    ''' </summary>
    Public Function AcceptAllCertifications(ByVal sender As Object, ByVal certification As X509Certificate, ByVal chain As X509Chain, ByVal sslPolicyErrors As SslPolicyErrors) As Boolean
        Return sslPolicyErrors = SslPolicyErrors.None
    End Function

    ''' <summary>
    ''' Loads the three identifiers and, when no computer ID is stored, creates one and writes it
    ''' back. Any exception is swallowed and leaves the fields that were already set.
    ''' </summary>
    Sub New()
        Try
            'Read the config file to get the company ID and the computer ID (if the client server has been assign before)
            If File.Exists(ConfigFile) Then
                ' Keys are matched with Contains, not a prefix test, and the tests run in order,
                ' so a line is taken by the first key it contains.
                For Each strlines As String In File.ReadAllLines(ConfigFile)
                    If strlines.Contains("CompanyID=") Then
                        ' The value starts after the ten-character key: for the line "CompanyID=
                        ' 42 ", Mid from position 11 gives " 42 " and Trim gives "42". ComputerID=
                        ' is eleven characters, hence position 12 below, and AWCServer= is ten,
                        ' hence 11.
                        strCompanyID = Trim(Mid(strlines, 11))
                    ElseIf strlines.Contains("ComputerID=") Then
                        strComputerID = Trim(Mid(strlines, 12))
                    ElseIf strlines.Contains("AWCServer=") Then
                        strAWCServer = Trim(Mid(strlines, 11))
                    End If
                Next
            End If

            'Temp code to regenerate all computer IDs.
            If strComputerID = String.Empty Then
                Dim computerID() As String
                ' If admin.config is missing, this throws and the computer ID stays empty.
                computerID = File.ReadAllLines(ConfigFile)
                Dim cinfo As New ComputerInfo
                strComputerID = cinfo.MachineID
                ' The rewrite assumes admin.config has at least five lines with the computer ID on
                ' the fifth. With fewer lines this index throws, and the catch leaves
                ' strComputerID set in memory but unsaved.
                computerID(4) = "ComputerID=" & strComputerID
                Dim myWriter As StreamWriter
                ' The file is first truncated, then each line is appended with its own writer plus
                ' CRLF. The rewritten file therefore keeps every line in order and ends with a
                ' line break. GetPass rewrites admin.config the same way.
                myWriter = New StreamWriter(ConfigFile, False)
                myWriter.Write("")
                myWriter.Close()
                For Each line As String In computerID
                    myWriter = New StreamWriter(ConfigFile, True)
                    myWriter.Write(line & vbCrLf)
                    myWriter.Close()
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Asks the server whether anything changed for this computer and dispatches on the reply,
    ''' which must be exactly one of four codes. It needs all three identifiers. 0000 does nothing;
    ''' 1001 refreshes jobs, then e-mail settings; 1002 refreshes the stored password, then jobs;
    ''' 1003 rewrites the rsync files, then jobs. Any other reply, a non-OK status or any network
    ''' error is ignored.
    ''' </summary>
    Public Sub CheckForUpdate()
        If strAWCServer <> String.Empty AndAlso strCompanyID <> String.Empty AndAlso strComputerID <> String.Empty Then
            ' IDs are concatenated into the XML without escaping. They must not contain characters
            ' such as < or & for the document to stay well-formed.
            Dim strXml As String = "<?xml version='1.0' encoding='utf-8'?>" & vbCrLf
            strXml += "<UpdateInfo>" & vbCrLf
            strXml += "<CompanyID>" & strCompanyID & "</CompanyID>" & vbCrLf
            strXml += "<ComputerID>" & strComputerID & "</ComputerID>" & vbCrLf
            strXml += "</UpdateInfo>"
            Try
                ' The callback is static on ServicePointManager, so setting it here also governs
                ' every later HTTPS request in the process, including requests that never set it
                ' themselves.
                ServicePointManager.ServerCertificateValidationCallback = AddressOf AcceptAllCertifications
                Dim postBytes As Byte() = Encoding.UTF8.GetBytes(strXml)
                Dim AWCReq As HttpWebRequest = WebRequest.Create("https://" + strAWCServer + "/Data/_CheckUpdate.php")
                AWCReq.Method = "POST"
                AWCReq.ContentLength = postBytes.Length
                AWCReq.ContentType = "text/xml"
                ' Requests go through the system proxy using the current Windows credentials.
                AWCReq.Proxy = WebRequest.GetSystemWebProxy()
                AWCReq.Proxy.Credentials = CredentialCache.DefaultCredentials
                Using requestStream As Stream = AWCReq.GetRequestStream()
                    requestStream.Write(postBytes, 0, postBytes.Length)
                End Using

                ' GetResponse itself throws a WebException for error status codes, so this check
                ' only sees other non-OK statuses; both paths end in the empty catch.
                Dim AWCResp As HttpWebResponse = AWCReq.GetResponse()
                If (AWCResp.StatusCode <> HttpStatusCode.OK) Then
                    Throw New ApplicationException(String.Format("POST failed. Received HTTP {0}", AWCResp.StatusCode))
                End If
                Dim AWCStream As Stream = AWCResp.GetResponseStream()
                Dim responseString As String = New StreamReader(AWCStream).ReadToEnd()

                ' The comparison is exact, so a trailing space or newline from the server matches
                ' no branch.
                If responseString = "0000" Then
                ElseIf responseString = "1001" Then
                    'Get the latest jobs
                    GetJobs()
                    'Get the latest email address for sending notifications
                    GetEmailNotification()
                ElseIf responseString = "1002" Then
                    'Get the latest meeting server password
                    GetPass()
                    'Get the latest jobs
                    GetJobs()
                ElseIf responseString = "1003" Then
                    'Update the rsync server config
                    GetRsyncServer()
                    GetJobs()
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Downloads this computer's job list and rewrites Jobs.txt with one job per line. Jobs in the
    ''' reply are separated by [#] and their fields by |. Field 9 names the job type, and for Rsync
    ''' Server and Network Folder jobs field 11 is stored encrypted with the machine name as key. A
    ''' failed request leaves the previous Jobs.txt untouched.
    ''' </summary>
    Private Sub GetJobs()
        If strAWCServer <> "" Then
            Dim strXml As String = "<?xml version='1.0' encoding='utf-8'?>" & vbCrLf
            strXml += "<ComputerInfo>" & vbCrLf
            strXml += "<CompanyID>" & strCompanyID & "</CompanyID>" & vbCrLf
            strXml += "<ComputerID>" & strComputerID & "</ComputerID>" & vbCrLf
            strXml += "</ComputerInfo>"
            Try
                ServicePointManager.ServerCertificateValidationCallback = AddressOf AcceptAllCertifications
                Dim postBytes As Byte() = Encoding.UTF8.GetBytes(strXml)
                Dim AWCReq As HttpWebRequest = WebRequest.Create("https://" + strAWCServer + "/Data/_Get_Jobs_V2.php")
                AWCReq.Method = "POST"
                AWCReq.ContentLength = postBytes.Length
                AWCReq.ContentType = "text/xml"
                AWCReq.Proxy = WebRequest.GetSystemWebProxy()
                AWCReq.Proxy.Credentials = CredentialCache.DefaultCredentials
                Using requestStream As Stream = AWCReq.GetRequestStream()
                    requestStream.Write(postBytes, 0, postBytes.Length)
                End Using

                Dim AWCResp As HttpWebResponse = AWCReq.GetResponse()
                If (AWCResp.StatusCode <> HttpStatusCode.OK) Then
                    Throw New ApplicationException(String.Format("POST failed. Received HTTP {0}", AWCResp.StatusCode))
                End If
                Dim AWCStream As Stream = AWCResp.GetResponseStream()
                Dim responseString As String = New StreamReader(AWCStream).ReadToEnd()

                ' An empty reply leaves Jobs.txt holding a single space, so the file exists but
                ' lists no job.
                If responseString = "" Or responseString = String.Empty Then
                    Dim myWriter As New StreamWriter(JobFile, False)
                    myWriter.Write(" ")
                    myWriter.Close()
                Else
                    Dim jobs() As String
                    jobs = Split(responseString, "[#]")

                    ' Truncate first, then append: if parsing fails partway, Jobs.txt keeps only
                    ' the jobs written before the failing one.
                    Dim myWriter As New StreamWriter(JobFile, False)
                    myWriter.Write("")
                    myWriter.Close()

                    myWriter = New StreamWriter(JobFile, True)
                    Try
                        For Each job As String In jobs
                            Dim fields() As String
                            fields = Split(job, "|")

                            Dim data As String

                            ' A job with fewer than ten fields throws here; the inner catch closes
                            ' the writer and the remaining jobs are dropped.
                            If fields(9) = "Rsync Server" Or fields(9) = "Network Folder" Then
                                Try
                                    ' A value that already decrypts to non-empty text under this
                                    ' machine name is kept as is. A value that decrypts to empty,
                                    ' or cannot be decrypted, is treated as plain text and
                                    ' encrypted, so the server may send either form.
                                    If Crypto.Decrypt(fields(11), Environment.MachineName) = "" Then
                                        fields(11) = Crypto.Encrypt(fields(11), Environment.MachineName)
                                    End If
                                Catch ex As Exception
                                    fields(11) = Crypto.Encrypt(fields(11), Environment.MachineName)
                                End Try
                            ElseIf fields(9) = "Service" Then

                            End If

                            ' Rebuilds the line from field 0 through the second-to-last field,
                            ' dropping the last one: for a|b|c the fields have length 3, the loop
                            ' runs only for i = 1, and a|b is written.
                            data = fields(0)
                            For i = 1 To fields.Length - 2
                                data = data & "|" & fields(i)
                            Next

                            myWriter.WriteLine(data)
                        Next
                        myWriter.Close()
                    Catch ex As Exception
                        myWriter.Close()
                    End Try
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Fetches a password and stores it on the first line of admin.config: AppPW= followed by the
    ''' value encrypted with the machine name, or AppPW= alone when the reply is empty. Line one is
    ''' overwritten whatever it held, so admin.config must keep the AppPW entry there; the
    ''' constructor never reads that entry.
    ''' </summary>
    Private Sub GetPass()
        If strAWCServer <> "" Then
            Dim strXml As String = "<?xml version='1.0' encoding='utf-8'?>" & vbCrLf
            strXml += "<ComputerInfo>" & vbCrLf
            ' CompanyID and ComputerID are the read-only properties over the same fields the other
            ' requests use.
            strXml += "<CompanyID>" & CompanyID & "</CompanyID>" & vbCrLf
            strXml += "<ComputerID>" & ComputerID & "</ComputerID>" & vbCrLf
            strXml += "</ComputerInfo>"
            Try
                ServicePointManager.ServerCertificateValidationCallback = AddressOf AcceptAllCertifications
                Dim postBytes As Byte() = Encoding.UTF8.GetBytes(strXml)
                Dim AWCReq As HttpWebRequest = WebRequest.Create("https://" + strAWCServer + "/Data/_Get_AppPass.php")
                AWCReq.Method = "POST"
                AWCReq.ContentLength = postBytes.Length
                AWCReq.ContentType = "text/xml"
                AWCReq.Proxy = WebRequest.GetSystemWebProxy()
                AWCReq.Proxy.Credentials = CredentialCache.DefaultCredentials
                Using requestStream As Stream = AWCReq.GetRequestStream()
                    requestStream.Write(postBytes, 0, postBytes.Length)
                End Using

                Dim AWCResp As HttpWebResponse = AWCReq.GetResponse()
                If (AWCResp.StatusCode <> HttpStatusCode.OK) Then
                    Throw New ApplicationException(String.Format("POST failed. Received HTTP {0}", AWCResp.StatusCode))
                End If
                Dim AWCStream As Stream = AWCResp.GetResponseStream()
                Dim responseString As String = New StreamReader(AWCStream).ReadToEnd()

                ' Read only after the reply arrives, so a failed request leaves admin.config
                ' unchanged; an empty admin.config makes strlines(0) throw and nothing is written.
                Dim strlines() As String = File.ReadAllLines(ConfigFile)

                If responseString = "" Then
                    strlines(0) = "AppPW="
                Else
                    ' The key is the machine name, the same key used for the job and e-mail
                    ' entries.
                    strlines(0) = "AppPW=" & Crypto.Encrypt(responseString, Environment.MachineName)
                End If

                Dim myWriter As New StreamWriter(ConfigFile, False)
                myWriter.Write("")
                myWriter.Close()

                For Each line As String In strlines
                    myWriter = New StreamWriter(ConfigFile, True)
                    myWriter.Write(line & vbCrLf)
                    myWriter.Close()
                Next
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Fetches notification e-mail settings and rewrites email.config with one encrypted entry per
    ''' line. The reply is split on #, and each part, including an empty one, is encrypted with the
    ''' machine name. A blank reply empties the file, and a failed request leaves it as it was.
    ''' Unlike the other endpoints, this one sits under the preview path.
    ''' </summary>
    Private Sub GetEmailNotification()
        If strAWCServer <> "" Then
            Dim strXml As String = "<?xml version='1.0' encoding='utf-8'?>" & vbCrLf
            strXml += "<ComputerInfo>" & vbCrLf
            strXml += "<CompanyID>" & CompanyID & "</CompanyID>" & vbCrLf
            strXml += "<ComputerID>" & ComputerID & "</ComputerID>" & vbCrLf
            strXml += "</ComputerInfo>"
            Try
                ServicePointManager.ServerCertificateValidationCallback = AddressOf AcceptAllCertifications
                Dim postBytes As Byte() = Encoding.UTF8.GetBytes(strXml)
                Dim AWCReq As HttpWebRequest = WebRequest.Create("https://" + strAWCServer + "/preview/Data/_Get_Email_Config.php")
                AWCReq.Method = "POST"
                AWCReq.ContentLength = postBytes.Length
                AWCReq.ContentType = "text/xml"
                AWCReq.Proxy = WebRequest.GetSystemWebProxy()
                AWCReq.Proxy.Credentials = CredentialCache.DefaultCredentials
                Using requestStream As Stream = AWCReq.GetRequestStream()
                    requestStream.Write(postBytes, 0, postBytes.Length)
                End Using

                Dim AWCResp As HttpWebResponse = AWCReq.GetResponse()
                If (AWCResp.StatusCode <> HttpStatusCode.OK) Then
                    Throw New ApplicationException(String.Format("POST failed. Received HTTP {0}", AWCResp.StatusCode))
                End If
                Dim AWCStream As Stream = AWCResp.GetResponseStream()
                Dim responseString As String = New StreamReader(AWCStream).ReadToEnd()

                ' Trim is used only for the emptiness test; a non-blank reply is split and stored
                ' untrimmed.
                If Trim(responseString) = "" Or Trim(responseString) = String.Empty Then
                    Dim myWriter As New StreamWriter(EmailConfig, False)
                    myWriter.Write("")
                    myWriter.Close()

                    Exit Sub
                End If

                Dim arrstr() As String
                arrstr = Split(responseString, "#")

                Dim myWriter1 As New StreamWriter(EmailConfig, False)
                myWriter1.Write("")
                myWriter1.Close()

                For Each objstr As String In arrstr
                    myWriter1 = New StreamWriter(EmailConfig, True)
                    ' WriteLine ends each encrypted part with a line break, so line order follows
                    ' the order of the parts in the reply.
                    myWriter1.WriteLine(Crypto.Encrypt(objstr, Environment.MachineName))
                    myWriter1.Close()
                Next
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the rsync daemon configuration and its secrets file from the server's module list.
    ''' Modules in the reply are separated by [000], and each module's fields, separated by [*RFF*],
    ''' are name, comment, path, user name and password. Every module becomes a writable, listed
    ''' section with transfer logging, and only modules with a user name get auth users plus a
    ''' secrets entry. An empty reply blanks both files. Unlike the other fetches, an error is saved
    ''' to RsyncServerError.txt.
    ''' </summary>
    Public Sub GetRsyncServer()
        If strAWCServer <> "" Then
            Dim strXml As String = "<?xml version='1.0' encoding='utf-8'?>" & vbCrLf
            strXml += "<ComputerInfo>" & vbCrLf
            strXml += "<CompanyID>" & CompanyID & "</CompanyID>" & vbCrLf
            strXml += "<ComputerID>" & ComputerID & "</ComputerID>" & vbCrLf
            strXml += "</ComputerInfo>"
            Try
                ServicePointManager.ServerCertificateValidationCallback = AddressOf AcceptAllCertifications
                Dim postBytes As Byte() = Encoding.UTF8.GetBytes(strXml)
                Dim AWCReq As HttpWebRequest = WebRequest.Create("https://" + strAWCServer + "/Data/_Get_RsyncServer.php")
                AWCReq.Method = "POST"
                AWCReq.ContentLength = postBytes.Length
                AWCReq.ContentType = "text/xml"
                AWCReq.Proxy = WebRequest.GetSystemWebProxy()
                AWCReq.Proxy.Credentials = CredentialCache.DefaultCredentials
                Using requestStream As Stream = AWCReq.GetRequestStream()
                    requestStream.Write(postBytes, 0, postBytes.Length)
                End Using

                Dim AWCResp As HttpWebResponse = AWCReq.GetResponse()
                If (AWCResp.StatusCode <> HttpStatusCode.OK) Then
                    Throw New ApplicationException(String.Format("POST failed. Received HTTP {0}", AWCResp.StatusCode))
                End If
                Dim AWCStream As Stream = AWCResp.GetResponseStream()
                Dim responseString As String = New StreamReader(AWCStream).ReadToEnd()

                Dim myWriter As StreamWriter

                'config file
                Dim rsyncdConf As String = AppDomain.CurrentDomain.BaseDirectory & "/etc/rsyncd.conf"
                Dim secrets As String = AppDomain.CurrentDomain.BaseDirectory & "/etc/rsyncd.secrets"
                If responseString <> "" Then
                    Dim arrResponse() As String = Split(responseString, "[000]")
                    myWriter = New StreamWriter(rsyncdConf, False)

                    ' Global settings come first; WriteLine of a CRLF then leaves a blank gap
                    ' before the per-module sections.
                    myWriter.WriteLine("lock file = /var/run/rsync.lock")
                    myWriter.WriteLine("log file = /var/log/rsync.log")
                    myWriter.WriteLine("pid file = /var/run/rsyncd.pid")
                    myWriter.WriteLine("hosts allow = *")
                    myWriter.WriteLine("max verbosity = 3")
                    myWriter.WriteLine("use chroot = false")
                    myWriter.WriteLine("strict modes = false")
                    myWriter.WriteLine(vbCrLf)

                    Dim myWriter2 As New StreamWriter(secrets, False)

                    For Each idx As String In arrResponse
                        ' A module with fewer than four parts throws at arrIdx(3), and one with a
                        ' user name also needs a fifth part for the password. Either error stops
                        ' the loop and goes to the catch.
                        Dim arrIdx() As String = Split(idx, "[*RFF*]")

                        ' For module text A[*RFF*]Docs[*RFF*]/data/a[*RFF*]u[*RFF*]p, the section
                        ' is [A] with path /data/a and comment Docs, and the secrets file gains
                        ' the line u:p.
                        myWriter.WriteLine("[" & arrIdx(0) & "]")

                        myWriter.WriteLine("    path = " & arrIdx(2)) 'path
                        myWriter.WriteLine("    comment = " & arrIdx(1)) 'comment

                        myWriter.WriteLine("    read only = false")

                        myWriter.WriteLine("    list = yes")

                        ' An empty user name leaves the module open without authentication and
                        ' adds nothing to the secrets file.
                        If arrIdx(3) <> "" Then
                            myWriter.WriteLine("    auth users = " & arrIdx(3)) 'username
                            myWriter.WriteLine("    secrets file = /etc/rsyncd.secrets")

                            myWriter2.WriteLine(arrIdx(3) & ":" & arrIdx(4)) 'password
                        End If

                        myWriter.WriteLine("    transfer logging = yes")
                    Next

                    myWriter2.Close()
                    myWriter.Close()
                Else
                    myWriter = New StreamWriter(rsyncdConf, False)
                    myWriter.WriteLine("")
                    myWriter.Close()

                    Dim myWriter2 As New StreamWriter(secrets, False)
                    myWriter2.WriteLine("")
                    myWriter2.Close()
                End If
            Catch ex As Exception
                'Create a physical file to store the error
                Dim fs2 As IO.FileStream = IO.File.Create(AppDomain.CurrentDomain.BaseDirectory + "RsyncServerError.txt")
                ' The exception text is encoded as UTF-8 and replaces any earlier error file,
                ' because File.Create truncates it, so only the latest failure is kept.
                Dim info As [Byte]() = New System.Text.UTF8Encoding(True).GetBytes(ex.ToString)
                fs2.Write(info, 0, info.Length)
                fs2.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Builds a Licensing object for this company and computer, but only when a company ID is
    ''' known. The instance is not kept, so any effect comes from its construction.
    ''' </summary>
    Public Sub License()
        If strCompanyID <> String.Empty Then
            Dim licenseCheck As New Licensing(strCompanyID, strComputerID)
        End If
    End Sub

    ''' <summary>
    ''' Reports Active, Expired or License File Corrupted from License.xml. Any exception gives
    ''' License File Corrupted: a missing file or table, a failed decryption, or decrypted text with
    ''' fewer than three #-separated parts.
    ''' </summary>
    Public Function LicenseStatus() As String
        Dim Result As String = "Expired"
        Dim LicenseFile As String = AppDomain.CurrentDomain.BaseDirectory & "License.xml"
        ' This local key shadows the EncryptKey field, which this method leaves untouched.
        Dim EncryptKey As String = "01010011011110010110111001100011001101000100010001010010"

        Dim ds As New DataSet()
        Try
            ds.ReadXml(LicenseFile)
            ' Column 4 of the first License row holds the encrypted text; after decryption, part 2
            ' of the #-separated text is the expiry date in dd/MM/yyyy form.
            Dim arr() As String = Split(Crypto.Decrypt(ds.Tables("License").Rows(0)(4).ToString, EncryptKey), "#")
            Dim dateConvertTemp As DateTime
            ' Today is formatted with the current culture's short date pattern and parsed back as
            ' dd/MM/yyyy with the current culture. When either parse fails, TryParseExact leaves
            ' its output at DateTime.MinValue.
            DateTime.TryParseExact(Now.ToShortDateString, New String() {"dd/MM/yyyy"}, Nothing, Globalization.DateTimeStyles.None, dateConvertTemp)
            Dim ExpiryDateTemp As DateTime
            DateTime.TryParseExact(arr(2), New String() {"dd/MM/yyyy"}, Nothing, Globalization.DateTimeStyles.None, ExpiryDateTemp)
            ' The test is strict, so on the expiry date itself the license already reads Expired.
            If dateConvertTemp < ExpiryDateTemp Then
                Result = "Active"
            Else
                Result = "Expired"
            End If
        Catch ex As Exception
            Result = "License File Corrupted"
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' Posts the machine name, IP address, OS, hardware and system type from ComputerInfo plus the
    ''' assembly version. It needs the server and company ID but not the computer ID. It installs no
    ''' certificate callback of its own, so it uses whichever one an earlier call set in the
    ''' process. The reply body is not read, and errors are swallowed.
    ''' </summary>
    Public Sub SendComputerDetails()
        If strAWCServer = String.Empty Or strCompanyID = String.Empty Then
            Exit Sub
        End If
        Dim cinfo As New ComputerInfo
        Dim strXml As String = "<?xml version='1.0' encoding='utf-8'?>" & vbCrLf
        strXml += "<ComputerInfo>" & vbCrLf
        strXml += "<CompanyID>" & strCompanyID & "</CompanyID>" & vbCrLf
        strXml += "<ComputerID>" & strComputerID & "</ComputerID>" & vbCrLf
        strXml += "<Computername>" & Environment.MachineName & "</Computername>" & vbCrLf
        strXml += "<IP>" & cinfo.IPAddress & "</IP>" & vbCrLf
        strXml += "<OS>" & cinfo.OsName & "</OS>" & vbCrLf
        strXml += "<HardwareType>" & cinfo.HardwareType & "</HardwareType>" & vbCrLf
        strXml += "<SystemType>" & cinfo.SystemType & "</SystemType>" & vbCrLf

        ' GetExecutingAssembly returns the assembly holding this class, whose version can differ
        ' from the host executable's.
        strXml += "<Version>" & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString & "</Version>" & vbCrLf
        strXml += "</ComputerInfo>"
        Try
            Dim postBytes As Byte() = Encoding.UTF8.GetBytes(strXml)
            Dim AWCReq As HttpWebRequest = WebRequest.Create("https://" + strAWCServer + "/Data/_Send_ComputerDetails.php")
            AWCReq.Method = "POST"
            AWCReq.ContentLength = postBytes.Length
            AWCReq.ContentType = "text/xml"
            AWCReq.Proxy = WebRequest.GetSystemWebProxy()
            AWCReq.Proxy.Credentials = CredentialCache.DefaultCredentials
            Using requestStream As Stream = AWCReq.GetRequestStream()
                requestStream.Write(postBytes, 0, postBytes.Length)
            End Using

            Dim AWCResp As HttpWebResponse = AWCReq.GetResponse()
            If (AWCResp.StatusCode <> HttpStatusCode.OK) Then
                Throw New ApplicationException(String.Format("POST failed. Received HTTP {0}", AWCResp.StatusCode))
            End If
            AWCResp.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Records a finished job run locally and reports it to the server. The result comes from
    ''' GetLastRunResult on the named log; only a Successful run also sends the GetLogResults
    ''' summary. Without all three identifiers it only updates the local log and returns Nothing.
    ''' Otherwise it returns the server's reply, or the exception text on failure, so both come back
    ''' as plain strings.
    ''' </summary>
    Public Function SendLogDetails(ByVal JobID As String, ByVal StartTime As String, ByVal EndTime As String, ByVal Duration As String, ByVal LogFilename As String) As String
        If strAWCServer = String.Empty Or strCompanyID = String.Empty Or strComputerID = String.Empty Then
            Dim result_temp As String = GetLastRunResult(LogFilename)
            UpdateLogfile(JobID.ToString, StartTime.ToString, EndTime.ToString, Duration.ToString, result_temp.ToString, LogFilename.ToString)
            Exit Function
        Else
            Dim result As String = GetLastRunResult(LogFilename)

            Dim strXml As String = "<?xml version='1.0' encoding='utf-8'?>" & vbCrLf
            strXml += "<Logs>" & vbCrLf
            strXml += "<CompanyID>" & strCompanyID & "</CompanyID>" & vbCrLf
            strXml += "<ComputerID>" & strComputerID & "</ComputerID>" & vbCrLf
            strXml += "<JobID>" & JobID.ToString & "</JobID>" & vbCrLf
            strXml += "<JobStart>" & StartTime.ToString & "</JobStart>" & vbCrLf
            strXml += "<JobEnd>" & EndTime.ToString & "</JobEnd>" & vbCrLf
            strXml += "<Duration>" & Duration.ToString & "</Duration>" & vbCrLf

            strXml += "<JobResult>" & result.ToString & "</JobResult>" & vbCrLf
            strXml += "<LogFile>" & LogFilename.ToString & "</LogFile>" & vbCrLf

            If result = "Successful" Then
                ' The summary goes in unescaped, with its values joined by the literal text {0}.
                strXml += "<LogResults>" & GetLogResults(LogFilename) & "</LogResults>" & vbCrLf
            Else
                strXml += "<LogResults></LogResults>" & vbCrLf
            End If

            strXml += "</Logs>" & vbCrLf
            Console.WriteLine(strXml)

            Try
                ' The local row is added before posting, so it is kept even when the post fails.
                UpdateLogfile(JobID.ToString, StartTime.ToString, EndTime.ToString, Duration.ToString, result.ToString, LogFilename.ToString)
                ServicePointManager.ServerCertificateValidationCallback = AddressOf AcceptAllCertifications
                Dim postBytes As Byte() = Encoding.UTF8.GetBytes(strXml)
                Dim AWCReq As HttpWebRequest = WebRequest.Create("https://" + strAWCServer + "/Data/_Send_LogDetails_V3.php")
                AWCReq.Method = "POST"
                AWCReq.ContentLength = postBytes.Length
                AWCReq.ContentType = "text/xml"
                AWCReq.Proxy = WebRequest.GetSystemWebProxy()
                AWCReq.Proxy.Credentials = CredentialCache.DefaultCredentials
                Using requestStream As Stream = AWCReq.GetRequestStream()
                    requestStream.Write(postBytes, 0, postBytes.Length)
                End Using

                Dim AWCResp As HttpWebResponse = AWCReq.GetResponse()
                If (AWCResp.StatusCode <> HttpStatusCode.OK) Then
                    Throw New ApplicationException(String.Format("POST failed. Received HTTP {0}", AWCResp.StatusCode))
                End If
                Dim AWCStream As Stream = AWCResp.GetResponseStream()
                Dim sr As StreamReader = New StreamReader(AWCStream)
                ' The 30-day cleanup runs only after an OK response, before the reply body is
                ' read.
                LogSumCleanup()
                Return sr.ReadToEnd
            Catch ex As Exception
                Console.WriteLine(ex.ToString)
                Return ex.ToString
            End Try
        End If
    End Function

    ''' <summary>
    ''' Classifies an rsync log from the Logs folder by case-insensitive text search. A log needs
    ''' both the "bytes  received" line (with two spaces) and the "total size is" line to count as
    ''' finished; otherwise it is Failed. A finished log that also holds a [sender=3.1.0] or
    ''' [sender=3.0.9] tag is Completed with errors, and one with neither tag is Successful.
    ''' </summary>
    Private Function GetLastRunResult(ByVal Filename As String) As String
        Dim Result As String = ""
        Dim FullFileName As String = AppDomain.CurrentDomain.BaseDirectory + "Logs\" + Filename

        Try
            Dim fileContents As String = File.ReadAllText(FullFileName)
            Dim ByteReceived As Integer = InStr(fileContents, "bytes  received", CompareMethod.Text)
            Dim TotalSize As Integer = InStr(fileContents, "total size is", CompareMethod.Text)
            Dim RSync310Error As Integer = InStr(fileContents, "[sender=3.1.0]", CompareMethod.Text)
            Dim RSync309Error As Integer = InStr(fileContents, "[sender=3.0.9]", CompareMethod.Text)
            If ByteReceived > 0 And TotalSize > 0 Then
                If RSync310Error > 0 Then
                    Result = "Completed with errors"
                ElseIf RSync309Error > 0 Then
                    Result = "Completed with errors"
                Else
                    Result = "Successful"
                End If
            Else
                Result = "Failed"
            End If
        Catch ex As Exception
            ' A log that cannot be read is a run that did not finish.
            Result = "Failed"
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' Extracts six values from rsync's statistics block and joins them with the literal separator
    ''' {0}. It finds the first line containing "Number of files: ", then expects the created,
    ''' deleted, regular-transferred, total size and transferred size lines on the five lines after
    ''' it, in that order. A line without its label contributes an empty slot, so a successful
    ''' result always has five separators.
    ''' </summary>
    Public Function GetLogResults(ByVal Filename As String) As String
        Dim Results As String = ""
        Dim FullFileName As String = AppDomain.CurrentDomain.BaseDirectory + "Logs\" + Filename
        Try
            Dim lines() As String = File.ReadAllLines(FullFileName)
            Dim NumOfFiles As Integer, CreatedFiles As Integer, DeletedFiles As Integer, RegularFilesTransferred As Integer, TotalFileSize As Integer, TransferFileSize As Integer
            Dim Line As Integer = 0
            For Each str As String In lines
                NumOfFiles = InStr(str, "Number of files: ", CompareMethod.Text)
                If NumOfFiles > 0 Then
                    ' InStr is 1-based and Substring 0-based, so adding one less than the label
                    ' length skips the label: for "Number of files: 12", InStr gives 1, the label
                    ' is 17 characters long, and Substring(17) gives 12. The later offsets follow
                    ' the same rule, such as 24 for a 25-character label.
                    Results = str.Substring(NumOfFiles + 16)
                    Exit For
                End If
                Line += 1
            Next
            ' If no "Number of files" line exists, Line equals lines.Length and this index throws;
            ' so does a file that ends fewer than five lines after the label. Either case returns
            ' an empty string and discards values already found.
            CreatedFiles = InStr(lines(Line + 1), "Number of created files: ", CompareMethod.Text)
            If CreatedFiles > 0 Then
                Results = Results & "{0}" & lines(Line + 1).Substring(CreatedFiles + 24)
            Else
                Results = Results & "{0}"
            End If
            DeletedFiles = InStr(lines(Line + 2), "Number of deleted files: ", CompareMethod.Text)
            If DeletedFiles > 0 Then
                Results = Results & "{0}" & lines(Line + 2).Substring(DeletedFiles + 24)
            Else
                Results = Results & "{0}"
            End If
            RegularFilesTransferred = InStr(lines(Line + 3), "Number of regular files transferred: ", CompareMethod.Text)
            If RegularFilesTransferred > 0 Then
                Results = Results & "{0}" & lines(Line + 3).Substring(RegularFilesTransferred + 36)
            Else
                Results = Results & "{0}"
            End If
            TotalFileSize = InStr(lines(Line + 4), "Total file size: ", CompareMethod.Text)
            If TotalFileSize > 0 Then
                Results = Results & "{0}" & lines(Line + 4).Substring(TotalFileSize + 16)
            Else
                Results = Results & "{0}"
            End If
            TransferFileSize = InStr(lines(Line + 5), "Total transferred file size: ", CompareMethod.Text)
            If TransferFileSize > 0 Then
                Results = Results & "{0}" & lines(Line + 5).Substring(TransferFileSize + 28)
            Else
                Results = Results & "{0}"
            End If
        Catch ex As Exception
            Results = ""
        End Try
        Return Results
    End Function

    ''' <summary>
    ''' Finds the first log line containing "(code " and maps the number inside the first pair of
    ''' parentheses on that line to a text from the table below. For (code 23), errorCode is "code
    ''' 23", seven characters long, so two digits from position 6 give 23; "code 5" has six
    ''' characters and yields 5. A log without such a line gives Mid a negative length, which
    ''' throws.
    ''' </summary>
    Private Function detectError(ByVal file As String) As String
        Dim sr As New StreamReader(AppDomain.CurrentDomain.BaseDirectory + "Logs\" + file)
        Dim result As String = ""
        While sr.Peek <> -1
            Dim line As String = sr.ReadLine()
            ' InStr returns a position, and any nonzero position counts as True.
            If InStr(line, "(code ") Then
                result = line
                Exit While
            End If
        End While
        sr.Close()

        Dim startOfError As Integer = InStr(result, "(")
        Dim endOfError As Integer = InStr(result, ")")
        Dim errorCode As String = Mid(result, startOfError + 1, endOfError - startOfError - 1)
        Dim isTwoDigitCode As Boolean = False
        If errorCode.Length = 7 Then
            isTwoDigitCode = True
        End If

        Dim errorNo As Integer
        If isTwoDigitCode Then
            ' Mid returns a string, which VB converts to Integer on assignment, so a non-numeric
            ' slice throws.
            errorNo = Mid(errorCode, 6, 2)
        Else
            errorNo = Mid(errorCode, 6, 1)
        End If

        ' Indexes run 0 to 36. Unlisted numbers such as 7 return Nothing, and a number above 36
        ' throws.
        Dim err(36) As String
        err(0) = "Success"
        err(1) = "Syntax or usage error"
        err(2) = "Protocol incompatibility"
        err(3) = "Errors selecting input/output files, dirs"
        err(4) = "Requested  action not supported: an attempt was made to manipulate 64-bit files on a platform that cannot support them; or an option was specified that is supported by the client and not by the server."
        err(5) = "Error starting client-server protocol"
        err(6) = "Daemon unable to append to log-file"
        err(10) = "Error in socket I/O"
        err(11) = "Error in file I/O"
        err(12) = "Error in rsync protocol data stream"
        err(13) = "Errors with program diagnostics"
        err(14) = "Error in IPC code"
        err(20) = "Received SIGUSR1 Or SIGINT"
        err(21) = "Some error returned by waitpid()"
        err(22) = "Error allocating core memory buffers"
        err(23) = "Partial transfer due to error"
        err(24) = "Partial transfer due to vanished source files"
        err(25) = "The --max-delete limit stopped deletions"
        err(30) = "Timeout in data send/receive"
        err(35) = "Timeout waiting for daemon connection"

        detectError = err(errorNo)
    End Function

    ''' <summary>
    ''' Adds a run row to the log that DataManager loads and saves, at index 0 so the newest run
    ''' comes first. The columns by position are job ID, start, end, duration, result and log file
    ''' name. Clearing the tables and re-adding Log makes it the only table passed to
    ''' DataSetToLogFile. Failures are only printed to the console.
    ''' </summary>
    Private Sub UpdateLogfile(ByVal JobID As String, ByVal StartTime As String, ByVal EndTime As String, ByVal Duration As String, ByVal Result As String, ByVal LogFile As String)
        Dim LogDS As New DataSet
        Dim RunDM As New DataManager
        Dim tb As New DataTable
        Try
            LogDS = RunDM.LogsToDataSet
            tb = LogDS.Tables("Log")
            Dim rowNew As DataRow
            rowNew = tb.NewRow()
            rowNew(0) = JobID
            rowNew(1) = StartTime
            rowNew(2) = EndTime
            rowNew(3) = Duration
            rowNew(4) = Result
            rowNew(5) = LogFile
            tb.Rows.InsertAt(rowNew, 0)
            LogDS.Tables.Clear()
            LogDS.Tables.Add(tb)
            RunDM.DataSetToLogFile(LogDS)
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Removes log rows whose start time is more than 30 whole days old, then saves the log back.
    ''' Rows are walked from last to first, so a row that Delete removes outright does not shift the
    ''' rows still to be visited. Rows with an empty start time are kept.
    ''' </summary>
    Private Sub LogSumCleanup()
        Dim LogDS As New DataSet
        Dim RunDM As New DataManager
        Dim reccount As Integer = 0
        Try
            LogDS = RunDM.LogsToDataSet
            Dim LastLogTime As DateTime
            Dim NowTime As DateTime
            For i As Integer = LogDS.Tables("Log").Rows.Count - 1 To 0 Step -1
                If LogDS.Tables("Log").Rows(i)(1).ToString <> "" Then
                    DateTime.TryParseExact(Now(), New String() {"dd/MM/yyyy HH:mm:ss"}, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, NowTime)
                    ' Start times are read as dd/MM/yyyy HH:mm:ss in the invariant culture. A
                    ' value in any other form fails to parse, leaves LastLogTime at
                    ' DateTime.MinValue, and so is removed.
                    DateTime.TryParseExact(LogDS.Tables("Log").Rows(i)(1).ToString, New String() {"dd/MM/yyyy HH:mm:ss"}, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, LastLogTime)
                    ' Days counts whole days: an age of 30 days and 23 hours gives 30 and the row
                    ' stays, while 31 days gives 31 and the row is removed.
                    If (Date.Now() - LastLogTime).Days > 30 Then
                        LogDS.Tables("Log").Rows(i).Delete()
                        reccount = reccount + 1
                    End If
                End If
            Next
            RunDM.DataSetToLogFile(LogDS)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Asks the server for the latest version of this installation type and downloads the listed
    ''' files into the Update folder. Each file goes through DW_Update, and its byte count is
    ''' ignored, so VersionUpdate.txt gets the new version even when some downloads failed. A reply
    ''' with fewer than three |-separated parts throws and is only printed to the console.
    ''' </summary>
    Public Sub Update()
        If strAWCServer <> String.Empty AndAlso strCompanyID <> String.Empty AndAlso strComputerID <> String.Empty Then
            Dim strXml As String = "<?xml version='1.0' encoding='utf-8'?>" & vbCrLf
            strXml += "<Update>" & vbCrLf
            strXml += "<CompanyID>" & strCompanyID & "</CompanyID>" & vbCrLf
            strXml += "<ComputerID>" & strComputerID & "</ComputerID>" & vbCrLf
            strXml += "<Type>" & GetAppType() & "</Type>" & vbCrLf
            strXml += "</Update>"
            Try
                ServicePointManager.ServerCertificateValidationCallback = AddressOf AcceptAllCertifications
                Dim postBytes As Byte() = Encoding.UTF8.GetBytes(strXml)
                Dim AWCReq As HttpWebRequest = WebRequest.Create("https://" + strAWCServer + "/Data/_CheckVersion.php")
                AWCReq.Method = "POST"
                AWCReq.ContentLength = postBytes.Length
                AWCReq.ContentType = "text/xml"
                AWCReq.Proxy = WebRequest.GetSystemWebProxy()
                AWCReq.Proxy.Credentials = CredentialCache.DefaultCredentials
                Using requestStream As Stream = AWCReq.GetRequestStream()
                    requestStream.Write(postBytes, 0, postBytes.Length)
                End Using

                Dim AWCResp As HttpWebResponse = AWCReq.GetResponse()
                If (AWCResp.StatusCode <> HttpStatusCode.OK) Then
                    Throw New ApplicationException(String.Format("POST failed. Received HTTP {0}", AWCResp.StatusCode))
                End If
                Dim AWCStream As Stream = AWCResp.GetResponseStream()
                Dim responseString As String = New StreamReader(AWCStream).ReadToEnd()

                ' An empty reply means no update and leaves VersionUpdate.txt unchanged.
                If responseString <> String.Empty Then
                    Dim response() As String = Split(responseString, "|")

                    Dim Latest_Version As String = response(0)
                    Dim Update_Location As String = response(1)

                    Dim lstFiles() As String
                    ' For the reply V|rel|a.dll#b.exe, a.dll and b.exe are fetched from location
                    ' rel, and V is written to VersionUpdate.txt.
                    lstFiles = Split(response(2), "#")
                    For Each file As String In lstFiles
                        DW_Update(file, Update_Location)
                    Next

                    'Update VersionUpdate.txt file
                    Dim File_Name As String = AppDomain.CurrentDomain.BaseDirectory & "Update/VersionUpdate.txt"
                    Dim myWriter As StreamWriter
                    myWriter = New StreamWriter(File_Name, False)
                    myWriter.Write(Latest_Version)
                    myWriter.Close()
                End If
            Catch ex As Exception
                Console.WriteLine(ex.ToString)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Downloads one update file into the Update folder and returns the number of bytes written, or
    ''' 0 on any error; an empty file also returns 0.
    ''' </summary>
    Private Function DW_Update(ByVal updatefile As String, ByVal location As String) As Integer
        Dim totalBytes As Int32 = 0
        Dim result As Integer
        Dim myStream As Stream = Nothing
        Dim myStreamWriter As Stream = Nothing
        Dim myResponse As WebResponse = Nothing

        Try
            ' Both paths are made absolute, so a name such as ..\x.dll that resolves outside the
            ' Update folder is rejected before any request; the throw is caught below and returns
            ' 0. updateDir keeps its trailing separator, so a sibling folder such as Update2 fails
            ' the prefix test.
            Dim updateDir As String = Path.GetFullPath(AppDomain.CurrentDomain.BaseDirectory + "Update/")
            Dim targetPath As String = Path.GetFullPath(Path.Combine(updateDir, updatefile))
            If Not targetPath.StartsWith(updateDir, StringComparison.OrdinalIgnoreCase) Then
                Throw New IOException("Update file name is outside the update folder: " & updatefile)
            End If

            ServicePointManager.ServerCertificateValidationCallback = AddressOf AcceptAllCertifications
            ' The location and file name are placed in the URL as given, without encoding.
            Dim req As WebRequest = WebRequest.Create("https://" & strAWCServer & "/873283/" & location & "/" & updatefile)
            req.Proxy = WebRequest.GetSystemWebProxy()
            req.Proxy.Credentials = CredentialCache.DefaultCredentials

            If req Is Nothing = False Then
                myResponse = req.GetResponse()

                If myResponse Is Nothing = False Then
                    myStream = myResponse.GetResponseStream()
                    myStreamWriter = File.Create(targetPath)

                    Dim buffer(1023) As [Byte]
                    Dim nBytes As Integer

                    ' Reads up to 1024 bytes at a time and writes exactly the count read. The
                    ' final read returns 0, writes nothing and ends the loop.
                    Do While True
                        nBytes = myStream.Read(buffer, 0, buffer.Length)

                        myStreamWriter.Write(buffer, 0, nBytes)

                        totalBytes += nBytes
                        If nBytes <= 0 Then
                            Exit Do
                        End If
                    Loop
                End If
            End If

            result = totalBytes
        Catch ex As Exception
            result = 0
        Finally
            'Close
            If Not myResponse Is Nothing Then
                ' The response, stream and file are closed here even after an error, which
                ' releases the file; a partly written file stays on disk.
                myResponse.Close()
            End If
            If Not myStream Is Nothing Then
                myStream.Close()
            End If
            If Not myStreamWriter Is Nothing Then
                myStreamWriter.Close()
            End If
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Reports a new version number for this computer. It needs all three identifiers, ignores the
    ''' reply body and prints any error to the console.
    ''' </summary>
    Public Sub UpdateVersion(ByVal NewVersionNo As String)
        If strAWCServer <> String.Empty AndAlso strCompanyID <> String.Empty AndAlso strComputerID <> String.Empty Then
            Dim strXml As String = "<?xml version='1.0' encoding='utf-8'?>" & vbCrLf
            strXml += "<VersionUpdate>" & vbCrLf
            strXml += "<CompanyID>" & strCompanyID & "</CompanyID>" & vbCrLf
            strXml += "<ComputerID>" & strComputerID & "</ComputerID>" & vbCrLf
            strXml += "<NewVersion>" & NewVersionNo & "</NewVersion>" & vbCrLf
            strXml += "</VersionUpdate>"
            Try
                ServicePointManager.ServerCertificateValidationCallback = AddressOf AcceptAllCertifications
                Dim postBytes As Byte() = Encoding.UTF8.GetBytes(strXml)
                Dim AWCReq As HttpWebRequest = WebRequest.Create("https://" + strAWCServer + "/Data/_UpdateVersion.php")
                AWCReq.Method = "POST"
                AWCReq.ContentLength = postBytes.Length
                AWCReq.ContentType = "text/xml"
                AWCReq.Proxy = WebRequest.GetSystemWebProxy()
                AWCReq.Proxy.Credentials = CredentialCache.DefaultCredentials
                Using requestStream As Stream = AWCReq.GetRequestStream()
                    requestStream.Write(postBytes, 0, postBytes.Length)
                End Using

                Dim AWCResp As HttpWebResponse = AWCReq.GetResponse()
                If (AWCResp.StatusCode <> HttpStatusCode.OK) Then
                    Throw New ApplicationException(String.Format("POST failed. Received HTTP {0}", AWCResp.StatusCode))
                End If
                AWCResp.Close()
            Catch ex As Exception
                Console.WriteLine(ex.ToString)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Picks the installed edition by probing three uninstall registry keys under
    ''' HKEY_LOCAL_MACHINE in a fixed order: Business, then Enterprise, then VirtualHost. The first
    ''' key with a DisplayVersion value wins. Registry.GetValue returns Nothing both for a missing
    ''' key and, with Nothing as the default, for a missing value. If no edition is found, the
    ''' result is an empty string, which Update then sends as the type.
    ''' </summary>
    Private Function GetAppType() As String
        Dim Bus_Uninstaller As String = "{E41972DB-BAE9-4490-BF2D-96C54FFFBFD8}_is1"
        Dim Ent_Uninstaller As String = "{F5138246-AACA-4475-8A0F-85A9C5476FE8}_is1"
        Dim Real_Time_Backup_Uninstaller = "{B71CBC60-2552-461D-B4FF-3FF7D743BE6E}_is1"
        Dim AppType As String = ""

        If Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\" & Bus_Uninstaller, "DisplayVersion", Nothing) IsNot Nothing Then
            AppType = "Business"
        ElseIf Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\" & Ent_Uninstaller, "DisplayVersion", Nothing) IsNot Nothing Then
            AppType = "Enterprise"
        ElseIf Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\" & Real_Time_Backup_Uninstaller, "DisplayVersion", Nothing) IsNot Nothing Then
            AppType = "VirtualHost"
        End If

        Return AppType
    End Function

    ''' <summary>
    ''' Requests a key from the server and returns the reply text as is. Unlike the other requests,
    ''' it has no identifier check and sets no proxy. On failure it returns the server host followed
    ''' by the exception text. When the host is blank, it first sets strAWCServer to EMPTY, which
    ''' every later empty check in this instance then treats as a configured server.
    ''' </summary>
    Public Function EncryptionKey() As String
        'Send a request to the server to get the algo key
        Dim strXml As String = "<?xml version='1.0' encoding='utf-8'?>" & vbCrLf
        strXml += "<Encryption>" & vbCrLf
        strXml += "<CompanyID>" & strCompanyID & "</CompanyID>" & vbCrLf
        strXml += "<ComputerID>" & strComputerID & "</ComputerID>" & vbCrLf
        strXml += "</Encryption>"
        Try
            ServicePointManager.ServerCertificateValidationCallback = AddressOf AcceptAllCertifications
            Dim postBytes As Byte() = Encoding.UTF8.GetBytes(strXml)
            Dim AWCReq As HttpWebRequest = WebRequest.Create("https://" + strAWCServer + "/Data/_EncryptAlgo.php")
            AWCReq.Method = "POST"
            AWCReq.ContentLength = postBytes.Length
            AWCReq.ContentType = "text/xml"
            Using requestStream As Stream = AWCReq.GetRequestStream()
                requestStream.Write(postBytes, 0, postBytes.Length)
            End Using

            Dim AWCResp As HttpWebResponse = AWCReq.GetResponse()
            If (AWCResp.StatusCode <> HttpStatusCode.OK) Then
                Throw New ApplicationException(String.Format("POST failed. Received HTTP {0}", AWCResp.StatusCode))
            End If
            Dim AWCStream As Stream = AWCResp.GetResponseStream()
            Dim responseString As String = New StreamReader(AWCStream).ReadToEnd()
            Return responseString
        Catch ex As Exception
            If Trim(strAWCServer) = "" Then
                strAWCServer = "EMPTY"
            End If
            Return strAWCServer & vbCrLf & ex.ToString
        End Try

    End Function

    ''' <summary>
    ''' Declared without a type, so this property is Object; concatenating it into the request XML
    ''' still works through late conversion to String.
    ''' </summary>
    Public ReadOnly Property CompanyID()
        Get
            Return strCompanyID
        End Get
    End Property

    Public ReadOnly Property ComputerID()
        Get
            Return strComputerID
        End Get
    End Property

    Public ReadOnly Property AWCServer()
        Get
            Return strAWCServer
        End Get
    End Property
End Class
