Imports System.Security.Cryptography.X509Certificates
Imports System.Net
Imports System.Net.Security
Imports System.IO
Imports System.Text

''' <summary>
''' Wizard form that picks a user profile and a backup destination, appends one hourly "User Profile
''' Backup" job to Jobs.txt, reports the job list to the cloud service unless in Standalone mode,
''' and then closes itself via Timer1.
''' </summary>
Public Class InitialBackup

    ''' <summary>
    ''' admin.config holds Key=value lines; Load reads CompanyID, ComputerID and Mode from it and
    ''' may rewrite it.
    ''' </summary>
    Private ConfigFile As String = AppDomain.CurrentDomain.BaseDirectory & "admin.config"
    ''' <summary>
    ''' Jobs.txt holds one job per line as pipe-separated fields; column 0 is the numeric job ID
    ''' used to number new jobs.
    ''' </summary>
    Private JobFile As String = AppDomain.CurrentDomain.BaseDirectory & "Jobs.txt"
    Private strCompanyID As String
    Private strComputerID As String
    ''' <summary>
    ''' When this equals "Standalone", UpdateJobs skips the cloud call entirely.
    ''' </summary>
    Private strMode As String
    Private DM As New DataMgr
    Private DTable As New DataTable
    ''' <summary>
    ''' Counts Timer1 ticks after a job is created; Timer1_Tick closes the form once it exceeds 4.
    ''' </summary>
    Private TmrCtr As Integer = 0

    ''' <summary>
    ''' Matches the certificate validation callback signature and returns True only when the SSL
    ''' policy reported no errors.
    ''' </summary>
    Public Function AcceptAllCertifications(ByVal sender As Object, ByVal certification As X509Certificate, ByVal chain As X509Chain, ByVal sslPolicyErrors As SslPolicyErrors) As Boolean
        Return sslPolicyErrors = System.Net.Security.SslPolicyErrors.None
    End Function

    Private Sub QuickCreate_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Get Company ID
        Try
            If IO.File.Exists(ConfigFile) Then
                Dim ConfigLines() As String = IO.File.ReadAllLines(ConfigFile)
                For Each l In ConfigLines
                    ' Matching uses Contains, and the Mid offsets skip exactly the key and its
                    ' "=", e.g. "CompanyID=42" gives "42" from character 11 on.
                    If l.Contains("CompanyID=") Then
                        strCompanyID = Trim(Mid(l, 11))
                    ElseIf l.Contains("ComputerID=") Then
                        strComputerID = Trim(Mid(l, 12))
                    ElseIf l.Contains("Mode=") Then
                        strMode = Trim(Mid(l, 6))
                    End If
                Next
            End If
        Catch ex As Exception
            ' An empty company ID later makes DestinationList return Nothing and UpdateJobs return
            ' "FAILED".
            strCompanyID = String.Empty
        End Try

        'Get Computer ID
        Try
            ' Only when no ComputerID was read is one generated and saved back to the config file.
            If strComputerID = String.Empty Then
                Dim ConfigLines() As String = IO.File.ReadAllLines(ConfigFile)
                Dim CI As New ComputerInfo
                strComputerID = Trim(CI.MachineID)
                ' Overwrites the fifth config line, so the file must have at least five lines;
                ' fewer throws and the catch leaves the ID empty.
                ConfigLines(4) = "ComputerID=" & strComputerID
                ' Truncates the file first, then each line is appended with its own CRLF, so every
                ' line ends with a line break.
                Dim sw As New IO.StreamWriter(ConfigFile, False)
                sw.Write("")
                sw.Close()
                For Each l In ConfigLines
                    Dim swc As New IO.StreamWriter(ConfigFile, True)
                    swc.Write(l & vbCrLf)
                    swc.Close()
                Next
            End If
        Catch ex As Exception
            strComputerID = String.Empty
        End Try

        ' The current user's profile is always the first radio button and is checked by default.
        Dim cpath As String = Environment.GetEnvironmentVariable("UserProfile")
        Dim cuser As String = Path.GetFileNameWithoutExtension(cpath)
        Dim chostname As String = cuser & " | " & cpath & " | " & "(Current User)"
        Dim rdb0 As New RadioButton
        rdb0.Text = chostname
        rdb0.AutoSize = False
        rdb0.Width = 450
        rdb0.Checked = True
        rdb0.Location = New Point(25, 25)
        GroupBox1.Controls.Add(rdb0)

        Dim masterKey As Microsoft.Win32.RegistryKey
        Dim subKey As Microsoft.Win32.RegistryKey
        Dim keyValue As String
        Dim hostname As String
        Dim userName As String
        masterKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\ProfileList")

        Dim cnt As Integer = 0
        Dim sPos As Integer = 25
        ' cnt counts only profiles actually added, so at most five other profiles appear, placed
        ' at y = 50, 75, 100, 125 and 150.
        For Each keyName As String In masterKey.GetSubKeyNames
            If cnt < 5 Then
                subKey = masterKey.OpenSubKey(keyName)
                Using subKey
                    keyValue = CType(subKey.GetValue("ProfileImagePath"), String)
                    userName = Path.GetFileNameWithoutExtension(keyValue)
                    ' Skips the current user, already listed, and the listed service and system
                    ' profiles.
                    If userName = cuser Or userName = "LocalService" Or userName = "systemprofile" Or userName = "NetworkService" Or userName = "DefaultAppPool" Then
                        Continue For
                    End If
                    cnt = cnt + 1
                    sPos = sPos + 25
                    hostname = userName & " | " & keyValue
                    Dim rdb As New RadioButton
                    rdb.Text = hostname
                    rdb.AutoSize = False
                    rdb.Width = 450
                    rdb.Location = New Point(25, sPos)
                    GroupBox1.Controls.Add(rdb)
                End Using
            End If
        Next

        'Populate backup destinations
        Try
            ' DestinationList may return Nothing; reading Items then throws and the catch leaves
            ' the combo box empty.
            Dim DestE As ListBox = DestinationList()
            If DestE.Items.Count > 0 Then
                For d As Integer = 0 To DestE.Items.Count - 1
                    CB_Destination.Items.Add(DestE.Items.Item(d).ToString)
                Next
            End If
        Catch ex As Exception

        End Try
        ' If no entry equals "Default", nothing is selected and BTN_Create_Click falls into its
        ' Disabled fallback.
        CB_Destination.SelectedItem = "Default"

        ' The timer stays stopped until a job has been created, so the form does not close on its
        ' own before then.
        Timer1.Stop()

    End Sub

    Private Sub BTN_Cancel_Click(sender As Object, e As EventArgs) Handles BTN_Cancel.Click

        Me.Close()

    End Sub

    Private Sub BTN_Create_Click(sender As Object, e As EventArgs) Handles BTN_Create.Click

        'Get Profile to backup
        Dim selprofile As RadioButton = GroupBox1.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked = "True")
        ' Radio text is "name | path | ...", so element 1, trimmed later, is the profile path.
        Dim spath() As String = Split(selprofile.Text, "|")

        Dim SelDestString() As String
        Dim dtype As String
        Dim bdrive As String
        Dim bfolder As String
        Dim bname As String
        Dim bpass As String
        Try
            ' A destination entry is pipe-separated with the drive or type, folder, user name and
            ' password in fields 1 to 4; field 0 is not used here.
            SelDestString = Split(CB_Destination.SelectedItem.ToString, "|")
            bdrive = SelDestString(1)
            bfolder = SelDestString(2)
            bname = SelDestString(3)
            bpass = SelDestString(4)
            Try
                ' If the stored password already decrypts to something non-empty with the machine
                ' name as key, it is kept as is; otherwise it is encrypted with that key.
                Dim tpass As String = Crypto.Decrypt(SelDestString(4), Environment.MachineName)
                If tpass = "" Then
                    bpass = Crypto.Encrypt(SelDestString(4), Environment.MachineName)
                End If
            Catch ex As Exception
                bpass = Crypto.Encrypt(SelDestString(4), Environment.MachineName)
            End Try
            dtype = "Enabled"
        Catch ex As Exception
            ' No selection or too few fields lands here, creating the job as Disabled with an
            ' Rsync Server type and empty credentials.
            bdrive = "Rsync Server"
            bfolder = ""
            bname = ""
            bpass = ""
            dtype = "Disabled"
        End Try

        Dim lloop As Boolean = True
        ' Polls every two seconds until Jobs.txt can be opened, blocking the UI thread while
        ' another process holds it; a missing file skips the wait.
        Do While lloop = True And IO.File.Exists(JobFile)
            Try
                Dim fs As New FileStream(JobFile, FileMode.Open)
                lloop = False
                fs.Close()
            Catch ex As Exception
                Threading.Thread.Sleep(2000)
            End Try
        Loop

        'Get a job count for the name
        Try
            ' Rows with an empty ID or name are dropped, walking backwards, and the cleaned table
            ' is written back before numbering.
            DTable = DM.TxtToDataTable(JobFile, "|"c)
            If DTable.Rows.Count <> 0 Then
                For r As Integer = DTable.Rows.Count - 1 To 0 Step -1
                    If DTable.Rows(r)(0).ToString = "" Or DTable.Rows(r)(1).ToString = "" Then
                        DTable.Rows(r).Delete()
                    End If
                Next
            End If
            DM.DataTableToTxt(JobFile, DTable)
        Catch ex As Exception

        End Try
        Dim jid As String
        If DTable.Rows.Count > 0 Then
            Dim rcount As Integer = DTable.Rows.Count - 1
            ' The new ID is the last row's ID plus one, e.g. last ID 7 gives "8"; column 0 must
            ' parse as an integer.
            Dim nid As Integer = CType(DTable.Rows(rcount)(0).ToString, Integer) + 1
            jid = nid.ToString
        Else
            jid = "1"
        End If
        Dim jname As String = "User Profile Backup"
        ' Time uses the current hour and minute with seconds fixed at zero, e.g. 9:07 gives
        ' "09:07:00".
        Dim ptime As String = (Date.Now.Hour).ToString("D2") & ":" & (Date.Now.Minute).ToString("D2") & ":00"
        ' Date is day/month/year with padding, e.g. day 5 of month 3 gives "05/03/" followed by
        ' the four-digit year.
        Dim pdate As String = (Today.Day).ToString("D2") & "/" & (Today.Month).ToString("D2") & "/" & (Today.Year).ToString("D4")
        Dim pdata As String = Trim(spath(1))
        Dim pdest As String = bfolder
        Dim pfreq As String = "Hourly"
        Dim plastrun As String = "Idle"
        Dim plastruntime As String = "NA"
        Dim pdtype As String = bdrive
        Dim pdname As String = bname
        Dim pdpass As String = bpass
        Dim psqlins As String = ""
        Dim pstate As String = dtype
        Dim pnotes As String = ""
        Dim pincmon As String = "False"
        Dim pincscheme As String = "MicrosoftVSS"
        Dim pdserver As String = ""
        Dim pdcomname As String = ""

        ' Nineteen fields in the order other readers of Jobs.txt expect; note the server field
        ' comes before state, and the SQL instance is last.
        Dim pstring As String = jid & "|" & _
                                jname & "|" & _
                                ptime & "|" & _
                                pdate & "|" & _
                                pdata & "|" & _
                                pdest & "|" & _
                                pfreq & "|" & _
                                plastrun & "|" & _
                                plastruntime & "|" & _
                                pdtype & "|" & _
                                pdname & "|" & _
                                pdpass & "|" & _
                                pdserver & "|" & _
                                pstate & "|" & _
                                pnotes & "|" & _
                                pincmon & "|" & _
                                pincscheme & "|" & _
                                pdcomname & "|" & _
                                psqlins
        ' Appends to an existing file or creates a new one; WriteLine ends the record with a line
        ' break.
        If IO.File.Exists(JobFile) Then
            Dim sw As New IO.StreamWriter(JobFile, True)
            sw.WriteLine(pstring)
            sw.Close()
        Else
            Dim sw As New IO.StreamWriter(JobFile, False)
            sw.WriteLine(pstring)
            sw.Close()
        End If
        Lbl_Message.Text = "Backup entry created successfully"
        BTN_Create.Enabled = False
        BTN_Cancel.Enabled = False
        ' In Standalone mode UpdateJobs returns Nothing, which is not "FAILED", so the success
        ' message stays.
        If UpdateJobs() = "FAILED" Then
            Lbl_Message.Text = "Failed to update jobs in the cloud"
            Lbl_Message.ForeColor = Color.Red
        End If
        ' Starts the countdown that closes the form after a few ticks.
        Timer1.Start()

    End Sub

    ''' <summary>
    ''' Posts the company ID as XML and returns the server's destinations, split on "[#]", as
    ''' ListBox items; returns Nothing on missing ID, empty reply or any error.
    ''' </summary>
    Private Function DestinationList() As ListBox

        Dim DList As New ListBox
        Dim BURL As String = "http://cloud.backupservice.example/Data/_Get_Destination.php"

        ' Without a company ID there is nothing to query.
        If strCompanyID = String.Empty Then
            DestinationList = Nothing
            Exit Function
        End If

        Dim xml As String = "<?xml version='1.0' encoding='utf-8'?>" + vbCr + vbLf
        xml += "<ComputerInfo>" + vbCr + vbLf
        xml += "<CompanyID>" & strCompanyID & "</CompanyID>" + vbCr + vbLf
        xml += "</ComputerInfo>"
        Dim rdata As String
        Try
            Dim postData As Byte() = System.Text.Encoding.UTF8.GetBytes(xml)
            Dim request As System.Net.HttpWebRequest = HttpWebRequest.Create(BURL)
            request.Method = "POST"
            request.ContentLength = postData.Length
            request.ContentType = "text/xml"
            request.Proxy = WebRequest.GetSystemWebProxy
            request.Proxy.Credentials = CredentialCache.DefaultCredentials
            Using requestStream As Stream = request.GetRequestStream()
                requestStream.Write(postData, 0, postData.Length)
            End Using

            Dim response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)

            If response.StatusCode <> HttpStatusCode.OK Then
                Dim message = String.Format("POST failed. Received HTTP {0}", response.StatusCode)
                Throw New ApplicationException(message)
            End If

            Dim responseStream As Stream = response.GetResponseStream()
            Dim streamReader As New StreamReader(responseStream)
            rdata = streamReader.ReadToEnd.ToString
            If rdata = "" Or rdata = String.Empty Then
                DestinationList = Nothing
                Exit Function
            Else
                ' A trailing "[#]" in the reply would add an empty item.
                Dim dlist1() As String = Split(rdata, "[#]")
                For Each Dx As String In dlist1
                    DList.Items.Add(Dx)
                Next
            End If

        Catch ex As Exception
            DestinationList = Nothing
            Exit Function
        End Try

        Return DList

    End Function

    ''' <summary>
    ''' Returns Nothing in Standalone mode, "FAILED" when IDs are missing or the POST fails, and
    ''' otherwise the server's response text.
    ''' </summary>
    Private Function UpdateJobs() As String

        If strMode = "Standalone" Then
            Return Nothing
        End If
        If strCompanyID = String.Empty Or strComputerID = String.Empty Then
            Return "FAILED"
        End If

        Dim vdisk As String
        Dim burl As String = "https://cloud.backupservice.example/Data/_Update_Jobs_V2.php"
        Dim xml As String = "<?xml version='1.0' encoding='utf-8'?>" + vbCr + vbLf
        xml += "<JobData>" + vbCr + vbLf
        xml += "<CompanyID>" & strCompanyID & "</CompanyID>" + vbCr + vbLf
        xml += "<ComputerID>" & strComputerID & "</ComputerID>" + vbCr + vbLf
        ' JobCount is the raw line count of Jobs.txt, including any blank lines.
        xml += "<JobCount>" & File.ReadAllLines(JobFile).Count.ToString & "</JobCount>" + vbCr + vbLf
        ' The job lines are embedded as-is, without XML escaping.
        xml += "<Jobs>" & ListJobs() & "</Jobs>" + vbCr + vbLf
        xml += "</JobData>"
        Try
            Dim postA As Byte() = System.Text.Encoding.UTF8.GetBytes(xml)
            Dim request As System.Net.HttpWebRequest = HttpWebRequest.Create(burl)
            request.Method = "POST"
            request.ContentLength = postA.Length
            request.ContentType = "text/xml"
            Using requestStream As IO.Stream = request.GetRequestStream()
                requestStream.Write(postA, 0, postA.Length)
            End Using

            Dim response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)

            If response.StatusCode <> HttpStatusCode.OK Then
                Dim message = String.Format("POST failed. Received HTTP {0}", response.StatusCode)
                Throw New ApplicationException(message)
            End If

            Dim responseStream As Stream = response.GetResponseStream()
            Dim streamReader As New StreamReader(responseStream)
            vdisk = streamReader.ReadToEnd.ToString
        Catch ex As Exception
            vdisk = "FAILED"
        End Try
        Return vdisk

    End Function

    ''' <summary>
    ''' Joins every line of Jobs.txt with a trailing "[#]", e.g. lines "a" and "b" give "a[#]b[#]";
    ''' a read error yields an empty string.
    ''' </summary>
    Private Function ListJobs() As String

        Dim joblist As String = ""
        Try
            Dim jobs() As String = IO.File.ReadAllLines(JobFile)
            For Each job In jobs
                joblist += job & "[#]"
            Next
        Catch ex As Exception
            joblist = ""
        End Try
        Return joblist

    End Function

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        ' Ticks one to five raise TmrCtr to 5, so the form closes on the sixth tick.
        If TmrCtr > 4 Then
            Me.Close()
        Else
            TmrCtr = TmrCtr + 1
        End If

    End Sub

End Class
