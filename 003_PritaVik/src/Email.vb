' Holds one backup job's mail settings, stores them as one line per job in email.config beside the
' executable, and sends a report about the job's latest log. Each config line goes through
' Crypto.Encrypt or Crypto.Decrypt with the machine name as the key. Once decoded, a line splits
' on the delimiter into job number, sender, recipient, server, port, user name and password, in
' that order, and saveConfig, readConfig and deleteEmail all depend on that layout. sendmail first
' calls LastRunStatCheck, which picks a log under Logs\, sets subject and body from it and, on
' errors or failure, prepends the text detectError finds for the exit code.
Imports System
Imports System.IO
Imports System.Net.Mail
Imports JalreZa
Public Class Email
    ''' <summary>
    ''' Job number that identifies this object's line in email.config; its text form is the first
    ''' field of each record.
    ''' </summary>
    Dim jobNo As Integer = 0
    Dim sender As String = ""
    Dim recipient As String = ""
    Dim subject As String = ""
    Dim body As String = ""
    Dim smtpServer As String = ""
    ''' <summary>
    ''' Port used when the parameterless constructor is chosen and readConfig finds no matching job.
    ''' </summary>
    Dim smtpPort As Integer = 25
    Dim serverUserName As String = ""
    Dim serverPassword As String = ""
    ''' <summary>
    ''' Separates the seven fields inside each decoded config line; a field that itself contained
    ''' this text would shift every later field on read.
    ''' </summary>
    Const delimiter As String = "D3l1m1t3r"
    ''' <summary>
    ''' Fixed subject and body used only by the testmail overloads.
    ''' </summary>
    Const testSubject As String = "Test Email"
    Const testBody As String = "This is a test Email"

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Leaves serverUserName and serverPassword empty, which sendmail treats as sending without
    ''' credentials.
    ''' </summary>
    Public Sub New(ByVal job As Integer, ByVal senderM As String, ByVal recipientM As String, ByVal smtpServerM As String, ByVal smtpPortM As Integer)
        jobNo = job
        sender = senderM
        recipient = recipientM
        smtpServer = smtpServerM
        smtpPort = smtpPortM
    End Sub

    Public Sub New(ByVal job As Integer, ByVal senderM As String, ByVal recipientM As String, ByVal smtpServerM As String, ByVal smtpPortM As Integer, ByVal username As String, ByVal password As String)
        jobNo = job
        sender = senderM
        recipient = recipientM
        smtpServer = smtpServerM
        smtpPort = smtpPortM
        serverUserName = username
        serverPassword = password
    End Sub

    ''' <summary>
    ''' Inserts or replaces this job's record. All lines are read and decoded into buffer, and the
    ''' line whose first field's Val equals jobNo is remembered and blanked. The file is then either
    ''' appended to or rewritten with the new record in that line's place, so the other jobs keep
    ''' their order.
    ''' </summary>
    Sub saveConfig()
        Dim buffer(100) As String
        Dim i As Integer = 0
        Dim config As String
        Dim jobIndicatorLine As Integer = -1

        ' Precondition: email.config must already exist, since opening a StreamReader on a missing
        ' file throws and nothing here catches it.
        Dim sr As New StreamReader(AppDomain.CurrentDomain.BaseDirectory & "email.config")
        Dim sw As StreamWriter
        While sr.Peek <> -1
            buffer(i) = Crypto.Decrypt(sr.ReadLine, Environment.MachineName)
            Dim line() As String = Split(buffer(i), delimiter)
            ' Val reads leading digits, so a first field of "12" matches job 12; when several
            ' lines match, only the last index is kept in jobIndicatorLine.
            If Val(line(0)) = jobNo Then
                jobIndicatorLine = i
                buffer(i) = ""
            End If
            i = i + 1
        End While
        sr.Close()

        ' Field order here must match the indices readConfig reads, 0 for job number through 6 for
        ' password.
        config = jobNo & delimiter & sender & delimiter & recipient & delimiter & smtpServer & delimiter & smtpPort & delimiter & serverUserName & delimiter & serverPassword
        ' No existing record: open in append mode and add one encoded line at the end.
        If jobIndicatorLine = -1 Then
            sw = New StreamWriter(AppDomain.CurrentDomain.BaseDirectory & "email.config", True)
            sw.WriteLine(Crypto.Encrypt(config, Environment.MachineName))
        Else
            ' Opening with append False and closing at once empties the file, so the loop below
            ' rebuilds it from buffer.
            sw = My.Computer.FileSystem.OpenTextFileWriter(AppDomain.CurrentDomain.BaseDirectory & "email.config", False)
            sw.Close()
            sw = New StreamWriter(AppDomain.CurrentDomain.BaseDirectory & "email.config", True)
            ' Walks the i lines that were read; the matching index gets the new record and every
            ' other index gets its decoded text re-encoded.
            For j As Integer = 0 To i - 1
                If j <> jobIndicatorLine Then
                    sw.WriteLine(Crypto.Encrypt(buffer(j), Environment.MachineName))
                ElseIf j = jobIndicatorLine Then
                    sw.WriteLine(Crypto.Encrypt(config, Environment.MachineName))
                End If
            Next
        End If
        sw.Close()


    End Sub

    ''' <summary>
    ''' Sends the fixed test message with the given sender, server and port and no credentials;
    ''' returns True only when Send completes, False on any exception.
    ''' </summary>
    Public Function testmail(ByVal testSender As String, ByVal testRecipient As String, ByVal testServer As String, ByVal testPort As Integer) As Boolean
        Dim message As MailMessage
        Dim smtp As New SmtpClient(testServer, testPort)

        Try
            ' Recipients are separated by semicolons; the first goes to the MailMessage
            ' constructor and the rest are added to To, so two addresses joined by ";" give a
            ' two-element array and two To entries.
            Dim recipientsTest() As String = Split(testRecipient, ";")
            message = New MailMessage(testSender, recipientsTest(0), testSubject, testBody)
            If InStr(1, recipient, ";") <> -1 Then
                ' With a single address the array has one element, so this loop runs zero times.
                For i As Integer = 1 To recipientsTest.Length - 1
                    message.[To].Add(recipientsTest(i))
                Next
            End If
            message.IsBodyHtml = True
            message.Priority = MailPriority.Normal
            smtp.Send(message)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same flow as the other overload, but a NetworkCredential built from user and pass is
    ''' attached before sending.
    ''' </summary>
    Public Function testmail(ByVal testSender As String, ByVal testRecipient As String, ByVal testServer As String, ByVal testPort As Integer, ByVal user As String, ByVal pass As String) As Boolean
        Dim message As MailMessage
        Dim smtp As New SmtpClient(testServer, testPort)

        Try
            Dim recipientsTest() As String = Split(testRecipient, ";")
            message = New MailMessage(testSender, recipientsTest(0), testSubject, testBody)
            If InStr(1, recipient, ";") <> -1 Then
                For i As Integer = 1 To recipientsTest.Length - 1
                    message.[To].Add(recipientsTest(i))
                Next
            End If
            message.IsBodyHtml = True
            message.Priority = MailPriority.Normal
            smtp.Credentials = New System.Net.NetworkCredential(user, pass)
            smtp.Send(message)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fills subject and body from the chosen log via LastRunStatCheck, then sends them to every
    ''' semicolon-separated recipient; returns False if building or sending the message throws.
    ''' </summary>
    Public Function sendmail(ByVal logName As String) As Boolean

        LastRunStatCheck(logName)

        Try

            Dim recipients() As String = Split(recipient, ";")
            Dim message As New MailMessage(sender, recipients(0), subject, body)
            If InStr(1, recipient, ";") <> -1 Then
                For i As Integer = 1 To recipients.Length - 1
                    message.[To].Add(recipients(i))
                Next
            End If
            message.IsBodyHtml = False
            message.Priority = MailPriority.[Normal]
            Dim smtp As SmtpClient = New SmtpClient(smtpServer, smtpPort)
            ' Credentials are attached only when both user name and password are non-empty;
            ' otherwise none are set on the client.
            If (serverUserName <> "" And serverPassword <> "") Then smtp.Credentials = New System.Net.NetworkCredential(serverUserName, serverPassword)
            smtp.Send(message)
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Loads the first record whose first field's Val equals jobIndicator into the fields; if none
    ''' matches, every field keeps its current value. A matching line needs at least seven fields,
    ''' or indexing data(6) throws.
    ''' </summary>
    Sub readConfig(ByVal jobIndicator As Integer)
        Dim sr As New StreamReader(AppDomain.CurrentDomain.BaseDirectory & "email.config")
        Do Until sr.Peek = -1
            Dim line As String = Crypto.Decrypt(sr.ReadLine, Environment.MachineName)
            Dim data() As String = Split(line, delimiter)
            If Val(data(0)) = jobIndicator Then
                ' The job number and, below, the port are converted from text by implicit
                ' conversion, which throws on non-numeric text.
                jobNo = data(0)
                sender = data(1)
                recipient = data(2)
                smtpServer = data(3)
                smtpPort = data(4)
                serverUserName = data(5)
                serverPassword = data(6)
                Exit Do
            End If
        Loop

        sr.Close()

    End Sub

    ''' <summary>
    ''' Reads Logs\ plus the given name and returns the text for the exit code found on the first
    ''' line containing "(code ". The code is the text after "code " inside the parentheses that
    ''' open with "(code ", past others such as "(see previous errors)": "(code 23)" gives
    ''' "code 23", length 7, so the two characters "23" give 23; "(code 5)" gives "code 5", so "5"
    ''' gives 5.
    ''' </summary>
    Private Function detectError(ByVal file As String) As String
        Dim start, fin As Integer
        Dim codeText As String
        Dim twoDigitCode As Boolean
        Dim exitCodeInt As Integer

        ' Only the first line containing "(code " is used; if no line contains it, line stays
        ' empty.
        Dim sr As New StreamReader(AppDomain.CurrentDomain.BaseDirectory & "Logs\" & file)
        Dim line As String = ""
        
        Do Until sr.Peek() = -1
            Dim str As String = sr.ReadLine()
            If InStr(str, "(code ") <> 0 Then
                line = str
                Exit Do
            End If
        Loop
        sr.Close()

        start = InStr(line, "(code ")
        fin = InStr(start, line, ")")

        codeText = Mid(line, start + 1, fin - start - 1)

        twoDigitCode = False

        If codeText.Length = 7 Then
            twoDigitCode = True
        End If

        If twoDigitCode = True Then
            exitCodeInt = CInt(Mid(codeText, 6, 2))
        Else
            exitCodeInt = CInt(Mid(codeText, 6, 1))
        End If

        ' Indexed by the exit code, 0 through 36; codes with no description hold vbNullString. For
        ' example, 23 returns "Partial transfer due to error" while 8 returns Nothing.
        Dim exitCode() As String = {"Success", "Syntax or usage error", "Protocol incompatibility", _
                                "Errors selecting input/output files, dirs", "Requested  action not supported: an attempt was made to manipulate 64-bit files " & _
                                "on a platform that cannot support them; or an option was specified that is supported by the client " & _
                                "and not by the server.", "Error starting client-server protocol", "Daemon unable to append to log-file", _
                                vbNullString, vbNullString, vbNullString, "Error in socket I/O", "Error in file I/O", _
                                "Error in rsync protocol data stream", "Errors with program diagnostics", "Error in IPC code", vbNullString, _
                                vbNullString, vbNullString, vbNullString, vbNullString, "Received SIGUSR1 Or SIGINT", _
                                "Some error returned by waitpid()", "Error allocating core memory buffers", "Partial transfer due to error", _
                                "Partial transfer due to vanished source files", "The --max-delete limit stopped deletions", vbNullString, vbNullString, vbNullString, vbNullString, _
                                "Timeout in data send/receive", vbNullString, vbNullString, vbNullString, vbNullString, "Timeout waiting for daemon connection", vbNullString}

        Return exitCode(exitCodeInt)
    End Function

    ''' <summary>
    ''' Chooses the log to report on and sets subject and body from it; any exception is swallowed,
    ''' so subject and body keep whatever was assigned before it.
    ''' </summary>
    Private Sub LastRunStatCheck(ByVal logName As String)
        Try

            Dim di As New IO.DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory & "Logs\")
            ' logName is passed as a search pattern, so it may contain wildcards; only Logs\
            ' itself is searched, not its subfolders.
            Dim aryFi As IO.FileInfo() = di.GetFiles(logName, IO.SearchOption.TopDirectoryOnly)
            If aryFi.Length <> 0 Then
                ' Inserting each sorted entry at position 0 reverses the order, so item 0 is the
                ' last file in CompareFileInfo's order.
                Array.Sort(aryFi, New CompareFileInfo())
                Dim lBox As New ListBox
                lBox.Items.Clear()
                Dim fi As IO.FileInfo
                For Each fi In aryFi
                    lBox.Items.Insert(0, fi.FullName)
                Next

                Dim logFile, absPath As String
                Dim start, fin, rsyncError As Integer
                absPath = lBox.Items.Item(0).ToString

                logFile = File.ReadAllText(absPath)

                ' The two summary phrases mark a finished transfer, and the bracketed marker
                ' separately flags reported errors; CompareMethod.Text makes the searches ignore
                ' case.
                start = InStr(logFile, "bytes  received", CompareMethod.Text)
                fin = InStr(logFile, "total size is", CompareMethod.Text)
                rsyncError = InStr(logFile, "[sender=3.1.0]", CompareMethod.Text)

                ' Both summary phrases present means the job completed, with or without errors;
                ' either one missing means it failed.
                If start > 0 And fin > 0 Then
                    If rsyncError > 0 Then
                        subject = "Job #" & jobNo.ToString & " DalneNex backup completed with errors on " & Environment.MachineName

                        Dim logLines() As String = File.ReadAllLines(absPath)
                        Dim i As Integer
                        i = logLines.Length

                        ' The exit-code description from detectError leads the body, followed by a
                        ' blank line.
                        body = detectError(IO.Path.GetFileName(absPath)) & vbNewLine & vbNewLine

                        ' Logs over 50 lines keep their first 34 and last 16 lines. With 120
                        ' lines, indices 0–33 are kept, then a note that 70 lines were removed,
                        ' then indices 104–119.
                        If i > 50 Then
                            For j As Integer = 0 To 33
                                body = body & logLines(j) & vbCrLf
                            Next
                            body = body & vbCrLf & "....." & (i - 50).ToString & " lines removed....." & vbCrLf & vbCrLf
                            For k As Integer = i - 16 To i - 1
                                body = body & logLines(k) & vbCrLf
                            Next
                        Else
                            For Each singleLine As String In logLines
                                body = body & singleLine & vbCrLf
                            Next
                        End If

                        Exit Sub
                    Else
                        subject = "Job #" & jobNo.ToString & " DalneNex backup completed successfully on " & Environment.MachineName
                        ' The success body carries no exit-code text, only the trimmed log.
                        body = ""
                        Dim logLines() As String = File.ReadAllLines(absPath)
                        Dim i As Integer
                        i = logLines.Length

                        If i > 50 Then
                            For j As Integer = 0 To 33
                                body = body & logLines(j) & vbCrLf
                            Next
                            body = body & vbCrLf & "....." & (i - 50).ToString & " lines removed....." & vbCrLf & vbCrLf
                            For k As Integer = i - 16 To i - 1
                                body = body & logLines(k) & vbCrLf
                            Next
                        Else
                            For Each singleLine As String In logLines
                                body = body & singleLine & vbCrLf
                            Next
                        End If
                        Exit Sub
                    End If
                Else
                    ' Failure also prepends detectError's text; a log with no "(code " line makes
                    ' that call throw, and the outer Catch then leaves body unchanged.
                    subject = "Job #" & jobNo.ToString & " DalneNex backup failed on " & Environment.MachineName
                    Dim logLines() As String = File.ReadAllLines(absPath)
                    Dim i As Integer
                    i = logLines.Length

                    body = detectError(IO.Path.GetFileName(absPath)) & vbNewLine & vbNewLine

                    If i > 50 Then
                        For j As Integer = 0 To 33
                            body = body & logLines(j) & vbCrLf
                        Next
                        body = body & vbCrLf & "....." & (i - 50).ToString & " lines removed....." & vbCrLf & vbCrLf
                        For k As Integer = i - 16 To i - 1
                            body = body & logLines(k) & vbCrLf
                        Next
                    Else
                        For Each singleLine As String In logLines
                            body = body & singleLine & vbCrLf
                        Next
                    End If

                    Exit Sub
                End If
            End If
            ' Reached only when no file in Logs\ matches logName; the body lists possible causes
            ' instead of log text.
            subject = "Job #" & jobNo.ToString & " DalneNex backup has failed on " & Environment.MachineName
            body = "The backup job may have failed due to one of the following reasons." & vbCrLf & _
                "1. Your source/destination folders may have changed their location or name since you created the job." & vbCrLf & _
                "2. You may have shutdown/restarted your system while the job is running." & vbCrLf & _
                "3. A virus/malware may have interfered with the job." & vbCrLf & vbCrLf & _
                "For further assistance, please contact support@backup-vendor.example"
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Removes the record for jobIndicator by reading and decoding every line, truncating the file
    ''' and writing back all other lines re-encoded. With no match, the file is rewritten unchanged.
    ''' Returns False on any exception, including a missing file.
    ''' </summary>
    Function deleteEmail(ByVal jobIndicator As Integer) As Boolean
        Try
            Dim buffer(100) As String
            Dim i As Integer = 0
            Dim jobIndicatorLine As Integer = -1

            Dim sr As New StreamReader(AppDomain.CurrentDomain.BaseDirectory & "email.config")
            Dim sw As StreamWriter
            While sr.Peek <> -1
                buffer(i) = Crypto.Decrypt(sr.ReadLine, Environment.MachineName)
                Dim line() As String = Split(buffer(i), delimiter)
                If Val(line(0)) = jobIndicator Then
                    jobIndicatorLine = i
                    buffer(i) = ""
                End If
                i = i + 1
            End While
            sr.Close()

            ' Truncate first, then reopen in append mode to write the remaining lines.
            sw = My.Computer.FileSystem.OpenTextFileWriter(AppDomain.CurrentDomain.BaseDirectory & "email.config", False)
            sw.Close()
            sw = New StreamWriter(AppDomain.CurrentDomain.BaseDirectory & "email.config", True)
            For j As Integer = 0 To i - 1
                If j <> jobIndicatorLine Then
                    sw.WriteLine(Crypto.Encrypt(buffer(j), Environment.MachineName))
                End If
            Next
            sw.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function readJobNo() As Integer
        Return jobNo
    End Function

    Public Function readSender() As String
        Return sender
    End Function

    Public Function readRecipient() As String
        Return recipient
    End Function

    Public Function readSubject() As String
        Return subject
    End Function

    Public Function readBody() As String
        Return body
    End Function

    Public Function readSMTPserver() As String
        Return smtpServer
    End Function

    Public Function readSMTPport() As Integer
        Return smtpPort
    End Function

    Public Function readUserName() As String
        Return serverUserName
    End Function

    Public Function readPassword() As String
        Return serverPassword
    End Function

    ''' <summary>
    ''' Each write function assigns its field and returns whether the field now equals the value
    ''' given.
    ''' </summary>
    Public Function writeJobNo(ByVal value As Integer) As Boolean
        jobNo = value
        Return IIf(jobNo = value, True, False)
    End Function

    Public Function writeSender(ByVal value As String) As Boolean
        sender = value
        Return IIf(sender = value, True, False)
    End Function

    Public Function writeRecipient(ByVal value As String) As Boolean
        recipient = value
        Return IIf(recipient = value, True, False)
    End Function

    Public Function writeSubject(ByVal value As String) As Boolean
        subject = value
        Return IIf(subject = value, True, False)
    End Function

    Public Function writeBody(ByVal value As String) As Boolean
        body = value
        Return IIf(body = value, True, False)
    End Function

    Public Function writeSMTPserver(ByVal value As String) As Boolean
        smtpServer = value
        Return IIf(smtpServer = value, True, False)
    End Function

    Public Function writeSMTPport(ByVal value As Integer) As Boolean
        smtpPort = value
        Return IIf(smtpPort = value, True, False)
    End Function

    Public Function writeUserName(ByVal value As String) As Boolean
        serverUserName = value
        Return IIf(serverUserName = value, True, False)
    End Function

    Public Function writePassword(ByVal value As String) As Boolean
        serverPassword = value
        Return IIf(serverPassword = value, True, False)
    End Function
End Class
