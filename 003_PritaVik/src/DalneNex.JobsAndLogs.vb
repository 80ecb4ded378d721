' Drives the jobs grid and the logs grid on the main form. Clicking a job row copies its columns
' into form-wide Job* fields and decrypts the stored password for rsync and network-folder
' destinations; the row also sets which action buttons show. Run Now, Enable and Disable write
' those fields back into DTable row RIndex, wait until txtDB can be opened, save it through DM and
' call BackupRefresh. Run Now and Enable pick a start minute at least five away from other enabled
' jobs. A row must be clicked before any button acts, because RIndex and the Job* fields come only
' from that click.
Option Explicit On
#Region " Imports "
Imports System.IO
Imports Microsoft.Win32
Imports System.Drawing.Drawing2D
Imports System.Security.AccessControl
Imports System.Security.Principal
Imports System.Media
Imports System.Threading.Thread
Imports JalreZa
Imports System.Management
#End Region
Partial Public Class DalneNex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' RIndex is the grid row index, used directly as the DTable row index. Grid and table rows
    ''' must stay in the same order, which the unsortable columns set in the ColumnAdded handler
    ''' keep. Column layout: 0 ID, 1 name, 2 time "hh:mm:ss", 3 date, 4 source, 5 destination, 6
    ''' schedule, 7 current state, 8 last result, 9 destination type, 10 user, 11 password, 12
    ''' duration, 13 Enabled/Disabled, 14 to 18 further options.
    ''' </summary>
    Private Sub DBGrid_Jobs_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DBGrid_Jobs.CellMouseClick
        ' With no rows the handler leaves the Job* fields from the last click as they are.
        If DBGrid_Jobs.Rows.Count = 0 Then Exit Sub 'If no data...
        RIndex = DBGrid_Jobs.CurrentRow.Index 'get row index
        JobID = DTable.Rows.Item(RIndex).Item(0).ToString
        JobName = DTable.Rows.Item(RIndex).Item(1).ToString
        ' Policy jobs and the row with ID "0" can only be viewed. Run, delete and edit are hidden
        ' for them.
        If JobName.Contains("Policy: ") Or JobID = "0" Then
            BTN_JobRunNow.Visible = False
            BTN_JobView.Visible = True
            BTN_JobDel.Visible = False
            BTN_JobProp.Visible = False
        Else
            BTN_JobRunNow.Visible = True
            BTN_JobView.Visible = True
            BTN_JobDel.Visible = True
            BTN_JobProp.Visible = True
        End If
        JobTime = DTable.Rows.Item(RIndex).Item(2).ToString
        JobDate = DTable.Rows.Item(RIndex).Item(3).ToString
        JobSource = DTable.Rows.Item(RIndex).Item(4).ToString
        ' Must run after JobSource is read, since CheckSrcType works from it.
        CheckSrcType()
        JobDes = DTable.Rows.Item(RIndex).Item(5).ToString
        JobSched = DTable.Rows.Item(RIndex).Item(6).ToString
        JobCurStat = DTable.Rows.Item(RIndex).Item(7).ToString
        JobLastRunStat = DTable.Rows.Item(RIndex).Item(8).ToString
        JobDesType = DTable.Rows.Item(RIndex).Item(9).ToString
        ' Only these two destination types keep credentials. Column 11 is stored encrypted with
        ' UniqueKey and is held decrypted in JobUserPW until written back. Other types clear both
        ' fields so a previous row's login does not carry over.
        If JobDesType = "Rsync Server" Then
            JobUserName = DTable.Rows.Item(RIndex).Item(10).ToString
            JobUserPW = Crypto.Decrypt(DTable.Rows.Item(RIndex).Item(11).ToString, UniqueKey)
        ElseIf JobDesType = "Network Folder" Then
            JobUserName = DTable.Rows.Item(RIndex).Item(10).ToString
            JobUserPW = Crypto.Decrypt(DTable.Rows.Item(RIndex).Item(11).ToString, UniqueKey)
        Else
            JobUserName = ""
            JobUserPW = ""
        End If
        JobDuration = DTable.Rows.Item(RIndex).Item(12).ToString
        JobStatus = DTable.Rows.Item(RIndex).Item(13).ToString
        ' Policy jobs get neither toggle. Any status other than "Enabled", including an empty one,
        ' shows Enable.
        If JobName.Contains("Policy: ") Then
            BTN_JobEnable.Visible = False
            BTN_JobDisable.Visible = False
        Else
            If JobStatus = "Enabled" Then
                BTN_JobEnable.Visible = False
                BTN_JobDisable.Visible = True
            ElseIf JobStatus = "Disabled" Then
                BTN_JobEnable.Visible = True
                BTN_JobDisable.Visible = False
            Else
                BTN_JobEnable.Visible = True
                BTN_JobDisable.Visible = False
            End If
        End If
        JobCompletion = DTable.Rows.Item(RIndex).Item(14).ToString
        JobStatMonitor = DTable.Rows.Item(RIndex).Item(15).ToString
        JobVSS = DTable.Rows.Item(RIndex).Item(16).ToString
        JobRsyncCom = DTable.Rows.Item(RIndex).Item(17).ToString
        JobVHDOpt = DTable.Rows.Item(RIndex).Item(18).ToString
    End Sub
    '///////////////////
    '// Disable sortmode
    '///////////////////
    Private Sub DBGrid_Jobs_ColumnAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DBGrid_Jobs.ColumnAdded  'automatically disable sorting
        ' Unsortable columns stop a header click from reordering grid rows away from DTable, which
        ' would make RIndex point at the wrong job.
        DBGrid_Jobs.Columns(e.Column.Index).SortMode = DataGridViewColumnSortMode.NotSortable
        DBGrid_Jobs.Columns(e.Column.Index).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
    End Sub 'automatically disable sorting
    ''' <summary>
    ''' Sets JobSrcType from JobSource. A "\\" prefix is taken as a UNC share without touching the
    ''' disk. Otherwise the attributes are read; their ToString lists combined flags such as
    ''' "Directory, Archive", so Contains still finds a folder. A path that cannot be read, for
    ''' example one that no longer exists, falls back to "Local Folder".
    ''' </summary>
    Public Sub CheckSrcType() 'check source type
        If JobSource.StartsWith("\\") Then
            JobSrcType = "Network Folder"
            Exit Sub
        Else
            Try
                Dim JobAtt As FileAttribute = (GetAttr(JobSource))
                If JobAtt.ToString.Contains("Directory") Then
                    JobSrcType = "Local Folder"
                Else
                    JobSrcType = "File"
                End If
            Catch
                JobSrcType = "Local Folder"
            End Try
        End If
    End Sub  'check source type
    '/////////////////////
    '//Run Backup Now Button
    '/////////////////////
    Private Sub BTN_JobRunNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_JobRunNow.Click
        ' The backup timer is paused while the table is edited and restarted on both exit paths.
        TimerBackup.Stop()
        Dim [Continue] As Boolean
        Dim FS As FileStream
        Dim hr, mn, sc As String
        Dim count As Integer
        Dim mnslc As String
        Dim i, n As Integer
        'Auto number time
        hr = DateTime.Now.Hour.ToString
        mn = DateTime.Now.Minute.ToString
        ' The start second is now plus 7, then rounded to a whole ten. Example: at 10:04:16 the
        ' value is 23; its second digit is non-zero, so it becomes "30", giving 10:04:30.
        sc = (DateTime.Now.Second + 7).ToString
        If CInt(hr) < 10 Then
            hr = "0" & hr
        End If
        If CInt(mn) < 10 Then
            mn = "0" & mn
        End If
        ' Values 11 to 49 round up to the next ten, and 7 to 9 become "10". Exactly 10, and 50 to
        ' 66, reach the last branch, which moves to the next minute at :00. Example: 14:59:48
        ' gives 55, so the time becomes 15:00:00, and hour 23 wraps to "00".
        If CInt(sc) > 10 And CInt(sc) < 50 Then
            If CInt(Mid(sc, 2, 1)) > 0 Then
                sc = (CInt(Mid(sc, 1, 1)) + 1).ToString & "0"
            End If
        ElseIf CInt(sc) < 10 Then
            sc = "10"
        Else
            If CInt(mn) = 59 Then
                hr = ((CInt(hr) + 1) Mod 24).ToString("D2")
                mn = "00"
                sc = "00"
            Else
                mn = (CInt(mn) + 1).ToString("D2")
                sc = "00"
            End If
        End If
        Try
            count = DTable.Rows.Count
            If count > 0 Then
                ' Twelve passes let a minute shifted onto another job be checked again. Rows for
                ' this job and for disabled jobs are skipped. Any other job whose minute
                ' (characters 4-5 of its time) differs by under 5 pushes mn to that minute plus 5.
                ' Example: mn 02 with jobs at 00 and 07 gives 05, then 12. Hours are not compared.
                ' A minute past 59 wraps and advances the hour (57+5 gives 02, hour+1). An
                ' unparsable time ends the adjustment quietly with the value reached so far.
                For n = 1 To 12
                    For i = 0 To count - 1
                        mnslc = Mid(DTable.Rows.Item(i).Item(2).ToString, 4, 2)
                        If JobID = DTable.Rows.Item(i).Item(0).ToString Then
                        ElseIf DTable.Rows.Item(i).Item(13).ToString = "Disabled" Then
                        ElseIf Math.Abs(CInt(mn) - CInt(mnslc)) < 5 Then
                            mn = (CInt(mnslc) + 5).ToString("D2")
                            If CInt(mn) > 59 Then
                                mn = (CInt(mn) - 60).ToString("D2")
                                hr = ((CInt(hr) + 1) Mod 24).ToString("D2")
                            End If
                        End If
                    Next
                Next
            End If
        Catch ex As Exception
        End Try
        ' A running job is left unchanged and only the timer is resumed.
        If JobCurStat = "Running" Then
            TimerBackup.Start()
            Exit Sub
        End If
        ' Date is stored as dd/MM/yyyy.
        JobDate = Today.Day.ToString("d2") & "/" & Today.Month.ToString("d2") & "/" & Today.Year.ToString("d4")
        JobTime = hr & ":" & mn & ":" & sc
        ' Each field is written back from the Job* values set on click or by the Properties
        ' dialog. Columns 16 to 18 are not rewritten here and keep their values.
        DTable.Rows.Item(RIndex).Item(0) = JobID
        DTable.Rows.Item(RIndex).Item(1) = JobName
        DTable.Rows.Item(RIndex).Item(2) = JobTime
        DTable.Rows.Item(RIndex).Item(3) = JobDate
        DTable.Rows.Item(RIndex).Item(4) = JobSource
        DTable.Rows.Item(RIndex).Item(5) = JobDes
        DTable.Rows.Item(RIndex).Item(6) = JobSched
        DTable.Rows.Item(RIndex).Item(7) = JobCurStat
        DTable.Rows.Item(RIndex).Item(8) = JobLastRunStat
        DTable.Rows.Item(RIndex).Item(9) = JobDesType
        ' The password is encrypted again because the click handler left it decrypted. Other
        ' destination types store the user and password fields unencrypted.
        If JobDesType = "Rsync Server" Then
            DTable.Rows.Item(RIndex).Item(10) = JobUserName
            DTable.Rows.Item(RIndex).Item(11) = Crypto.Encrypt(JobUserPW, UniqueKey)
        ElseIf JobDesType = "Network Folder" Then
            DTable.Rows.Item(RIndex).Item(10) = JobUserName
            DTable.Rows.Item(RIndex).Item(11) = Crypto.Encrypt(JobUserPW, UniqueKey)
        Else
            DTable.Rows.Item(RIndex).Item(10) = JobUserName
            DTable.Rows.Item(RIndex).Item(11) = JobUserPW
        End If
        DTable.Rows.Item(RIndex).Item(12) = JobDuration
        DTable.Rows.Item(RIndex).Item(13) = JobStatus
        DTable.Rows.Item(RIndex).Item(14) = JobCompletion
        DTable.Rows.Item(RIndex).Item(15) = JobStatMonitor
        DBGrid_Jobs.DataSource = DTable
        [Continue] = True
        ' Polls every 2 seconds, with no limit, until txtDB can be opened for read/write before it
        ' is saved; a missing txtDB is written new. The UI thread is blocked while waiting.
        Do
            Try
                FS = New FileStream(txtDB, FileMode.Open)
                [Continue] = False
                FS.Close()
            Catch ex As Exception
                Sleep(2000)
            End Try
        Loop While [Continue] = True And File.Exists(txtDB)
        ' Saving happens only after the wait loop above returns.
        DM.DataTableToTxt(txtDB, DTable)
        MsgBox("Job will run in a few seconds.", MsgBoxStyle.Information, "Run Now")
        BackupRefresh()
        TimerBackup.Start()
    End Sub
    '//////////////
    '//View Props
    '//////////////
    Private Sub BTN_JobView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_JobView.Click
        ' Same dialog as the edit button but in "Summary" mode, with no running check. Its tab
        ' pages are cleared first and it is placed at a fixed offset from this form.
        Properties.Mode = "Summary"
        Properties.Properties_TabControl.TabPages.Clear()
        Properties.Location = New Point(Me.Location.X + 310, Me.Location.Y + 147)
        Properties.ShowDialog()
    End Sub
    '//////////////////////////
    '//Delete a job & log files
    '//////////////////////////
    Private Sub BTN_JobDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_JobDel.Click
        PlayAskSound()
        ' No is the default button, so pressing Enter does not delete.
        Dim DResult As DialogResult = MessageBox.Show("Proceed to delete selected job file?", "Confirm delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If DResult = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Dim [Continue] As Boolean
        Dim fs As FileStream
        Dim ex As Exception
        Try
            [Continue] = True
            Do
                Try
                    fs = New FileStream(txtDB, FileMode.Open)
                    [Continue] = False
                    fs.Close()
                Catch ex
                    Sleep(2000)
                End Try
            Loop While [Continue] = True And File.Exists(txtDB)
            ' The job row is removed only after txtDB can be opened. Any failure in these steps is
            ' swallowed, and the grid is still refreshed.
            DTable.Rows(RIndex).Delete()
            DBGrid_Jobs.DataSource = DTable
            DM.DataTableToTxt(txtDB, DTable)
            ' Runs after the save while JobID still holds the deleted job's ID, which DeleteLogs
            ' matches on.
            DeleteLogs()
        Catch ex
        End Try
        DBGrid_Jobs.Refresh()
        BackupRefresh()
    End Sub 'end delete
    '//////////////
    '//Edit Props
    '//////////////
    Private Sub BTN_JobProp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_JobProp.Click
        ' Editing is refused while a job runs, but viewing is not.
        If JobCurStat = "Running" Then
            MsgBox("Job is currently running.", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        Properties.Mode = "Properties"
        Properties.Properties_TabControl.TabPages.Clear()
        Properties.Location = New Point(Me.Location.X + 310, Me.Location.Y + 147)
        Properties.ShowDialog()
    End Sub
    '///////////////
    '//Disable a job
    '/////////////
    Private Sub BTN_JobDisable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_JobDisable.Click
        Dim [Continue] As Boolean
        Dim FS As FileStream
        Dim ex As Exception
        ' Same open-wait as Run Now, done before any cell is touched.
        [Continue] = True
        Do
            Try
                FS = New FileStream(txtDB, FileMode.Open)
                [Continue] = False
                FS.Close()
            Catch ex
                System.Threading.Thread.Sleep(2000)
            End Try
        Loop While [Continue] = True And File.Exists(txtDB)
        Try
            DTable.Rows.Item(RIndex).Item(0) = JobID
            DTable.Rows.Item(RIndex).Item(1) = JobName
            DTable.Rows.Item(RIndex).Item(2) = JobTime
            DTable.Rows.Item(RIndex).Item(3) = JobDate
            DTable.Rows.Item(RIndex).Item(4) = JobSource
            DTable.Rows.Item(RIndex).Item(5) = JobDes
            DTable.Rows.Item(RIndex).Item(6) = JobSched
            DTable.Rows.Item(RIndex).Item(7) = JobCurStat
            DTable.Rows.Item(RIndex).Item(8) = JobLastRunStat
            DTable.Rows.Item(RIndex).Item(9) = JobDesType
            If JobDesType = "Rsync Server" Then
                DTable.Rows.Item(RIndex).Item(10) = JobUserName
                DTable.Rows.Item(RIndex).Item(11) = Crypto.Encrypt(JobUserPW, UniqueKey)
            ElseIf JobDesType = "Network Folder" Then
                DTable.Rows.Item(RIndex).Item(10) = JobUserName
                DTable.Rows.Item(RIndex).Item(11) = Crypto.Encrypt(JobUserPW, UniqueKey)
            Else
                DTable.Rows.Item(RIndex).Item(10) = JobUserName
                DTable.Rows.Item(RIndex).Item(11) = JobUserPW
            End If
            DTable.Rows.Item(RIndex).Item(12) = JobDuration
            ' Columns 16 and 17 are written here too. Column 18 is left as stored.
            DTable.Rows.Item(RIndex).Item(13) = "Disabled"
            DTable.Rows.Item(RIndex).Item(14) = JobCompletion
            DTable.Rows.Item(RIndex).Item(15) = JobStatMonitor
            DTable.Rows.Item(RIndex).Item(16) = JobVSS
            DTable.Rows.Item(RIndex).Item(17) = JobRsyncCom
            DBGrid_Jobs.DataSource = DTable
            ' Red text marks a disabled row, including when it is selected. Enable sets it back.
            DBGrid_Jobs.Rows.Item(RIndex).DefaultCellStyle.ForeColor = Color.Red
            DBGrid_Jobs.Rows.Item(RIndex).DefaultCellStyle.SelectionForeColor = Color.Red
            DM.DataTableToTxt(txtDB, DTable)
            BTN_JobDisable.Visible = False
            BTN_JobEnable.Visible = True
            BackupRefresh()
        Catch ex
            ' An exception leaves whatever cells were already written, and nothing is saved.
            Exit Sub
        End Try
    End Sub
    '////////////////////
    '//Enable disabled job
    '/////////////////////
    Private Sub BTN_JobEnable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_JobEnable.Click
        Dim [Continue] As Boolean
        Dim FS As FileStream
        Dim ex As Exception
        ' Enable works from the stored JobTime rather than the clock and keeps the stored date.
        [Continue] = True
        Do
            Try
                FS = New FileStream(txtDB, FileMode.Open)
                [Continue] = False
                FS.Close()
            Catch ex
                Sleep(2000)
            End Try
        Loop While [Continue] = True And File.Exists(txtDB)
        Try
            DTable.Rows.Item(RIndex).Item(0) = JobID
            DTable.Rows.Item(RIndex).Item(1) = JobName
            Dim hr, mn, sc As String
            Dim count As Integer
            Dim mnslc As String
            Dim i, n As Integer
            'Auto number time
            Try
                count = DTable.Rows.Count
                ' JobTime is split by position, so it must be "hh:mm:ss". Example: "09:20:00" with
                ' another enabled job at "14:22:00" differs by 2 minutes, so the time becomes
                ' "09:27:00".
                hr = Mid(JobTime, 1, 2)
                mn = Mid(JobTime, 4, 2)
                sc = Mid(JobTime, 7, 2)
                If count > 0 Then
                    For n = 1 To 12
                        For i = 0 To count - 1
                            mnslc = Mid(DTable.Rows.Item(i).Item(2).ToString, 4, 2)
                            If JobID = DTable.Rows.Item(i).Item(0).ToString Then
                            ElseIf DTable.Rows.Item(i).Item(13).ToString = "Disabled" Then
                            ElseIf Math.Abs(CInt(mn) - CInt(mnslc)) < 5 Then
                                mn = (CInt(mnslc) + 5).ToString("D2")
                                If CInt(mn) > 59 Then
                                    mn = (CInt(mn) - 60).ToString("D2")
                                    hr = ((CInt(hr) + 1) Mod 24).ToString("D2")
                                End If
                                ' JobTime changes only when a shift happens. Without a clash, the
                                ' stored time is kept.
                                JobTime = hr & ":" & mn & ":" & sc
                            End If
                        Next
                    Next
                End If
            Catch ex
            End Try
            DTable.Rows.Item(RIndex).Item(2) = JobTime
            DTable.Rows.Item(RIndex).Item(3) = JobDate
            DTable.Rows.Item(RIndex).Item(4) = JobSource
            DTable.Rows.Item(RIndex).Item(5) = JobDes
            DTable.Rows.Item(RIndex).Item(6) = JobSched
            DTable.Rows.Item(RIndex).Item(7) = JobCurStat
            DTable.Rows.Item(RIndex).Item(8) = JobLastRunStat
            DTable.Rows.Item(RIndex).Item(9) = JobDesType
            If JobDesType = "Rsync Server" Then
                DTable.Rows.Item(RIndex).Item(10) = JobUserName
                DTable.Rows.Item(RIndex).Item(11) = Crypto.Encrypt(JobUserPW, UniqueKey)
            ElseIf JobDesType = "Network Folder" Then
                DTable.Rows.Item(RIndex).Item(10) = JobUserName
                DTable.Rows.Item(RIndex).Item(11) = Crypto.Encrypt(JobUserPW, UniqueKey)
            Else
                DTable.Rows.Item(RIndex).Item(10) = JobUserName
                DTable.Rows.Item(RIndex).Item(11) = JobUserPW
            End If
            DTable.Rows.Item(RIndex).Item(12) = JobDuration
            ' Columns 16 to 18 are not rewritten on enable.
            DTable.Rows.Item(RIndex).Item(13) = "Enabled"
            DTable.Rows.Item(RIndex).Item(14) = JobCompletion
            DTable.Rows.Item(RIndex).Item(15) = JobStatMonitor
            DBGrid_Jobs.DataSource = DTable
            ' Black text with white selected text restores the normal look of an enabled row.
            DBGrid_Jobs.Rows.Item(RIndex).DefaultCellStyle.ForeColor = Color.Black
            DBGrid_Jobs.Rows.Item(RIndex).DefaultCellStyle.SelectionForeColor = Color.White
            DM.DataTableToTxt(txtDB, DTable)
            BTN_JobDisable.Visible = True
            BTN_JobEnable.Visible = False
            BackupRefresh()
        Catch ex
        End Try
    End Sub
    '//////////////
    '//Comfortable view, Limited columns
    '//////////////
    Private Sub BTN_JobLimit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_JobLimit.Click
        ' Leaves columns 0, 1, 4, 5, 6 and 13 visible, plus 18 and beyond, which neither view
        ' button touches. The Try covers a grid with fewer columns than expected.
        BTN_JobLimit.Visible = False
        BTN_JobFull.Visible = True
        Try
            DBGrid_Jobs.Columns.Item(2).Visible = False
            DBGrid_Jobs.Columns.Item(3).Visible = False
            DBGrid_Jobs.Columns.Item(7).Visible = False
            DBGrid_Jobs.Columns.Item(8).Visible = False
            DBGrid_Jobs.Columns.Item(9).Visible = False
            DBGrid_Jobs.Columns.Item(10).Visible = False
            DBGrid_Jobs.Columns.Item(11).Visible = False
            DBGrid_Jobs.Columns.Item(12).Visible = False
            DBGrid_Jobs.Columns.Item(14).Visible = False
            DBGrid_Jobs.Columns.Item(15).Visible = False
            DBGrid_Jobs.Columns.Item(16).Visible = False
            DBGrid_Jobs.Columns.Item(17).Visible = False
            DBGrid_Jobs.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Catch ex As Exception
        End Try
    End Sub
    '//////////////
    '//Full view, All columns
    '//////////////
    Private Sub BTN_JobFull_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_JobFull.Click
        ' Shows the same set of columns that the limited view hides and sizes them to their
        ' content.
        BTN_JobLimit.Visible = True
        BTN_JobFull.Visible = False
        Try
            DBGrid_Jobs.Columns.Item(2).Visible = True
            DBGrid_Jobs.Columns.Item(3).Visible = True
            DBGrid_Jobs.Columns.Item(7).Visible = True
            DBGrid_Jobs.Columns.Item(8).Visible = True
            DBGrid_Jobs.Columns.Item(9).Visible = True
            DBGrid_Jobs.Columns.Item(10).Visible = True
            DBGrid_Jobs.Columns.Item(11).Visible = True
            DBGrid_Jobs.Columns.Item(12).Visible = True
            DBGrid_Jobs.Columns.Item(14).Visible = True
            DBGrid_Jobs.Columns.Item(15).Visible = True
            DBGrid_Jobs.Columns.Item(16).Visible = True
            DBGrid_Jobs.Columns.Item(17).Visible = True
            DBGrid_Jobs.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        Catch ex As Exception
        End Try
    End Sub
    '//////////////
    '//Update Job details to Cloud
    '//////////////
    Private Sub BTN_UpdateCloud_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_UpdateCloud.Click
        Dim C As New Client
        Try
            ' The confirmation appears only if UpdateJobs returns a reply. Failures show nothing.
            If C.UpdateJobs() Is Nothing Then Exit Sub
            MsgBox("Updates has been sent to the cloud.", MsgBoxStyle.OkOnly)
        Catch ex As Exception
        End Try
    End Sub
    '///////////////////
    '//Delete Job Logs
    '///////////////////
    Public Sub DeleteLogs()
        Dim strFile As String
        Dim NDelete As String
        Try
            ' Log files are found by their "Job #<id> " name prefix in LogsFolder.
            strFile = "Job #" & JobID & " *"
            ' The trailing space in the pattern keeps job 5's "Job #5 *" from also matching job
            ' 50's files.
            For Each NDelete In Directory.GetFiles(LogsFolder, strFile)
                File.Delete(NDelete)
            Next
            ' Log rows whose column 0 equals JobID are marked deleted, then the grid is rebound
            ' and the set saved through LM. Any error, such as a missing LogsFolder, stops the
            ' cleanup quietly.
            If LogDS.Tables("Log").Rows.Count >= 1 Then

                For i As Integer = 0 To LogDS.Tables("Log").Rows.Count - 1
                    If LogDS.Tables("Log").Rows.Item(i).Item(0).ToString = JobID Then
                        LogDS.Tables("Log").Rows(i).Delete()
                    End If
                Next
                DBGrid_Logs.DataSource = LogDS.Tables("Log")
                LM.DataSetToLogFile(LogDS)
            End If
        Catch ex As Exception
        End Try
    End Sub
    '////////////
    '//Load saved logs
    '///////////
    Public Sub LogsLoad()
        Try
            ' Replaces LogDS with a fresh read, which DeleteLogs and View then use.
            LogDS = LM.LogsToDataSet()
            DBGrid_Logs.DataSource = LogDS.Tables("Log")
            DBGrid_Logs.Columns(0).Width = 40
            ' Column 5 holds the log file name relative to LogsFolder. It is hidden here but used by
            ' View.
            DBGrid_Logs.Columns(5).Visible = False
            DBGrid_Logs.Refresh()
        Catch ex As Exception
        End Try
    End Sub
    '/////////////////
    '//View Log File
    '/////////////////
    Private Sub BTN_Log_View_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Log_View.Click
        If LogDS.Tables("Log").Rows.Count >= 1 Then
            Try
                Dim Path As String
                Dim RI As Integer = DBGrid_Logs.CurrentRow.Index
                ' The file name is appended straight to LogsFolder, so LogsFolder must end with a
                ' path separator. The quotes keep names with spaces, such as "Job #5 ...", as one
                ' argument. Having no current row is swallowed.
                Path = LogsFolder & DBGrid_Logs.Rows.Item(RI).Cells(5).Value.ToString
                Process.Start("wordpad.exe", """" & Path & """")
            Catch ex As Exception
            End Try
        End If
    End Sub
    '///////////////////
    '// Disable sortmode
    '///////////////////
    Private Sub DBGrid_Logs_ColumnAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DBGrid_Logs.ColumnAdded  'automatically disable sorting
        ' Same unsortable, centred headers as the jobs grid, so logs grid rows keep their data
        ' order.
        DBGrid_Logs.Columns(e.Column.Index).SortMode = DataGridViewColumnSortMode.NotSortable
        DBGrid_Logs.Columns(e.Column.Index).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
    End Sub  'automatically disable sorting
    Private Sub RB_Logs_JobID_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Logs_JobID.CheckedChanged
        ' Lists each job ID from DTable as a choice. With no jobs, the combo's visibility and
        ' items are left as they were.
        If RB_Logs_JobID.Checked Then
            If DTable.Rows.Count >= 1 Then
                CB_Logs_Filter.Visible = True
                CB_Logs_Filter.Items.Clear()
                For i As Integer = 0 To DTable.Rows.Count - 1
                    CB_Logs_Filter.Items.Add(DTable.Rows.Item(i).Item(0).ToString)
                Next
                CB_Logs_Filter.SelectedIndex = 0
            End If
            DTPicker_LogSort.Visible = False
            Txt_Log_Date.Visible = False
            BTN_Log_Calendar.Visible = False
        End If
    End Sub
    Private Sub RB_Logs_Result_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Logs_Result.CheckedChanged
        ' The three result texts are fixed choices and the first one is preselected.
        If RB_Logs_Result.Checked Then
            CB_Logs_Filter.Visible = True
            CB_Logs_Filter.Items.Clear()
            CB_Logs_Filter.Items.Add("Successful")
            CB_Logs_Filter.Items.Add("Completed with errors")
            CB_Logs_Filter.Items.Add("Failed")
            CB_Logs_Filter.SelectedIndex = 0
            DTPicker_LogSort.Visible = False
            Txt_Log_Date.Visible = False
            BTN_Log_Calendar.Visible = False
        End If
    End Sub
    Private Sub RB_Logs_Date_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Logs_Date.CheckedChanged
        ' Date mode swaps the combo for the picker, the date box and the calendar button.
        If RB_Logs_Date.Checked Then
            BTN_Log_Calendar.Visible = True
            DTPicker_LogSort.Visible = True
            Txt_Log_Date.Visible = True
            CB_Logs_Filter.Visible = False
        End If
    End Sub
    '///////////////////
    '//Open calendar
    '///////////////////
    Private Sub BTN_Log_Calendar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Log_Calendar.Click
        ' SendKeys goes to the focused control, so the picker is focused first. F4 then opens its
        ' drop-down calendar.
        DTPicker_LogSort.Focus()
        SendKeys.Send("{F4}")
    End Sub
End Class
