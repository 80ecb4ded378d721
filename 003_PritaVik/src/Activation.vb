Imports System.Management
Imports System.IO
Imports System.Security.Cryptography
Imports System.Sql
Imports System.Object
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Threading


''' <summary>
''' A WinForms activation window that shows one of five panels, chosen by the LicError text set
''' before it loads, and gives each failure a way out: retrying with a new company ID written into
''' the config file, repairing through a hidden client.exe run after a cloud check, or entering a
''' license key by hand. The manual path decrypts the key with a TripleDES cipher whose passphrase
''' is built from the computer ID, splits the result into five fields and stores them in License.xml
''' through LicenseRead, CreateSchema and LicenseWrite. After a successful write, Timer1 counts
''' ticks in ctr and restarts the application on the fifth tick. Closing the form by any route ends
''' the application.
''' </summary>
Public Class Activation
    ''' <summary>
    ''' LicError must be set by the caller before the form loads. Load compares it against exact,
    ''' case-sensitive messages, and any other value leaves every panel as the designer set it.
    ''' </summary>
    Public LicError As String
    ''' <summary>
    ''' Both paths are built from the application base directory, so they don't depend on the
    ''' current working directory.
    ''' </summary>
    Private ConfigFile As String = AppDomain.CurrentDomain.BaseDirectory + "admin.config"
    Private LicFile As String = AppDomain.CurrentDomain.BaseDirectory + "License.xml"
    ''' <summary>
    ''' This key is passed to Crypto for the encrypted License.xml columns. The same literal is
    ''' repeated locally in Load and in the activation handler, so all copies must match for a file
    ''' written here to be read back.
    ''' </summary>
    Private SpecialKey As String = "LICENSE_FILE_KEY_PLACEHOLDER"
    ''' <summary>
    ''' Tick counter for the restart countdown. It is reset to zero before Timer1 starts and again
    ''' when the restart fires.
    ''' </summary>
    Private ctr As Integer

    ''' <summary>
    ''' Closing this form, including through every Close and Cancel button below, exits the whole
    ''' application rather than returning to a caller.
    ''' </summary>
    Private Sub Activation_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Application.Exit()
    End Sub

    Private Sub Activation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Makes sure the restart countdown is idle when the form opens. Only a successful manual
        ' activation starts it.
        Timer1.Stop()
        ' Each branch makes exactly one of the five panels visible, so only one recovery path is
        ' offered at a time.
        If LicError = "Invalid Company ID" Then
            Panel_InvalidCompanyID.Visible = True
            Panel_FailedToConnect.Visible = False
            Panel_Corrupted.Visible = False
            Panel_Expired.Visible = False
            Panel_ManualActivation.Visible = False
        ElseIf LicError = "Failed to connect to the cloud" Then
            Panel_InvalidCompanyID.Visible = False
            Panel_FailedToConnect.Visible = True
            Panel_Corrupted.Visible = False
            Panel_Expired.Visible = False
            Panel_ManualActivation.Visible = False
        ElseIf LicError = "License file is corrupted" Then
            Panel_InvalidCompanyID.Visible = False
            Panel_FailedToConnect.Visible = False
            Panel_Corrupted.Visible = True
            Panel_Expired.Visible = False
            Panel_ManualActivation.Visible = False
        ElseIf LicError = "Manual Activation" Then
            Panel_InvalidCompanyID.Visible = False
            Panel_FailedToConnect.Visible = False
            Panel_Corrupted.Visible = False
            Panel_Expired.Visible = False
            Panel_ManualActivation.Visible = True

            Dim client As New JalreZa.Client()
            ' An empty company ID selects the trial wording, and otherwise the same panel is
            ' labelled as standalone activation. Only the labels differ, because the activate
            ' handler treats both cases the same way.
            If client.CompanyID = "" Then
                Label_ManualActivation.Text = "TRIAL ACTIVATION"
                Label_Trial_RedirectPage1.Text = "Please visit http://www.vendor.example/licensing to request for a license key"
                BTN_MAW_Activate.Text = "Activate Trial"
            Else
                Label_ManualActivation.Text = "STANDALONE ACTIVATION"
                Label_Trial_RedirectPage1.Text = ""
                BTN_MAW_Activate.Text = "Activate"
            End If


            ' Shows the computer ID the user has to quote to get a key, since the activation
            ' handler builds its decryption passphrase from this same ID.
            Label_Manual_ID_Value.Text = client.ComputerID
        ElseIf LicError = "License has expired" Then
            Panel_InvalidCompanyID.Visible = False
            Panel_FailedToConnect.Visible = False
            Panel_Corrupted.Visible = False
            Panel_Expired.Visible = True
            Panel_ManualActivation.Visible = False
            ' Any failure while reading or decrypting the file is swallowed, which leaves the
            ' expired panel with its default type and expiry labels.
            Try
                Dim DS As New DataSet
                Dim LicFile As String = AppDomain.CurrentDomain.BaseDirectory + "License.xml"
                Dim SpecialKey As String = "LICENSE_FILE_KEY_PLACEHOLDER"

                DS.ReadXml(LicFile)
                ' Column 4 holds the encrypted "key#computerID#expiry" string written by the
                ' activation handler, so index 2 of the split is the expiry date. Column 1, the
                ' Status column, is shown as the license type.
                Dim dString As String() = Split(Crypto.Decrypt(DS.Tables("License").Rows(0).Item(4).ToString, SpecialKey), "#")

                Label_Expired_LType_Value.Text = ":   " + DS.Tables("License").Rows(0).Item(1).ToString
                Label_Expired_LExp_Value.Text = ":   " + dString(2)

            Catch ex As Exception
            End Try

        End If

        Try
            ' A missing icon or image skips the image loads that follow it, but the form still
            ' opens.
            Me.Icon = New System.Drawing.Icon(AppDomain.CurrentDomain.BaseDirectory + "Images\Alert.ico")
            PictureBox1.Image = Image.FromFile(AppDomain.CurrentDomain.BaseDirectory + "Images\alert.png")
            PictureBox2.Image = Image.FromFile(AppDomain.CurrentDomain.BaseDirectory + "Images\alert.png")
            PictureBox3.Image = Image.FromFile(AppDomain.CurrentDomain.BaseDirectory + "Images\alert.png")
            PictureBox4.Image = Image.FromFile(AppDomain.CurrentDomain.BaseDirectory + "Images\alert.png")
            PictureBox5.Image = Image.FromFile(AppDomain.CurrentDomain.BaseDirectory + "Images\alert.png")
        Catch ex As Exception
        End Try

    End Sub

    Private Sub Link_KB_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Link_KB.LinkClicked
        'Open default browser
        System.Diagnostics.Process.Start("https://cloud.vendor.example/KnowledgeBase")
    End Sub

    Private Sub BTN_Exp_Renew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Exp_Renew.Click
        Dim url As String = "https://cloud.vendor.example"
        System.Diagnostics.Process.Start(url)
    End Sub

    Private Sub BTN_INV_Retry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_INV_Retry.Click
        ' An empty company ID does nothing: the config file stays untouched and client.exe is not
        ' run.
        If TXT_INV_ComID.Text = "" Or TXT_INV_ComID.Text = String.Empty Then
        Else
            Dim LinesArray() As String
            Dim Line As String
            Dim configWriter As System.IO.StreamWriter
            ' Index 3, the fourth line of admin.config, is replaced with the CompanyID entry
            ' whatever it held before, so the file needs at least four lines.
            LinesArray = File.ReadAllLines(ConfigFile)  'Get config file settings to string array
            LinesArray(3) = "CompanyID=" + TXT_INV_ComID.Text  'load new settings to array
            ' The file is first truncated and then rebuilt one line at a time. The lines keep
            ' their order, and each one ends with CRLF.
            configWriter = New System.IO.StreamWriter(ConfigFile, False)  'clear config file 
            configWriter.Write("")
            configWriter.Close()
            For Each Line In LinesArray 'Update config file with new array
                configWriter = New System.IO.StreamWriter(ConfigFile, True)
                configWriter.Write(Line + vbCrLf)
                configWriter.Close()
            Next

            Try
                'Start client activate process
                Dim proc As New Process
                ' The form waits for the hidden client.exe run to exit and then restarts the
                ' application. If the process can't be started, the exception is swallowed and the
                ' form stays open.
                proc.StartInfo.FileName = "client.exe"
                proc.StartInfo.Arguments = " license"
                proc.StartInfo.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
                proc.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                proc.Start()
                proc.WaitForExit()
                Application.Restart()
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub BTN_Corrupt_Repair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Corrupt_Repair.Click
        ' Only the exact results FailedToConnect and NotFound stop the repair. Any other value
        ' returned by verification goes on to run client.exe.
        Dim CheckCID As String = CheckCompanyID()
        If CheckCID = "FailedToConnect" Then
            LBL_CorruptMessage.Text = "Failed to connect to DalneNex cloud to repair license file."
        ElseIf CheckCID = "NotFound" Then
            LBL_CorruptMessage.Text = "Company ID does not exist in the cloud database."
        Else
            Try

                Dim proc As New Process
                proc.StartInfo.FileName = "client.exe"
                proc.StartInfo.Arguments = " license"
                proc.StartInfo.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
                proc.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                proc.Start()
                proc.WaitForExit()
                Application.Restart()
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Any exception thrown during verification is reported as NotFound. A failure that throws
    ''' therefore shows the not-found message, not the connection message.
    ''' </summary>
    Private Function CheckCompanyID() As String
        Dim client As New JalreZa.Client()
        Dim Result As String = "NotFound"
        Try
            Result = client.VerifyCompanyID()
        Catch ex As Exception
            Result = "NotFound"
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' Wired to two buttons. It switches to the manual panel and clears any key typed earlier.
    ''' </summary>
    Private Sub BTN_Manual_Activation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Manual_Activation.Click, BTN_Renew_ManualActivation.Click
        'Hide all panels and show only ManualActivation
        Panel_InvalidCompanyID.Visible = False
        Panel_FailedToConnect.Visible = False
        Panel_Corrupted.Visible = False
        Panel_Expired.Visible = False
        Panel_ManualActivation.Visible = True
        'Clear all entries
        Dim client As New JalreZa.Client
        ' Refreshes the displayed computer ID the same way Load does, because the key has to match
        ' this machine's passphrase.
        Label_Manual_ID_Value.Text = client.ComputerID
        TXT_Manual_LKey_Value.Text = ""
    End Sub

    Private Sub BTN_MAW_Activate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_MAW_Activate.Click
        ' Trim means a key made only of spaces is rejected before any decryption is attempted.
        If Trim(TXT_Manual_LKey_Value.Text) = "" Then
            Label_Manual_Message.Text = "Invalid License Key"
            Label_Manual_Message.ForeColor = Color.Red
        Else
            'Validate license key
            Dim client As New JalreZa.Client()
            ' The passphrase joins the client's computer ID with a fixed suffix. A key made for
            ' one computer ID is therefore decrypted with a different passphrase on a machine that
            ' reports another ID.
            Dim decrypt_key As String = client.ComputerID.ToString + "-" + "KEY_SUFFIX_PLACEHOLDER"
            Dim keyCipher As New TripleDES(decrypt_key)
            Dim decrypted As String = keyCipher.Decrypt(TXT_Manual_LKey_Value.Text)
            Dim SpecialKey As String = "LICENSE_FILE_KEY_PLACEHOLDER"
            ' The cipher signals failure by returning the literal "ERROR". Any other result is
            ' treated as plaintext and checked for its shape below.
            If decrypted = "ERROR" Then
                Label_Manual_Message.Text = "Failed to activate. Invalid license key."
                Label_Manual_Message.ForeColor = Color.Red
            Else


                Try
                    Dim dString As String() = Split(decrypted, "|")
                    Dim dLength As Integer = dString.Length
                    ' The plaintext must split on "|" into exactly five fields: key, status,
                    ' activation date, expiry date and company ID. For example, "A|B|C|D|E" gives
                    ' five parts and is accepted.
                    If dLength = 5 Then
                        Dim Lic_Key As String = dString(0).ToString
                        Dim Lic_Status As String = dString(1).ToString
                        Dim Lic_ActivationDate As String = dString(2).ToString
                        Dim Lic_ExpiryDate As String = dString(3).ToString
                        Dim Lic_CompanyID As String = dString(4).ToString
                        Dim DS As New DataSet
                        ' All three branches fill the License row the same way. Columns 0 and 4
                        ' are encrypted, while status and both dates are stored as plain text, and
                        ' column 4 is the string that Load later splits on "#".
                        If File.Exists(LicFile) Then 'Write data in existing license.xml
                            Try
                                ' If LicenseRead fails it returns Nothing, so the row access
                                ' throws and the Catch rebuilds the file from a fresh schema. The
                                ' same happens when the existing file has no License table or row.
                                DS = LicenseRead()
                                DS.Tables("License").Rows(0).Item(0) = Crypto.Encrypt(Lic_Key, SpecialKey)
                                DS.Tables("License").Rows(0).Item(1) = Lic_Status
                                DS.Tables("License").Rows(0).Item(2) = Lic_ActivationDate
                                DS.Tables("License").Rows(0).Item(3) = Lic_ExpiryDate
                                DS.Tables("License").Rows(0).Item(4) = Crypto.Encrypt(Lic_Key + "#" + client.ComputerID.ToString + "#" + Lic_ExpiryDate, SpecialKey)
                                LicenseWrite(DS)
                            Catch ex As Exception
                                DS = CreateSchema(Lic_CompanyID, client.ComputerID.ToString)
                                DS.Tables("License").Rows(0).Item(0) = Crypto.Encrypt(Lic_Key, SpecialKey)
                                DS.Tables("License").Rows(0).Item(1) = Lic_Status
                                DS.Tables("License").Rows(0).Item(2) = Lic_ActivationDate
                                DS.Tables("License").Rows(0).Item(3) = Lic_ExpiryDate
                                DS.Tables("License").Rows(0).Item(4) = Crypto.Encrypt(Lic_Key + "#" + client.ComputerID.ToString + "#" + Lic_ExpiryDate, SpecialKey)
                                LicenseWrite(DS)
                            End Try

                        Else 'If none will create a new license.xml file
                            ' CreateSchema already writes a skeleton file with empty License
                            ' fields, and LicenseWrite then overwrites it with the filled row.
                            ' Only newly built files get their Computer table set from the key's
                            ' company ID.
                            DS = CreateSchema(Lic_CompanyID, client.ComputerID.ToString)
                            DS.Tables("License").Rows(0).Item(0) = Crypto.Encrypt(Lic_Key, SpecialKey)
                            DS.Tables("License").Rows(0).Item(1) = Lic_Status
                            DS.Tables("License").Rows(0).Item(2) = Lic_ActivationDate
                            DS.Tables("License").Rows(0).Item(3) = Lic_ExpiryDate
                            DS.Tables("License").Rows(0).Item(4) = Crypto.Encrypt(Lic_Key + "#" + client.ComputerID.ToString + "#" + Lic_ExpiryDate, SpecialKey)
                            LicenseWrite(DS)
                        End If


                        Label_Manual_Message.Text = "License Key validated."
                        Label_Manual_Message.ForeColor = Color.Green
                        ' Pauses for 20000 ms, that is 20 seconds, before the countdown begins.
                        ' The form handles no input during the pause.
                        System.Threading.Thread.Sleep(20000)
                        ' Resetting ctr makes the countdown always run all five ticks.
                        ctr = 0
                        Timer1.Start()

                    Else
                        ' A plaintext that splits into any other number of parts is rejected
                        ' without touching the license file. For example, "A|B|C|D" gives only
                        ' four parts.
                        Label_Manual_Message.Text = "Invalid License Key"
                        Label_Manual_Message.ForeColor = Color.Red
                    End If
                Catch ex As Exception
                    Label_Manual_Message.Text = "Invalid License Key"
                    Label_Manual_Message.ForeColor = Color.Red
                End Try
            End If
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Ticks 1 to 4 show 4, 3, 2 and 1 remaining and keep Cancel disabled. The fifth tick stops
        ' the timer, resets ctr and restarts the application.
        ctr += 1
        If ctr = 5 Then
            Timer1.Stop()
            ctr = 0
            Application.Restart()
        Else
            BTN_MAW_Cancel.Enabled = False
            ' The message calls each tick one second. With ctr at 2, it reads "Restarting
            ' application in 3 seconds".
            Dim remaining As Integer = 5 - ctr
            Label_Manual_Message.ForeColor = Color.Green
            Label_Manual_Message.Text = "Restarting application in " + remaining.ToString + " seconds"

        End If
    End Sub

    Private Function LicenseRead() As System.Data.DataSet
        ' Returns Nothing on any read failure instead of throwing, so callers have to cope with a
        ' null DataSet.
        Dim DS As System.Data.DataSet
        Try
            DS = New System.Data.DataSet
            DS.ReadXml(LicFile)
        Catch ex As Exception
            DS = Nothing
        End Try
        Return DS
    End Function

    ''' <summary>
    ''' Empties the license file, then writes the whole DataSet as XML. Errors are swallowed and the
    ''' result is always True, so callers can't detect a failed write from it.
    ''' </summary>
    Private Function LicenseWrite(ByVal Dataset As DataSet) As Boolean

        Try
            'Write the data to the license file
            Dim file As System.IO.StreamWriter
            file = New System.IO.StreamWriter(LicFile, False)
            file.WriteLine("")
            file.Close()
            Dataset.WriteXml(LicFile)
        Catch ex As Exception
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Builds a Licensing DataSet with two one-row tables: a Computer table holding the two IDs,
    ''' and a License table of five empty strings. The License column order matches indexes 0 to 4
    ''' as used by Load and the activation handler.
    ''' </summary>
    Private Function CreateSchema(ByVal Lic_CompanyID As String, ByVal Lic_ComputerID As String) As DataSet
        Dim Dcomputer As New DataTable("Computer")
        With Dcomputer
            .Columns.Add("CompanyID")
            .Columns.Add("ComputerID")
            Dim row_Cmp As DataRow = .NewRow
            row_Cmp(0) = Lic_CompanyID
            row_Cmp(1) = Lic_ComputerID
            .Rows.Add(row_Cmp)
        End With

        Dim Dlicense As New DataTable("License")
        With Dlicense
            .Columns.Add("ID")
            .Columns.Add("Status")
            .Columns.Add("ActivationDate")
            .Columns.Add("ExpiryDate")
            .Columns.Add("Key")
            Dim row_Lic As DataRow = .NewRow
            row_Lic(0) = ""
            row_Lic(1) = ""
            row_Lic(2) = ""
            row_Lic(3) = ""
            row_Lic(4) = ""
            .Rows.Add(row_Lic)
        End With

        Dim DS As New DataSet("Licensing")

        With DS
            .Tables.Add(Dcomputer)
            .Tables.Add(Dlicense)
        End With
        Try
            ' The empty skeleton is written to disk at once, with errors ignored, and is then
            ' returned for the caller to fill and write again.
            DS.WriteXml(LicFile)
        Catch ex As Exception
        End Try

        Return DS
    End Function

    ''' <summary>
    ''' Each of these close handlers only closes the form, which then exits the application through
    ''' FormClosed.
    ''' </summary>
    Private Sub BTN_INV_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_INV_Close.Click
        Me.Close()
    End Sub

    Private Sub BTN_Corrupt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Corrupt_Close.Click
        Me.Close()
    End Sub

    Private Sub BTN_Exp_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Exp_Close.Click
        Me.Close()
    End Sub

    Private Sub BTN_Fail_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Fail_Close.Click
        Me.Close()
    End Sub

    Private Sub BTN_MAW_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_MAW_Cancel.Click
        Me.Close()
    End Sub
End Class
