' Runs the main form's navigation and dashboard: it switches between the dashboard, backup, logs
' and settings panels, switches the settings sub-panels, shows how many days the license has left,
' builds the suggested-jobs grid, turns a suggestion into a job, and periodically reloads the job
' table. The job table DTable and the suggestion table DashTable are shared by all of these
' handlers. Dashboard refresh is split in two. lbl_Dash_Refresh_Click starts PopulateDashBoard on
' the DBoard background thread and starts TimerDashBoard. Each tick checks whether the thread is
' still alive, and once it has finished, UpdateGrid binds DashTable on the UI thread.
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Security.Principal
Imports System.Threading
Imports JalreZa
Imports System.ComponentModel
Imports System.Management

Partial Public Class DalneNex
    Inherits System.Windows.Forms.Form

#Region " Main Panels Navigation "
    ' Display Backup Panel    

    'WORKING
#Region " Method that Sets The Backup Jobs Panel When the Backup Panel lable is clicked "
    ''' <summary>
    ''' Each main panel handler follows the same pattern. The chosen navigation label turns White
    ''' with no border, and the other three labels turn LightGray with a single border, so the
    ''' selected tab looks joined to its panel.
    ''' </summary>
    Private Sub LBL_Main_Backup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBL_Backup.Click
        'Visibility Property Settings of the Panels when Backup Pan is cliked
        Panel_Dashboard.Visible = False
        Panel_Backup.Visible = True
        Panel_Logs.Visible = False
        Panel_Settings.Visible = False
        LBL_Dashboard.BackColor = Color.LightGray
        LBL_Backup.BackColor = Color.White
        LBL_Logs.BackColor = Color.LightGray
        LBL_Settings.BackColor = Color.LightGray
        LBL_Dashboard.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
        LBL_Backup.BorderStyle = Windows.Forms.BorderStyle.None
        LBL_Logs.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
        LBL_Settings.BorderStyle = Windows.Forms.BorderStyle.FixedSingle

        ' When at least one job exists, only the full-view button is shown and the limited-view
        ' button is hidden. With no jobs, both are hidden.
        If DTable.Rows.Count > 0 Then
            BTN_JobFull.Visible = True
            BTN_JobLimit.Visible = False
        Else
            BTN_JobFull.Visible = False
            BTN_JobLimit.Visible = False
        End If
        'Change the forecolor of the rows that are disabled and update the grid buttons with images
        Try
            ' Column 13 of DTable holds the job status text. Grid row Y is paired with table row Y
            ' by position, so disabled jobs show red text even when selected. Any exception, for
            ' example the grid having fewer rows than the table, ends the colouring quietly.
            If DTable.Rows.Count >= 1 Then
                For Y As Integer = 0 To DTable.Rows.Count - 1
                    If DTable.Rows.Item(Y).Item(13).ToString = "Disabled" Then
                        DBGrid_Jobs.Rows(Y).DefaultCellStyle.ForeColor = Color.Red
                        DBGrid_Jobs.Rows(Y).DefaultCellStyle.SelectionForeColor = Color.Red
                    Else
                        DBGrid_Jobs.Rows(Y).DefaultCellStyle.ForeColor = Color.Black
                        DBGrid_Jobs.Rows(Y).DefaultCellStyle.SelectionForeColor = Color.White
                    End If
                Next
            Else
            End If
        Catch ex As Exception

        End Try
        ' Images are reloaded from the Images folder under the application base directory every
        ' time this panel opens. All ten loads share one Try, so a missing file stops the
        ' remaining assignments. If Job-view.png is missing, for example, the properties, delete
        ' and later buttons keep whatever image they had.
        Try
            'Update the buttons in the grid with images
            BTN_NewJobWiz.Image = Image.FromFile(System.AppDomain.CurrentDomain.BaseDirectory & "Images\Job-new.png")
            BTN_JobRunNow.Image = Image.FromFile(System.AppDomain.CurrentDomain.BaseDirectory & "Images\Job-runnow.png")
            BTN_JobView.Image = Image.FromFile(System.AppDomain.CurrentDomain.BaseDirectory & "Images\Job-view.png")
            BTN_JobProp.Image = Image.FromFile(System.AppDomain.CurrentDomain.BaseDirectory & "Images\Job-properties.png")
            BTN_JobDel.Image = Image.FromFile(System.AppDomain.CurrentDomain.BaseDirectory & "Images\Job-delete.png")
            BTN_JobDisable.Image = Image.FromFile(System.AppDomain.CurrentDomain.BaseDirectory & "Images\Job-disable.png")
            BTN_JobEnable.Image = Image.FromFile(System.AppDomain.CurrentDomain.BaseDirectory & "Images\Job-enable.png")
            BTN_JobLimit.Image = Image.FromFile(System.AppDomain.CurrentDomain.BaseDirectory & "Images\Job-limitview.png")
            BTN_JobFull.Image = Image.FromFile(System.AppDomain.CurrentDomain.BaseDirectory & "Images\Job-fullview.png")
            BTN_UpdateCloud.Image = Image.FromFile(System.AppDomain.CurrentDomain.BaseDirectory & "Images\cloud.png")
        Catch ex As Exception

        End Try

    End Sub
#End Region


    'WORKING
#Region " Method that Sets The Logs Panel When the Log panel lable is clicked "
    ''' <summary>
    ''' This handler is also wired to the View Logs menu item. LogsLoad runs after the panel switch,
    ''' so the log contents are refreshed on every visit.
    ''' </summary>
    Private Sub LBL_Main_Logs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBL_Logs.Click, ViewLogsToolStripMenuItem.Click
        'Visibility Property Settings of the Panels when Logs Pan is cliked
        Panel_Dashboard.Visible = False
        Panel_Backup.Visible = False
        Panel_Logs.Visible = True
        Panel_Settings.Visible = False
        LBL_Dashboard.BackColor = Color.LightGray
        LBL_Backup.BackColor = Color.LightGray
        LBL_Logs.BackColor = Color.White
        LBL_Settings.BackColor = Color.LightGray
        LBL_Dashboard.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
        LBL_Backup.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
        LBL_Logs.BorderStyle = Windows.Forms.BorderStyle.None
        LBL_Settings.BorderStyle = Windows.Forms.BorderStyle.FixedSingle

        LogsLoad()
    End Sub

#End Region

    'WORKING
#Region " Method that Sets The Settings Panel when the Settings panel lable is clicked "
    ''' <summary>
    ''' Besides switching panels, this resets the settings area to the default email sub-panel. In
    ''' the settings sub-menu LightGray marks the selected button, the opposite of the main
    ''' navigation labels. SettingsLoad then runs, so every sub-panel handler below reloads the
    ''' settings, because each of them calls this method first.
    ''' </summary>
    Private Sub LBL_Main_Settings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBL_Settings.Click
        'Visibility Property Settings of the Panels when Settings Pan is cliked
        Panel_Dashboard.Visible = False
        Panel_Backup.Visible = False
        Panel_Logs.Visible = False
        Panel_Settings.Visible = True
        LBL_Dashboard.BackColor = Color.LightGray
        LBL_Backup.BackColor = Color.LightGray
        LBL_Logs.BackColor = Color.LightGray
        LBL_Settings.BackColor = Color.White
        LBL_Dashboard.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
        LBL_Backup.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
        LBL_Logs.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
        LBL_Settings.BorderStyle = Windows.Forms.BorderStyle.None

        'Setting Defaults
        Panel_Set_DefEmail.Visible = True
        Panel_Set_BR.Visible = False
        Panel_Set_License.Visible = False
        Panel_Set_Lang.Visible = False
        Panel_Set_AppPass.Visible = False
        Panel_Set_Credential.Visible = False
        Panel_Set_RemoteAdmin.Visible = False
        BTN_Set_DefEmail.BackColor = Color.LightGray
        BTN_Set_BR.BackColor = Color.White
        BTN_Set_License.BackColor = Color.White
        BTN_Set_Language.BackColor = Color.White
        BTN_Set_AppPass.BackColor = Color.White
        BTN_Set_ServCred.BackColor = Color.White
        BTN_Set_RemoteAdmin.BackColor = Color.White
        '------------------

        SettingsLoad()
    End Sub


#End Region
#End Region

#Region " SetSetting Menu Items events handled "
    'WORKING
    Private Sub EmailNotTSMI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmailNotTSMI.Click, BTN_Set_DefEmail.Click
        ' The main handler is called first because it forces the email sub-panel. Each sub-panel
        ' handler then overrides that choice, so swapping the order would leave the email panel
        ' showing.
        LBL_Main_Settings_Click(sender, e) 'Brings the settings pan to view
        'Visibility Property Settings of the Panels 
        Panel_Set_DefEmail.Visible = True
        Panel_Set_BR.Visible = False
        Panel_Set_License.Visible = False
        Panel_Set_Lang.Visible = False
        Panel_Set_AppPass.Visible = False
        Panel_Set_Credential.Visible = False
        Panel_Set_RemoteAdmin.Visible = False
        BTN_Set_DefEmail.BackColor = Color.LightGray
        BTN_Set_BR.BackColor = Color.White
        BTN_Set_License.BackColor = Color.White
        BTN_Set_Language.BackColor = Color.White
        BTN_Set_AppPass.BackColor = Color.White
        BTN_Set_ServCred.BackColor = Color.White
        BTN_Set_RemoteAdmin.BackColor = Color.White
    End Sub
    'WORKING
    Private Sub BackupAndRestoreTSMI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackupAndRestoreTSMI.Click, BTN_Set_BR.Click
        ' This is the same pattern as the email handler, here selecting the backup-and-restore
        ' sub-panel and its button.
        LBL_Main_Settings_Click(sender, e) 'Brings the settings pan to view
        'Visibility Property Settings of the Panels 
        Panel_Set_DefEmail.Visible = False
        Panel_Set_BR.Visible = True
        Panel_Set_License.Visible = False
        Panel_Set_Lang.Visible = False
        Panel_Set_AppPass.Visible = False
        Panel_Set_Credential.Visible = False
        Panel_Set_RemoteAdmin.Visible = False
        BTN_Set_DefEmail.BackColor = Color.White
        BTN_Set_BR.BackColor = Color.LightGray
        BTN_Set_License.BackColor = Color.White
        BTN_Set_Language.BackColor = Color.White
        BTN_Set_AppPass.BackColor = Color.White
        BTN_Set_ServCred.BackColor = Color.White
        BTN_Set_RemoteAdmin.BackColor = Color.White
    End Sub
    'WORKING
    Private Sub LicenseTSMI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LicenseTSMI.Click, BTN_Set_License.Click
        ' The main settings call has already set the remote admin button to White, which is why it
        ' is not set again here. After the panel switch, this handler also fills the three license
        ' labels.
        LBL_Main_Settings_Click(sender, e) 'Brings the settings pan to view
        'Visibility Property Settings of the Panels 
        Panel_Set_DefEmail.Visible = False
        Panel_Set_BR.Visible = False
        Panel_Set_License.Visible = True
        Panel_Set_Lang.Visible = False
        Panel_Set_AppPass.Visible = False
        Panel_Set_Credential.Visible = False
        Panel_Set_RemoteAdmin.Visible = False
        BTN_Set_DefEmail.BackColor = Color.White
        BTN_Set_BR.BackColor = Color.White
        BTN_Set_License.BackColor = Color.LightGray
        BTN_Set_Language.BackColor = Color.White
        BTN_Set_AppPass.BackColor = Color.White
        BTN_Set_ServCred.BackColor = Color.White


        'Show the licensing information on clicking
        Dim xDS As New DataSet
        Dim tdateA, tdateB As Date
        Dim tdate As String
        Dim xLS As String = System.AppDomain.CurrentDomain.BaseDirectory & "License.xml"
        Dim keyPW As String = "LICENSE_FILE_KEY_PLACEHOLDER"
        Try
            xDS.ReadXml(xLS)
            Dim ClearText() As String = Split(Crypto.Decrypt(xDS.Tables.Item("License").Rows(0).Item(4).ToString, keyPW), "#")
            ' Today's date is formatted as dd/MM/yyyy and parsed back with the same exact pattern,
            ' so tdateA is today at midnight. This puts it on the same footing as the expiry date
            ' parsed below.
            tdate = Today.Day.ToString("d2") & "/" & Today.Month.ToString("d2") & "/" & Today.Year.ToString("d4") 'Returns todays date in dd/mm/yyyy
            Dim sysDateArray() As String = {"dd/MM/yyyy"} 'Array containing pattern in which te date should be display

            Dim sysDateString As String = tdate 'String containing sysdate as a string
            Date.TryParseExact(sysDateString, sysDateArray, System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.None, tdateA) 'Convert sysDate to date with pattern dd/MM/yyyy

            Dim licDateArray() As String = {"dd/MM/yyyy"} 'Array containing pattern in which te date should be display
            Dim licDateString As String = ClearText(2) 'String containing others date as a string
            ' If the expiry text does not match dd/MM/yyyy, TryParseExact returns False and leaves
            ' tdateB at Date.MinValue. The days-left label then shows a large negative number
            ' instead of an error.
            Date.TryParseExact(licDateString, licDateArray, System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.None, tdateB) 'Convert otherDate to date with pattern dd/MM/yyyy

            Lbl_LicenseTypeValue.Text = xDS.Tables.Item("License").Rows(0).Item(1).ToString
            Lbl_LicenseExpiryValue.Text = ClearText(2).ToString
            ' Both dates are at midnight, so TotalDays is a whole number. An expiry 15 days after
            ' today shows 15, and one that passed 3 days ago shows -3.
            Dim tSpan As TimeSpan = tdateB.Subtract(tdateA)
            Lbl_LicenseDaysLeftValue.Text = Int(tSpan.TotalDays).ToString
        Catch ex As Exception
            ' Any failure shows the full exception text in a message box. Examples are a missing
            ' file, a missing "License" table, or a decrypted payload with fewer than three '#'
            ' fields, which makes ClearText(2) out of range. Labels not yet assigned keep their
            ' previous text.
            MsgBox(ex.ToString)
        End Try
        '------------------
    End Sub
    'WORKING
    Private Sub LanguageTSMI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LanguageTSMI.Click, BTN_Set_Language.Click
        ' This follows the same call-then-override pattern and selects the language sub-panel.
        LBL_Main_Settings_Click(sender, e) 'Brings the settings pan to view
        'Visibility Property Settings of the Panels 
        Panel_Set_DefEmail.Visible = False
        Panel_Set_BR.Visible = False
        Panel_Set_License.Visible = False
        Panel_Set_Lang.Visible = True
        Panel_Set_AppPass.Visible = False
        Panel_Set_Credential.Visible = False
        Panel_Set_RemoteAdmin.Visible = False
        BTN_Set_DefEmail.BackColor = Color.White
        BTN_Set_BR.BackColor = Color.White
        BTN_Set_License.BackColor = Color.White
        BTN_Set_Language.BackColor = Color.LightGray
        BTN_Set_AppPass.BackColor = Color.White
        BTN_Set_ServCred.BackColor = Color.White
        BTN_Set_RemoteAdmin.BackColor = Color.White
    End Sub
    'WORKING
    Private Sub AppPassTSMI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AppPassTSMI.Click, BTN_Set_AppPass.Click
        ' This follows the same pattern and selects the application password sub-panel.
        LBL_Main_Settings_Click(sender, e) 'Brings the settings pan to view
        'Visibility Property Settings of the Panels 
        Panel_Set_DefEmail.Visible = False
        Panel_Set_BR.Visible = False
        Panel_Set_License.Visible = False
        Panel_Set_Lang.Visible = False
        Panel_Set_AppPass.Visible = True
        Panel_Set_Credential.Visible = False
        Panel_Set_RemoteAdmin.Visible = False
        BTN_Set_DefEmail.BackColor = Color.White
        BTN_Set_BR.BackColor = Color.White
        BTN_Set_License.BackColor = Color.White
        BTN_Set_Language.BackColor = Color.White
        BTN_Set_AppPass.BackColor = Color.LightGray
        BTN_Set_ServCred.BackColor = Color.White
        BTN_Set_RemoteAdmin.BackColor = Color.White
    End Sub
    'WORKING
    Private Sub ServCredTSMI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ServCredTSMI.Click, BTN_Set_ServCred.Click
        ' This follows the same pattern and selects the service credentials sub-panel. The remote
        ' admin button stays White from the main settings call.
        LBL_Main_Settings_Click(sender, e) 'Brings the settings pan to view
        'Visibility Property Settings of the Panels 
        Panel_Set_DefEmail.Visible = False
        Panel_Set_BR.Visible = False
        Panel_Set_License.Visible = False
        Panel_Set_Lang.Visible = False
        Panel_Set_AppPass.Visible = False
        Panel_Set_Credential.Visible = True
        Panel_Set_RemoteAdmin.Visible = False
        BTN_Set_DefEmail.BackColor = Color.White
        BTN_Set_BR.BackColor = Color.White
        BTN_Set_License.BackColor = Color.White
        BTN_Set_Language.BackColor = Color.White
        BTN_Set_AppPass.BackColor = Color.White
        BTN_Set_ServCred.BackColor = Color.LightGray
    End Sub
    'WORKING
    Private Sub RemoteAdminTMSI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Set_RemoteAdmin.Click, RemoteAdminTMSI.Click
        ' This follows the same pattern and selects the remote administration sub-panel.
        LBL_Main_Settings_Click(sender, e) 'Brings the settings pan to view
        'Visibility Property Settings of the Panels 
        Panel_Set_DefEmail.Visible = False
        Panel_Set_BR.Visible = False
        Panel_Set_License.Visible = False
        Panel_Set_Lang.Visible = False
        Panel_Set_AppPass.Visible = False
        Panel_Set_Credential.Visible = False
        Panel_Set_RemoteAdmin.Visible = True
        BTN_Set_DefEmail.BackColor = Color.White
        BTN_Set_BR.BackColor = Color.White
        BTN_Set_License.BackColor = Color.White
        BTN_Set_Language.BackColor = Color.White
        BTN_Set_AppPass.BackColor = Color.White
        BTN_Set_ServCred.BackColor = Color.White
        BTN_Set_RemoteAdmin.BackColor = Color.LightGray

    End Sub
#End Region

#Region " Help Menu Item Events "

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub ContactSupportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContactSupportToolStripMenuItem.Click
        Dim url As String = "http://www.support.example/worldwide/contact/"
        ' Process.Start with a web address passes it to the shell, which opens it in the default
        ' browser.
        System.Diagnostics.Process.Start(url)
    End Sub

    Private Sub AboutDalneNexToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutDalneNexToolStripMenuItem.Click
        ' The About form is shown modally, so this form waits until it closes.
        About.ShowDialog()
    End Sub

#End Region

#Region " Dashboard Controls "

    ''' <summary>
    ''' This runs on the DBoard background thread. Dshbrd.GenerateSources replaces DashTable with
    ''' candidate sources. Then each suggestion whose column 1 equals an existing job's source
    ''' (DTable column 4) is deleted. Exit For removes at most one matching suggestion per job, so
    ''' two identical suggestions need two jobs to clear both. Exceptions are swallowed, leaving
    ''' whatever DashTable holds at that point.
    ''' </summary>
    Sub PopulateDashBoard()
        Try
            DashTable = Dshbrd.GenerateSources()
            'Remove Already selected sources when repopulating
            If DTable.Rows.Count >= 1 Then
                For X As Integer = 0 To DTable.Rows.Count - 1
                    If DashTable.Rows.Count >= 1 Then
                        For y As Integer = 0 To DashTable.Rows.Count - 1
                            If DashTable.Rows.Item(y).Item(1).ToString = DTable.Rows.Item(X).Item(4).ToString Then
                                DashTable.Rows(y).Delete()
                                Exit For
                            End If
                        Next
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' This rebuilds the suggestion grid from scratch on the UI thread. The two DashTable columns
    ''' come first, then destination, schedule and the Create button. DBGrid_Dash_Suggest_CellClick
    ''' reads the destination from cell 2 and the schedule from cell 3, and treats column 4 as the
    ''' button, which matches this order when DashTable supplies two columns. CBColumn is a
    ''' form-level column that Columns.Clear removes, so it is cleared and added again on each call.
    ''' </summary>
    Sub UpdateGrid()
        Dim SchCol As New DataGridViewComboBoxColumn 'DataGridView Combobox for the schedule
        Dim btncol As New DataGridViewButtonColumn 'DataGridView Button
        DBGrid_Dash_Suggest.DataSource = Nothing
        DBGrid_Dash_Suggest.Columns.Clear()
        CBColumn.Items.Clear()
        DBGrid_Dash_Suggest.DataSource = DashTable 'Populate grid (Suggested list of Backup Jobs) with data
        DBGrid_Dash_Suggest.Columns.Item(0).Width = 180 'Format Grid 
        DBGrid_Dash_Suggest.Columns.Item(1).Width = 175 'Format Grid

        CBColumn.HeaderText = "Destination" 'Format Column Header Text
        CBColumn.Width = 170 'Format Column Width
        CBColumn.FlatStyle = FlatStyle.Flat 'Format Appearence

        'Add Scheduling option
        SchCol.HeaderText = "Schedule"
        SchCol.Width = 77
        SchCol.FlatStyle = FlatStyle.Flat
        SchCol.Items.Add("Hourly")
        SchCol.Items.Add("Daily")
        SchCol.Items.Add("Weekly")
        SchCol.Items.Add("Monthly")

        'Format Grid Buttons
        btncol.HeaderText = "Actions" 'Button Column Header Text
        btncol.Text = "Create" 'Button Text
        btncol.UseColumnTextForButtonValue = True
        btncol.Width = 60

        'To populate the combo/picklist with existing sources in our db and make it possible to repopulate the grid when we add or till after refresh
        For X As Integer = 0 To DTable.Rows.Count - 1
            Dim destinationItem As String = ""
            ' Each destination is encoded as one pipe-separated string that CellClick later splits
            ' back. A job whose column 9 is "Rsync Server" gives "Rsync Server|path|user|password"
            ' from columns 9, 5, 10 and 11. Any other job gives only "type|path" from columns 9
            ' and 5.
            If DTable.Rows.Item(X).Item(9).ToString = "Rsync Server" Then
                destinationItem = DTable.Rows.Item(X).Item(9).ToString & "|" & DTable.Rows.Item(X).Item(5).ToString & "|" & DTable.Rows.Item(X).Item(10).ToString & "|" & DTable.Rows.Item(X).Item(11).ToString
            Else
                destinationItem = DTable.Rows.Item(X).Item(9).ToString & "|" & DTable.Rows.Item(X).Item(5).ToString
            End If
            ' If an identical entry already exists, destinationItem is cleared so it is not added.
            ' Several jobs sharing a destination therefore produce a single picklist entry.
            If CBColumn.Items.Count >= 1 Then
                For Each Item As String In CBColumn.Items
                    If Item = destinationItem Then
                        destinationItem = ""
                        ' Leaves the For Each at the first duplicate; the cleared destinationItem then skips
                        ' the Add.
                        GoTo PassMe
                    End If
                Next
            End If
PassMe:
            If destinationItem = "" Then
            Else
                CBColumn.Items.Add(destinationItem)
            End If
        Next


        '-----------------------------------------------

        CBColumn.Items.Add("<Create New>") 'Adding Create New Item in the Picklist
        DBGrid_Dash_Suggest.Columns.Add(CBColumn) 'Add to Grid -- Populate *** to grid for user to select Destination
        DBGrid_Dash_Suggest.Columns.Add(SchCol)
        DBGrid_Dash_Suggest.Columns.Add(btncol) 'Add to Grid -- Populate Button
        DBGrid_Dash_Suggest.Refresh() 'Refresh the Grid (Probably not necessary)


    End Sub

    Private Sub DBGrid_Dash_Existing_ColumnAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DBGrid_Dash_Existing.ColumnAdded
        DBGrid_Dash_Existing.Columns.Item(e.Column.Index).SortMode = DataGridViewColumnSortMode.NotSortable
        DBGrid_Dash_Existing.Columns.Item(e.Column.Index).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
    End Sub
#Region " Dashboard Panel Events "

    ''' <summary>
    ''' The bar moves forward 10 per tick only as a sign of activity, not as a measure of progress.
    ''' Once the PopulateDashBoard thread has finished, the loading indicators are reset and
    ''' UpdateGrid binds the new DashTable here on the UI thread. The timer then stops, and the next
    ''' refresh click starts it again.
    ''' </summary>
    Private Sub TimerDashBoard_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerDashBoard.Tick
        ProgressBar1.Value += 10
        If DBoard.IsAlive = False Then
            LBL_Loading.Visible = False
            ProgressBar1.Value = 0
            ProgressBar1.Visible = False
            'Update Grids after
            Try
                UpdateGrid()
                DBoard.Abort()
            Catch ex As Exception

            End Try
            '------------------
            DBGrid_Dash_Suggest.Refresh()
            TimerDashBoard.Stop()
        End If
    End Sub

    ''' <summary>
    ''' Only clicks on a data row in the Create button column (index 4) are handled. Suggestions
    ''' with an empty column 0 or column 1 are ignored. An unchosen destination or schedule leaves
    ''' cell 2 or 3 as Nothing, so Value.ToString throws, and the Catch makes the click do nothing.
    ''' </summary>
    Private Sub DBGrid_Dash_Suggest_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DBGrid_Dash_Suggest.CellClick
        If e.RowIndex >= 0 Then
            If e.ColumnIndex = DBGrid_Dash_Suggest.Columns.Item(4).Index Then
                'Clicked Suggested Source Button 
                If DBGrid_Dash_Suggest.Rows.Item(e.RowIndex).Cells(0).Value.ToString = "" Then
                    Exit Sub
                ElseIf DBGrid_Dash_Suggest.Rows.Item(e.RowIndex).Cells(1).Value.ToString = "" Then
                    Exit Sub

                Else
                    Try
                        If DBGrid_Dash_Suggest.Rows.Item(e.RowIndex).Cells(2).Value.ToString = "" Then
                            Exit Sub
                        ElseIf DBGrid_Dash_Suggest.Rows.Item(e.RowIndex).Cells(3).Value.ToString = "" Then
                            Exit Sub
                        End If
                    Catch ex As Exception
                        Exit Sub
                    End Try
                End If
                ' Choosing "<Create New>" opens the destination wizard modally and creates no job.
                If DBGrid_Dash_Suggest.Rows.Item(e.RowIndex).Cells(2).Value.ToString = "<Create New>" Then
                    DestinationWizard.ShowDialog() 'If Create New ADestination is clicked!
                Else
                    ' The new job ID is the last row's ID plus one, not the largest ID in the
                    ' table. If the last ID is "7", Str(8) returns " 8" with a leading sign space,
                    ' and Trim turns it into "8". An empty table starts at "1".
                    Dim newdrow As DataRow = DTable.NewRow 'Add destination to db with the details chosen, to thedatagrid
                    If DTable.Rows.Count = 0 Then
                        newdrow.Item(0) = "1"
                    Else
                        newdrow.Item(0) = Str(CInt(DTable.Rows.Item(DTable.Rows.Count - 1).Item(0).ToString) + 1).Trim
                    End If
                    newdrow.Item(1) = DBGrid_Dash_Suggest.Rows.Item(e.RowIndex).Cells(0).Value.ToString
                    newdrow.Item(4) = DBGrid_Dash_Suggest.Rows.Item(e.RowIndex).Cells(1).Value.ToString

                    ' The destination string built in UpdateGrid is split back into its fields.
                    ' Only the Rsync form has four parts, so other destinations get empty server
                    ' user and password fields.
                    Dim destinationParts() As String = Split(DBGrid_Dash_Suggest.Rows.Item(e.RowIndex).Cells(2).Value.ToString, "|")
                    If destinationParts(0) = "Rsync Server" Then
                        newdrow.Item(9) = destinationParts(0)
                        newdrow.Item(5) = destinationParts(1)
                        newdrow.Item(10) = destinationParts(2)
                        newdrow.Item(11) = destinationParts(3)
                    Else
                        newdrow.Item(9) = destinationParts(0)
                        newdrow.Item(5) = destinationParts(1)
                        newdrow.Item(10) = "" 'Svr user
                        newdrow.Item(11) = "" 'svr password
                    End If

                    ' The creation time is stored as HH:mm:00 with the seconds zeroed, and the
                    ' creation date as dd/MM/yyyy.
                    newdrow.Item(2) = Now.Hour.ToString("D2") & ":" & Now.Minute.ToString("D2") & ":00"

                    newdrow.Item(3) = Now.Date.Day.ToString("D2") & "/" & Now.Date.Month.ToString("D2") & "/" & Now.Date.Year.ToString("D4")

                    ' The schedule is the text chosen in cell 3: Hourly, Daily, Weekly or Monthly.
                    newdrow.Item(6) = DBGrid_Dash_Suggest.Rows.Item(e.RowIndex).Cells(3).Value.ToString

                    ' These are the defaults for a new job. "Enabled" in column 13 is the value
                    ' the colouring loops compare against "Disabled".
                    newdrow.Item(7) = "Idle"
                    newdrow.Item(8) = "NA"
                    newdrow.Item(12) = "" 'Src sel
                    newdrow.Item(13) = "Enabled"
                    newdrow.Item(14) = ""
                    newdrow.Item(15) = "False" 'Defaulting compression to false
                    newdrow.Item(16) = "AlphaVSS" 'Defaulting VSS
                    DTable.Rows.Add(newdrow) 'Add datarow to actual datatable
                    ' The grid row index is used directly as the DashTable row index to remove the
                    ' suggestion just used. The job table is then written to txtDB so that
                    ' BackupRefresh, which reloads DTable from that file, keeps the new job.
                    DashTable.Rows(e.RowIndex).Delete()
                    'update txt db here
                    DBGrid_Dash_Existing.Refresh()
                    DBGrid_Dash_Suggest.Refresh()
                    DM.DataTableToTxt(txtDB, DTable)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A new refresh starts only when the previous DBoard thread has finished. The suggestion grid
    ''' is unbound first so it does not show DashTable while the background thread replaces it.
    ''' TimerDashBoard then waits for the thread to end.
    ''' </summary>
    Private Sub lbl_Dash_Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_Dash_Refresh.Click

        'Refresh dashboard grids
        Try
            If DBoard.IsAlive Then
            Else
                LBL_Loading.Visible = True
                ProgressBar1.Visible = True
                DBGrid_Dash_Suggest.DataSource = Nothing
                DBGrid_Dash_Suggest.Refresh()
                DBoard = New Thread(AddressOf PopulateDashBoard)
                DBoard.IsBackground = True
                DBoard.Start()
                TimerDashBoard.Start()
            End If
        Catch ex As Exception

        End Try
        '-----------------------------------

    End Sub
#End Region
#End Region

#Region " New Job Wizard Control Code "
    ''' <summary>
    ''' The next job ID is worked out the same way as in the dashboard Create button, from the last
    ''' row's ID plus one. The wizard is placed 250 by 175 pixels from this form's top-left corner
    ''' and shown modally.
    ''' </summary>
    Private Sub BTN_NewJobWiz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewBackupJobToolStripMenuItem.Click, BTN_NewJobWiz.Click
        'Get New job ID
        Dim lastrow As Integer
        Dim newjobid As Integer
        If DTable.Rows.Count > 0 Then
            lastrow = DTable.Rows.Count - 1
            newjobid = CInt(DTable.Rows.Item(lastrow).Item(0).ToString) + 1
            NewJobWizard.JobID = newjobid.ToString
        Else
            NewJobWizard.JobID = "1"
        End If
        NewJobWizard.Location = New Point(Me.Location.X + 250, Me.Location.Y + 175)
        NewJobWizard.ShowDialog()
        'Show Create Job Wizard
    End Sub

