Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Management
Imports System.Globalization
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Xml
Imports System.ComponentModel
Imports System.DateTime
Imports System.Resources

Partial Public Class DalneNex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Main form startup. On load it decides whether the app may start, using a license check on
    ''' License.xml and a company ID check, and shows the Activation dialog when either fails. It
    ''' then reads admin.config for language, password and mode, and shows a login dialog when a
    ''' password is set. If login does not end as "Successful" the form closes, and closing the form
    ''' exits the whole application. Otherwise it loads the job list from Jobs.txt into DTable,
    ''' fills defaults, drops broken rows and saves it back. Last, it starts the dashboard thread
    ''' and lays out the grids and icons.
    ''' </summary>
    Private Sub DalneNex_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Returns "Active", "Expired" or "Corrupted". It reads License.xml from the app folder,
    ''' decrypts row 0, column 4 of the "License" table, and splits the result on "#"; the third
    ''' field (LS(2)) is the expiry date. Any exception, such as a missing file, table or row, or
    ''' fewer than three fields, yields "Corrupted".
    ''' </summary>
    Private Function LicenseStatus() As String
        Dim licenseState As String = "Expired"
        Dim licensePath As String = AppDomain.CurrentDomain.BaseDirectory & "License.xml"

        Dim cryptoKey As String = "LICENSE_FILE_KEY_PLACEHOLDER"
        Dim ds As New DataSet()
        Dim currentDate As String = ""

        Try
            ds.ReadXml(licensePath)
            Dim LS As String() = Split(Crypto.Decrypt(ds.Tables("License").Rows(0).Item(4).ToString, cryptoKey), "#")

            ' Builds today's date with zero padding, so day 4 of month 3 becomes "04/03/yyyy",
            ' which matches the exact parse format below.
            currentDate = Today.Day.ToString("d2") & "/" & Today.Month.ToString("d2") & "/" & Today.Year.ToString("d4")

            Dim currentDateResult As Date
            Dim expirydateResult As Date

            DateTime.TryParseExact(currentDate, {"dd/MM/yyyy"}, System.Globalization.CultureInfo.InvariantCulture, DateTimeStyles.None, currentDateResult)

            ' If LS(2) does not match dd/MM/yyyy, TryParseExact leaves expirydateResult at
            ' Date.MinValue, so the comparison fails and the result is "Expired", not "Corrupted".
            DateTime.TryParseExact(LS(2), {"dd/MM/yyyy"}, System.Globalization.CultureInfo.InvariantCulture, DateTimeStyles.None, expirydateResult)

            ' The comparison is strictly less-than, so on the expiry date itself the license
            ' already counts as expired.
            If currentDateResult < expirydateResult Then
                licenseState = "Active"
            Else
                licenseState = "Expired"
            End If

        Catch ex As Exception
            licenseState = "Corrupted"
        End Try

        Return licenseState

    End Function

    ''' <summary>
    ''' Any exception from the client call is mapped to "NotFound". Load tests for "Exist",
    ''' "NotFound" and "FailedToConnect"; any other returned string matches no branch and shows no
    ''' dialog.
    ''' </summary>
    Private Function VerifyCompanyID() As String
        Dim sync As New JalreZa.Client()
        Dim result As String = "NotFound"
        Try
            result = sync.VerifyCompanyID()

        Catch ex As Exception
            result = "NotFound"
        End Try

        Return result
    End Function

    Private Sub DalneNex_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The dashboard timer stays stopped until licensing, login and config are done; it is
        ' restarted further down.
        TimerDashBoard.Stop()

        ' Standalone mode checks only the local license and skips the company ID. A corrupted
        ' license here gives "Manual Activation" instead of the corrupted-file message used in the
        ' verified path. The Active branches are empty, so loading simply continues.
        ' Activation.ShowDialog's result is not checked, so Load goes on after the dialog closes.
        If syncClient.CheckMode() = "Standalone" Then
            If LicenseStatus() = "Active" Then

            ElseIf LicenseStatus() = "Expired" Then
                PlayErrorSound()
                Activation.LicError = "License has expired"
                Activation.ShowDialog()
            ElseIf LicenseStatus() = "Corrupted" Then
                PlayErrorSound()
                Activation.LicError = "Manual Activation"
                Activation.ShowDialog()
            End If

        ElseIf VerifyCompanyID() = "Exist" Then

            If LicenseStatus() = "Active" Then

            ElseIf LicenseStatus() = "Expired" Then
                PlayErrorSound()
                Activation.LicError = "License has expired"
                Activation.ShowDialog()
            ElseIf LicenseStatus() = "Corrupted" Then
                PlayErrorSound()
                Activation.LicError = "License file is corrupted"
                Activation.ShowDialog()
            End If

        ElseIf VerifyCompanyID() = "NotFound" Then
            ' An unknown company ID shows the dialog whatever the license state is.
            PlayErrorSound()
            Activation.LicError = "Invalid Company ID"
            Activation.ShowDialog()

        ElseIf VerifyCompanyID() = "FailedToConnect" Then

            ' When the cloud cannot be reached, the local license decides: Active continues
            ' offline, Expired reports expiry, and Corrupted reports the connection failure.
            If LicenseStatus() = "Active" Then

            ElseIf LicenseStatus() = "Expired" Then
                PlayErrorSound()
                Activation.LicError = "License has expired"
                Activation.ShowDialog()
            Else
                PlayErrorSound()
                Activation.LicError = "Failed to connect to the cloud"
                Activation.ShowDialog()
            End If
        End If

        TimerBackup.Start()

        txtDB = AppDomain.CurrentDomain.BaseDirectory & "Jobs.txt"

        ' The machine name is the key used at the AppPW step, so the stored password only decrypts
        ' with the name of the machine running the app.
        UniqueKey = Environment.MachineName

        ' This read is outside any Try, so a missing admin.config throws out of Load.
        Dim configuration As String() = System.IO.File.ReadAllLines(System.AppDomain.CurrentDomain.BaseDirectory & "admin.config")

        Try
            For Each line As String In configuration

                If line.Contains("AppLanguage=") Then

                    ' "AppLanguage=" is 12 characters, so Mid(line, 13) is the value;
                    ' "AppLanguage=English" gives "English". Lang is created only for its
                    ' constructor, and unknown values leave the language unchanged. Only the first
                    ' matching line counts.
                    If Mid(line, 13) = "English" Then
                        Dim startLanguage As New Lang("Default")
                    ElseIf Mid(line, 13) = "Chinese (Simplified)" Then
                        Dim startLanguage As New Lang("zh-Hans")
                    ElseIf Mid(line, 13) = "Chinese (Traditional)" Then
                        Dim startLanguage As New Lang("zh-Hant")
                    End If

                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try

        Try
            For Each line As String In configuration
                If line.Contains("AppPW=") Then
                    ' "AppPW=" is 6 characters, so Mid(line, 7) is the stored value. A value of
                    ' zero or one character counts as no password and succeeds directly. A decrypt
                    ' error lands in the Catch and sets "Failed".
                    If Mid(line, 7).Length > 1 Then
                        Login.PasswordStr = Crypto.Decrypt(Mid(line, 7), UniqueKey)
                        Login.ShowDialog()
                    Else
                        LoginRes = "Successful"
                    End If
                    Exit For
                End If
            Next
        Catch ex As Exception
            LoginRes = "Failed"
        End Try

        ' Without an AppPW line, LoginRes is not set in this method, so its earlier value decides.
        ' Me.Close raises FormClosed, which calls Application.Exit.
        If LoginRes <> "Successful" Then
            Me.Close()
            Exit Sub
        End If

        Try
            For Each line As String In configuration
                If line.Contains("Mode=") Then
                    ' "Mode=" is 5 characters, so Mid(line, 6) is the mode. Cloud and Local both
                    ' show the update button; any other value hides it, and with no Mode line the
                    ' button keeps its designer state.
                    If Mid(line, 6) = "Cloud" Then
                        BTN_UpdateCloud.Enabled = True
                        BTN_UpdateCloud.Visible = True
                    ElseIf Mid(line, 6) = "Local" Then
                        BTN_UpdateCloud.Enabled = True
                        BTN_UpdateCloud.Visible = True
                    Else
                        BTN_UpdateCloud.Enabled = False
                        BTN_UpdateCloud.Visible = False
                    End If
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try

        TimerDashBoard.Start()

        Dim cInfo As New JalreZa.ComputerInfo

        LBL_Svr_ComName.Text = cInfo.ComputerName
        LBL_Svr_Manufacturer.Text = cInfo.Manufacturer
        LBL_Svr_Model.Text = cInfo.Model
        LBL_Svr_OS.Text = cInfo.OsName
        LBL_Svr_MachineID.Text = cInfo.MachineID

        Try

            ' Jobs.txt is read as '|'-separated rows. Blank cells get defaults: column 13
            ' "Enabled", column 15 "False", column 16 "AlphaVSS". An exception in the inner Try
            ' stops the defaulting for all rows after it.
            DTable = DM.TxtToDataTable(txtDB, "|"c)
            DBGrid_Jobs.DataSource = DTable

            If File.ReadAllText(txtDB) = "" Then
            Else
                Try
                    For i As Integer = 0 To DTable.Rows.Count - 1
                        If DTable.Rows(i).Item(13) = "" Then
                            DTable.Rows(i).Item(13) = "Enabled"
                        End If

                        If DTable.Rows(i).Item(15) = "" Then
                            DTable.Rows(i).Item(15) = "False"
                        End If

                        If DTable.Rows(i).Item(16) = "" Then
                            DTable.Rows(i).Item(16) = "AlphaVSS"
                        End If
                    Next
                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception

        End Try
        'DELETE CORRUPTED JOBS THAT ARE MISSING ELEMENTS (SOURCE)
        If DTable.Rows.Count <> 0 Then
            ' The loop runs from the last row down, so removing a row cannot shift the indices of
            ' rows not yet visited. A row is removed when column 0 or column 1 is blank.
            For i As Integer = DTable.Rows.Count - 1 To 0 Step -1
                If DTable.Rows(i).Item(0).ToString = "" Or DTable.Rows(i).Item(1).ToString = "" Then
                    DTable.Rows(i).Delete()
                End If
            Next

        End If

        ' Saves the table back so the defaults and removals persist in Jobs.txt.
        DM.DataTableToTxt(txtDB, DTable)

        Panel_Dashboard.Visible = True

        'POPULATE DASHBOARD
        Try
            ' PopulateDashBoard runs on a background thread so Load is not blocked, and
            ' IsBackground stops the thread from keeping the process alive after exit.
            DBoard = New Threading.Thread(AddressOf PopulateDashBoard)
            DBoard.IsBackground = True
            DBoard.Start()

            'EXISTING JOBS GRIDVIEW
            DBGrid_Dash_Existing.DataSource = DTable
            ' Only columns 1, 4, 5, 6 and 13 stay visible. The layout needs at least 19 columns;
            ' with fewer, the exception skips the rest of the setup.
            DBGrid_Dash_Existing.Columns(0).Visible = False
            DBGrid_Dash_Existing.Columns(1).Width = 180
            DBGrid_Dash_Existing.Columns(2).Visible = False
            DBGrid_Dash_Existing.Columns(3).Visible = False
            DBGrid_Dash_Existing.Columns(4).Width = 175
            DBGrid_Dash_Existing.Columns(5).Width = 170
            DBGrid_Dash_Existing.Columns(6).Width = 77
            DBGrid_Dash_Existing.Columns(7).Visible = False
            DBGrid_Dash_Existing.Columns(8).Visible = False
            DBGrid_Dash_Existing.Columns(9).Visible = False
            DBGrid_Dash_Existing.Columns(10).Visible = False
            DBGrid_Dash_Existing.Columns(11).Visible = False
            DBGrid_Dash_Existing.Columns(12).Visible = False
            DBGrid_Dash_Existing.Columns(13).Width = 75
            DBGrid_Dash_Existing.Columns(14).Visible = False
            DBGrid_Dash_Existing.Columns(15).Visible = False
            DBGrid_Dash_Existing.Columns(16).Visible = False
            DBGrid_Dash_Existing.Columns(17).Visible = False
            DBGrid_Dash_Existing.Columns(18).Visible = False

        Catch ex As Exception

        End Try

        Try
            ' All images share one Try, so one missing file leaves every later image unset.
            Me.Icon = New Icon(AppDomain.CurrentDomain.BaseDirectory & "Images\DalneNex-logo-square.ico")
            LBL_Dashboard.Image = Image.FromFile(AppDomain.CurrentDomain.BaseDirectory & "Images\System-Dashboard-icon.png")
            LBL_Backup.Image = Image.FromFile(AppDomain.CurrentDomain.BaseDirectory & "Images\System-Backup-icon.png")
            LBL_Logs.Image = Image.FromFile(AppDomain.CurrentDomain.BaseDirectory & "Images\System-Log-icon.png")
            LBL_Settings.Image = Image.FromFile(AppDomain.CurrentDomain.BaseDirectory & "Images\System-Settings-icon.png")
            NewBackupJobToolStripMenuItem.Image = Image.FromFile(AppDomain.CurrentDomain.BaseDirectory & "Images\Job-new.png")
            ViewLogsToolStripMenuItem.Image = Image.FromFile(AppDomain.CurrentDomain.BaseDirectory & "Images\Job-view.png")
            ExitToolStripMenuItem.Image = Image.FromFile(AppDomain.CurrentDomain.BaseDirectory & "Images\window-close-icon.png")
            EmailNotTSMI.Image = Image.FromFile(AppDomain.CurrentDomain.BaseDirectory & "Images\email-icon.png")
            BackupAndRestoreTSMI.Image = Image.FromFile(AppDomain.CurrentDomain.BaseDirectory & "Images\backup-restore-icon.png")
            LicenseTSMI.Image = Image.FromFile(AppDomain.CurrentDomain.BaseDirectory & "Images\license-icon.png")
            LanguageTSMI.Image = Image.FromFile(AppDomain.CurrentDomain.BaseDirectory & "Images\language-icon.png")
            AppPassTSMI.Image = Image.FromFile(AppDomain.CurrentDomain.BaseDirectory & "Images\administrator-icon.png")
            ServCredTSMI.Image = Image.FromFile(AppDomain.CurrentDomain.BaseDirectory & "Images\service-icon.png")
            RemoteAdminTMSI.Image = Image.FromFile(AppDomain.CurrentDomain.BaseDirectory & "Images\remoteadmin-icon.png")

        Catch ex As Exception
        End Try

    End Sub

    Sub PlayErrorSound()
        ' The sound helpers map as follows: error plays Asterisk, OK plays Beep, and ask plays
        ' Question.
        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Asterisk)
    End Sub

    Sub PlayOkSound()
        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
    End Sub

    Sub PlayAskSound()
        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Question)
    End Sub

    '-----------------------GUI LABEL EVENTS-----------------------------------------------------------------

    Private Sub LBL_Dashboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBL_Dashboard.Click
        ' Shows only the dashboard panel. The selected tab label turns white with no border, and
        ' the others turn gray with a single border.
        Panel_Dashboard.Visible = True
        Panel_Backup.Visible = False
        Panel_Logs.Visible = False
        Panel_Settings.Visible = False

        LBL_Dashboard.BackColor = Color.White
        LBL_Backup.BackColor = Color.LightGray
        LBL_Logs.BackColor = Color.LightGray
        LBL_Settings.BackColor = Color.LightGray

        LBL_Dashboard.BorderStyle = BorderStyle.None
        LBL_Backup.BorderStyle = BorderStyle.FixedSingle
        LBL_Logs.BorderStyle = BorderStyle.FixedSingle
        LBL_Settings.BorderStyle = BorderStyle.FixedSingle
    End Sub


End Class