#End Region

#Region " Backup Tables Timer Tick "
    ''' <summary>
    ''' TmrBUCtr counts ticks and the reload fires only once it exceeds 30. Starting from 0, ticks 1
    ''' to 31 raise it to 31, and tick 32 reloads and resets it. The reload therefore happens every
    ''' 32 ticks.
    ''' </summary>
    Private Sub TimerBackup_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerBackup.Tick
        'Increaments on each tick
        If TmrBUCtr > 30 Then
            'Refresh Dashboard Grids
            TmrBUCtr = 0
            BackupRefresh()
        Else
            TmrBUCtr += 1
        End If

    End Sub
#End Region

#Region " BackupRefresh Sub "

    ''' <summary>
    ''' The per-job action buttons are hidden before the grids are rebound to a freshly loaded
    ''' table, so no action applies to a row that the reload may have moved or removed. DTable is
    ''' replaced by a new table parsed from txtDB with '|' as the separator, and both job grids are
    ''' bound to that same table. If the load throws, the empty Catch leaves the previous DTable in
    ''' place.
    ''' </summary>
    Private Sub BackupRefresh()
        Try
            'Disable buttons
            BTN_JobRunNow.Visible = False
            BTN_JobProp.Visible = False
            BTN_JobView.Visible = False
            BTN_JobDel.Visible = False
            BTN_JobEnable.Visible = False
            BTN_JobDisable.Visible = False
            '-----------------------------------------------------
            'Refresh Grids
            DTable = DM.TxtToDataTable(txtDB, "|"c)
            DBGrid_Jobs.DataSource = DTable
            DBGrid_Jobs.Refresh()
            'Refresh second Dgrid
            DBGrid_Dash_Existing.DataSource = DTable
            DBGrid_Dash_Existing.Refresh()
            'Change the forecolor of the rows that are disabled
            For Y As Integer = 0 To DTable.Rows.Count - 1
                If DTable.Rows.Item(Y).Item(13).ToString = "Disabled" Then
                    DBGrid_Jobs.Rows(Y).DefaultCellStyle.ForeColor = Color.Red
                    DBGrid_Jobs.Rows(Y).DefaultCellStyle.SelectionForeColor = Color.Red
                Else
                    DBGrid_Jobs.Rows(Y).DefaultCellStyle.ForeColor = Color.Black
                    DBGrid_Jobs.Rows(Y).DefaultCellStyle.SelectionForeColor = Color.White
                End If
            Next

        Catch

        End Try
        '-----------------------------------------------------
    End Sub

#End Region

End Class
