' Guides the user through five panels that collect a job name, a source, a destination, a schedule
' and a summary. It then appends the job as one pipe-separated line to the txtDB file and reloads
' the shared job table from that file. Next and Back work out the current step from which of
' Panel1 to Panel5 is visible, so panel visibility is the wizard's only record of the step. The
' type buttons on steps 2 and 3 store their choice in SrcPanel and DesPanel, and GetSource,
' GetDes, SourceDetails and DesDetails read that choice to pick the matching text boxes and fill
' the step 5 summary. AddJob builds its record mostly from the summary boxes, and after a save
' Timer1 counts down and closes the form.
Imports System.IO
Imports System.Management
Imports DataManagement
Public Class NewJobWizard

    ''' <summary>
    ''' Written unchanged as the first field of the new record; AddJob also skips table rows with
    ''' this same ID when it spreads start times.
    ''' </summary>
    Public JobID As String
    ''' <summary>
    ''' If JobName, JobSrcType or JobSource is non-empty at load, the name and a local-folder source
    ''' are prefilled; JobSrcType is only tested and never copied into a control.
    ''' </summary>
    Public JobName As String
    Public JobSrcType As String
    Public JobSource As String
    ''' <summary>
    ''' Holds the step that Next and Back last worked out from panel visibility; if no panel is
    ''' visible, it keeps its previous value.
    ''' </summary>
    Private PanelOpen As String = "Panel1"
    ''' <summary>
    ''' Holds "SrcLFPanel", "SrcFilePanel" or "SrcNFPanel" once a step 2 type button is clicked; an
    ''' empty value blocks Next on step 2.
    ''' </summary>
    Private SrcPanel As String
    ''' <summary>
    ''' Holds "DesLFPanel", "DesNFPanel", "DesRSPanel" or "DesRDPanel" for step 3; an empty value
    ''' blocks Next on step 3.
    ''' </summary>
    Private DesPanel As String
    ''' <summary>
    ''' Caches the last result of GetSource and GetDes; SourceDetails and DesDetails copy these
    ''' cached values rather than reading the controls again.
    ''' </summary>
    Private SrcVal As String = ""
    Private DesVal As String = ""
    ''' <summary>
    ''' Set only by GetDes for network-folder and rsync destinations and reset by Clear; AddJob
    ''' writes them into the record's user and password fields.
    ''' </summary>
    Private RsyncUN As String
    Private RsyncPW As String
    Private DataMgr As DataManagement.DataMgr = New DataManagement.DataMgr
    ''' <summary>
    ''' Counts Timer1 ticks for the closing countdown; it is reset whenever the form closes through
    ''' Cancel or the countdown.
    ''' </summary>
    Private counter As Integer

    Private Sub NewJobWizard_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Resets the cached selections and the controls when the form closes, so any later use of
        ' this instance starts from empty fields.
        Clear()
    End Sub

    'INIT FORM
    Private Sub NewJobWizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Panels are reset and Clear runs before the prefill below, so Clear does not wipe the
        ' preset name and source.
        InitializePanels()
        Clear()
        BTN_Back.Visible = False
        BTN_Next.Visible = True

        ' The picker cannot go back before the current day; the DD, MM and YYYY boxes are separate
        ' text boxes.
        DTPicker_Step4.MinDate = Today
        ' The prefill always treats the preset source as a local folder, so step 2 opens on the
        ' local-folder panel with SrcPanel already set.
        If JobName <> "" Or JobSrcType <> "" Or JobSource <> "" Then
            Txt_Step1_Name.Text = JobName
            Panel2_LFPanel.Visible = True
            Panel2_FilePanel.Visible = False
            Panel2_VMPanel.Visible = False
            SrcPanel = "SrcLFPanel"
            Txt_Step2_LFPath.Text = JobSource
        End If

        ' Stopping the timer and zeroing the counter means the countdown starts only after a save.
        Timer1.Stop()
        counter = 0

        Try
            ' If the icon file is missing or unreadable, the exception is ignored and the form
            ' keeps its default icon.
            Me.Icon = New System.Drawing.Icon(AppDomain.CurrentDomain.BaseDirectory + "Images\DalneNex-logo-square.ico")
        Catch ex As Exception

        End Try

    End Sub

    ' RESET FORM
    Public Sub Clear()
        ' Clears the cached selections and credentials as well as the controls, so GetSource and
        ' GetDes return empty until a type is chosen again.
        SrcPanel = ""
        SrcVal = ""
        DesPanel = ""
        DesVal = ""
        RsyncUN = ""
        RsyncPW = ""

        BTN_Next.Text = "Next"
        Txt_Step1_Name.Text = ""
        Txt_Step2_LFPath.Text = ""
        Txt_Step2_FilePath.Text = ""

        Txt_Step3_LFPath.Text = ""
        Txt_Step3_NFPath.Text = ""
        Txt_Step3_RSHost.Text = ""
        Txt_Step3_RSDir.Text = ""
        Txt_Step3_RSUN.Text = ""
        Txt_Step3_RSPW.Text = ""
        Txt_Step3_RDNewFolder.Text = ""

        ' Hourly is the default, so GetOccur returns "Hourly" after Clear unless the user picks
        ' another option.
        RB_Step4_Hourly.Checked = True
        RB_Step4_Daily.Checked = False
        RB_Step4_Weekly.Checked = False
        RB_Step4_Monthly.Checked = False
        Txt_Step4_DD.Text = ""
        Txt_Step4_MM.Text = ""
        Txt_Step4_YYYY.Text = ""
        ' Selecting the first entry makes SelectedItem non-null, which GetSTime and AddJob rely on
        ' when they call ToString.
        CB_Step4_hh.SelectedIndex = 0
        CB_Step4_mm.SelectedIndex = 0

        Lbl_Message.Text = ""
        Lbl_Counter.Text = ""

    End Sub

    ' INIT PANELS
    Public Sub InitializePanels()
        ' Only Panel1 is shown at start; the source and destination sub-panels stay hidden until a
        ' type button is clicked.
        Panel1.Visible = True
        Panel2.Visible = False
        Panel2_LFPanel.Visible = False
        Panel2_FilePanel.Visible = False
        Panel2_VMPanel.Visible = False
        Panel3.Visible = False
        Panel3_LFPanel.Visible = False
        Panel3_NFPanel.Visible = False
        Panel3_RDPanel.Visible = False
        Panel3_RSPanel.Visible = False
        Panel4.Visible = False
        Panel5.Visible = False
    End Sub

    Private Sub BTN_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Next.Click
        ' Each later If overrides the earlier ones, so if several panels were visible the
        ' highest-numbered one wins.
        If Panel1.Visible Then PanelOpen = "Panel1"
        If Panel2.Visible Then PanelOpen = "Panel2"
        If Panel3.Visible Then PanelOpen = "Panel3"
        If Panel4.Visible Then PanelOpen = "Panel4"
        If Panel5.Visible Then PanelOpen = "Panel5"

        Select Case PanelOpen
            Case "Panel1" 'step 1
                ' An empty name leaves the user on step 1 and shows no message.
                If Txt_Step1_Name.Text <> "" Then
                    Txt_Step5_JobName.Text = Txt_Step1_Name.Text
                    Panel1.Visible = False
                    Panel2.Visible = True
                    Panel3.Visible = False
                    Panel4.Visible = False
                    Panel5.Visible = False
                    BTN_Back.Visible = True

                End If

            Case "Panel2" ' step2
                ' A type must be chosen and its value must be non-empty; GetSource also caches
                ' SrcVal, which SourceDetails then copies into the summary, so this call order
                ' matters.
                If SrcPanel <> "" Then
                    If GetSource() <> "" Then
                        SourceDetails()
                        Panel1.Visible = False
                        Panel2.Visible = False
                        Panel3.Visible = True
                        Panel4.Visible = False
                        Panel5.Visible = False
                    End If
                End If

            Case "Panel3" ' step3
                If DesPanel <> "" Then
                    If GetDes() <> "" Then
                        ' A network-folder destination must begin with two backslashes, for
                        ' example "\\server\share"; "server\share" is rejected with a message and
                        ' the wizard stays on step 3.
                        If DesPanel = "DesNFPanel" Then
                            If Mid(GetDes, 1, 2) <> "\\" Then
                                Lbl_Message.Text = "Invalid destination format."
                                Exit Sub
                            End If
                        End If
                        ' Runs after GetDes so that DesVal already holds the value just checked.
                        DesDetails()
                        Panel1.Visible = False
                        Panel2.Visible = False
                        Panel3.Visible = False
                        Panel4.Visible = True
                        Panel5.Visible = False
                    End If
                End If

            Case "Panel4" ' step4
                ' GetSTime always contains ":00", so only an empty date or no chosen occurrence
                ' can stop this step; each getter is called again below to fill the summary.
                If GetDate() <> "" Then
                    If GetSTime() <> "" Then
                        If GetOccur() <> "" Then
                            Txt_Step5_Occur.Text = GetOccur()
                            Txt_Step5_STDate.Text = GetDate()
                            Txt_Step5_STTime.Text = GetSTime()
                            Panel1.Visible = False
                            Panel2.Visible = False
                            Panel3.Visible = False
                            Panel4.Visible = False
                            Panel5.Visible = True
                            ' The caption changes to Save, and the next click reaches the Panel5
                            ' case.
                            BTN_Next.Text = "Save"
                        End If
                    End If
                End If
            Case "Panel5"
                ' AddJob can block here while it waits for the job file; the buttons are then
                ' hidden, Cancel becomes Close and the countdown starts.
                AddJob()
                Lbl_Message.Text = "New Job Added!"
                BTN_Next.Visible = False
                BTN_Back.Visible = False
                BTN_Cancel.Text = "Close"
                Timer1.Start()
        End Select

    End Sub

    Private Sub BTN_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Back.Click
        If Panel1.Visible Then PanelOpen = "Panel1"
        If Panel2.Visible Then PanelOpen = "Panel2"
        If Panel3.Visible Then PanelOpen = "Panel3"
        If Panel4.Visible Then PanelOpen = "Panel4"
        If Panel5.Visible Then PanelOpen = "Panel5"

        ' Panel1 has no case because Back is hidden there; entered values, SrcPanel and DesPanel
        ' are kept, so moving forward again reuses them.
        Select Case PanelOpen
            Case "Panel2"
                Panel1.Visible = True
                Panel2.Visible = False
                Panel3.Visible = False
                Panel4.Visible = False
                Panel5.Visible = False
                BTN_Back.Visible = False
            Case "Panel3"
                Panel1.Visible = False
                Panel2.Visible = True
                Panel3.Visible = False
                Panel4.Visible = False
                Panel5.Visible = False
            Case "Panel4"
                Panel1.Visible = False
                Panel2.Visible = False
                Panel3.Visible = True
                Panel4.Visible = False
                Panel5.Visible = False
            Case "Panel5"
                Panel1.Visible = False
                Panel2.Visible = False
                Panel3.Visible = False
                Panel4.Visible = True
                Panel5.Visible = False
                ' Puts back the Next caption that step 4 replaced with Save.
                BTN_Next.Text = "Next"
        End Select

    End Sub

    'Cancel
    Private Sub BTN_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Cancel.Click
        ' Closing triggers FormClosed, which calls Clear.
        counter = 0
        Me.Close()
    End Sub

    'STEP 2
    'BROWSE SELECT
    Private Sub BTN_Step2_LF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Step2_LF.Click
        Panel2_LFPanel.Visible = True
        Panel2_FilePanel.Visible = False
        Panel2_VMPanel.Visible = False
        ' Tells GetSource to read Txt_Step2_LFPath and SourceDetails to label the source "Local
        ' Folder".
        SrcPanel = "SrcLFPanel"
        Lbl_Message.Text = ""
    End Sub

    Private Sub BTN_Step2_LFBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Step2_LFBrowse.Click
        Dim objBrowser As New FolderBrowserDialog
        If objBrowser.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The path is replaced only on OK; cancelling the dialog keeps the current text.
            Txt_Step2_LFPath.Text = objBrowser.SelectedPath
        End If
    End Sub

    Private Sub BTN_Step2_File_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Step2_File.Click
        Panel2_LFPanel.Visible = False
        Panel2_FilePanel.Visible = True
        Panel2_VMPanel.Visible = False
        SrcPanel = "SrcFilePanel"
        Lbl_Message.Text = ""
    End Sub

    Private Sub BTN_Step2_NF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Step2_NF.Click
        Panel2_LFPanel.Visible = False
        Panel2_FilePanel.Visible = False
        Panel2_VMPanel.Visible = True
        ' This choice shows Panel2_VMPanel, and GetSource then reads Txt_Step2_NFPath.
        SrcPanel = "SrcNFPanel"
        Lbl_Message.Text = ""
    End Sub

    Public Function GetSource() As String
        ' The Ifs are independent and at most one matches; with no type chosen, SrcVal keeps its
        ' value, which Clear sets to "".
        If SrcPanel = "SrcLFPanel" Then
            SrcVal = Txt_Step2_LFPath.Text
        End If

        If SrcPanel = "SrcFilePanel" Then
            SrcVal = Txt_Step2_FilePath.Text
        End If

        If SrcPanel = "SrcNFPanel" Then
            SrcVal = Txt_Step2_NFPath.Text
        End If
        Return SrcVal
    End Function

    Public Sub SourceDetails()
        ' Only the source path reaches the saved record; the type label is shown in the summary
        ' but AddJob does not write it.
        Select Case SrcPanel
            Case "SrcLFPanel"
                Txt_Step5_SrcType.Text = "Local Folder"
                Txt_Step5_Src.Text = SrcVal
            Case "SrcFilePanel"
                Txt_Step5_SrcType.Text = "File"
                Txt_Step5_Src.Text = SrcVal
            Case "SrcNFPanel"
                Txt_Step5_SrcType.Text = "Network Folder"
                Txt_Step5_Src.Text = SrcVal
        End Select
    End Sub

    'STEP 3
    'BROWSE SELECT
    Private Sub BTN_Step3_LF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Step3_LF.Click
        Panel3_LFPanel.Visible = True
        Panel3_NFPanel.Visible = False
        Panel3_RSPanel.Visible = False
        Panel3_RDPanel.Visible = False
        DesPanel = "DesLFPanel"
        Lbl_Message.Text = ""
    End Sub

    Private Sub BTN_Step3_LFBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Step3_LFBrowse.Click
        Dim objBrowser As New FolderBrowserDialog
        If objBrowser.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Txt_Step3_LFPath.Text = objBrowser.SelectedPath
        End If
    End Sub

    Private Sub BTN_Step3_NF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Step3_NF.Click
        Panel3_LFPanel.Visible = False
        Panel3_NFPanel.Visible = True
        Panel3_RSPanel.Visible = False
        Panel3_RDPanel.Visible = False
        DesPanel = "DesNFPanel"
        Lbl_Message.Text = ""
    End Sub

    Private Sub BTN_Step3_RS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Step3_RS.Click
        Panel3_LFPanel.Visible = False
        Panel3_NFPanel.Visible = False
        Panel3_RSPanel.Visible = True
        Panel3_RDPanel.Visible = False
        DesPanel = "DesRSPanel"
        Lbl_Message.Text = ""
    End Sub

    Private Sub BTN_Step3_ED_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Step3_ED.Click
        'Populate USB Drives
        Panel3_LFPanel.Visible = False
        Panel3_NFPanel.Visible = False
        Panel3_RSPanel.Visible = False
        Panel3_RDPanel.Visible = True
        ' DesPanel is set even when no removable drive is found; GetDes then returns "" because
        ' the drive list is empty.
        DesPanel = "DesRDPanel"

        Try
            ' The drive list is rebuilt on each click, so drives plugged in since the last click
            ' appear.
            CB_Step3_RDDrive.Items.Clear()
            Dim driveVariable As IO.DriveInfo
            For Each driveVariable In My.Computer.FileSystem.Drives
                If driveVariable.DriveType = IO.DriveType.Removable Then
                    ' The floppy root "A:\" is left out even when it reports as removable.
                    If driveVariable.Name.ToString = "A:\" Then
                        'dont add
                    Else
                        CB_Step3_RDDrive.Items.Add(driveVariable.Name.ToString)
                    End If
                End If
            Next

            ' Only a message is shown; the panel stays open, and Next is blocked until a drive
            ' appears.
            If CB_Step3_RDDrive.Items.Count = 0 Then
                Lbl_Message.Text = "No Removable Storage Found!"
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub CB_Step3_RDDrive_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Step3_RDDrive.SelectedIndexChanged
        Try
            ' With nothing selected, or a drive that cannot be read, the exception is caught and
            ' the folder list is left as it was; only top-level folders of the drive are listed.
            Dim driveSelected As String = CB_Step3_RDDrive.SelectedItem.ToString
            Dim DirInfo As New IO.DirectoryInfo(driveSelected)
            Dim DirInfoSub As IO.DirectoryInfo() = DirInfo.GetDirectories
            CB_Step3_RDFolder.Items.Clear()
            For Each diSub_Loopvariable As IO.DirectoryInfo In DirInfoSub
                CB_Step3_RDFolder.Items.Add(diSub_Loopvariable)
            Next

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Chk_Step3_RDNewFolder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Step3_RDNewFolder.CheckedChanged
        ' The check box switches between choosing an existing folder and typing a new one;
        ' unchecking it also clears the typed name.
        If Chk_Step3_RDNewFolder.CheckState = CheckState.Checked Then
            CB_Step3_RDFolder.Enabled = False
            Txt_Step3_RDNewFolder.Enabled = True
        Else
            CB_Step3_RDFolder.Enabled = True
            Txt_Step3_RDNewFolder.Enabled = False
            Txt_Step3_RDNewFolder.Text = ""
        End If
    End Sub

    Public Function GetDes() As String
        ' Each branch refreshes DesVal only for its own type.
        If DesPanel = "DesLFPanel" Then
            DesVal = Txt_Step3_LFPath.Text
        End If

        If DesPanel = "DesNFPanel" Then
            DesVal = Txt_Step3_NFPath.Text
            ' The domain and user are joined with a backslash, for example "CORP" and "backup"
            ' give "CORP\backup"; an empty domain gives "\backup".
            RsyncUN = Txt_Step3_NFDomain.Text & "\" & Txt_Step3_NFUser.Text
            ' The password is stored only in the form returned by Crypto.Encrypt with UniqueKey,
            ' and that value goes into the record.
            RsyncPW = Crypto.Encrypt(Txt_Step3_NFPW.Text, DalneNex.UniqueKey)
        End If

        If DesPanel = "DesRSPanel" Then
            ' If any of the four rsync fields is empty, DesVal becomes "", which blocks Next on
            ' step 3.
            If Txt_Step3_RSHost.Text = "" Or Txt_Step3_RSDir.Text = "" Or Txt_Step3_RSUN.Text = "" Or Txt_Step3_RSPW.Text = "" Then
                DesVal = ""
            Else
                ' Host and directory are joined with a backslash, for example "nas01" and
                ' "backups" give "nas01\backups".
                DesVal = Txt_Step3_RSHost.Text & "\" & Txt_Step3_RSDir.Text
                RsyncUN = Txt_Step3_RSUN.Text
                RsyncPW = Crypto.Encrypt(Txt_Step3_RSPW.Text, DalneNex.UniqueKey)
            End If
        End If

        If DesPanel = "DesRDPanel" Then
            ' No drives listed or none selected gives an empty destination.
            If CB_Step3_RDDrive.Items.Count = 0 OrElse CB_Step3_RDDrive.SelectedItem Is Nothing Then
                DesVal = ""
            ElseIf Chk_Step3_RDNewFolder.CheckState = CheckState.Checked Then
                ' Drive names end in a backslash, so "E:\" and "Jobs" give "E:\Jobs"; an empty new
                ' folder name gives just "E:\". AddJob creates this folder if it does not exist.
                DesVal = CB_Step3_RDDrive.SelectedItem.ToString & Txt_Step3_RDNewFolder.Text
            ElseIf CB_Step3_RDFolder.SelectedItem Is Nothing Then
                DesVal = ""
            Else
                DesVal = CB_Step3_RDDrive.SelectedItem.ToString & CB_Step3_RDFolder.SelectedItem.ToString
            End If
        End If

        Return DesVal
    End Function

    Public Sub DesDetails()
        ' Unlike the source label, the destination label is saved, and AddJob checks for the exact
        ' text "Removable Storage" to decide whether to create the folder.
        Select Case DesPanel
            Case "DesLFPanel"
                Txt_Step5_DesType.Text = "Local Folder"
                Txt_Step5_Des.Text = DesVal
            Case "DesNFPanel"
                Txt_Step5_DesType.Text = "Network Folder"
                Txt_Step5_Des.Text = DesVal
            Case "DesRSPanel"
                Txt_Step5_DesType.Text = "Rsync Server"
                Txt_Step5_Des.Text = DesVal
            Case "DesRDPanel"
                Txt_Step5_DesType.Text = "Removable Storage"
                Txt_Step5_Des.Text = DesVal
        End Select
    End Sub

    'STEP 4
    Private Sub BTN_Step4_Cal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Step4_Cal.Click
        DTPicker_Step4.Focus()
        ' F4 opens the drop-down calendar of the focused DateTimePicker; picking a date fires
        ' ValueChanged, which fills the three text boxes.
        SendKeys.Send("{F4}")
    End Sub

    Private Sub Txt_Step4_DD_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Step4_DD.KeyPress
        ' allow numeric only, and Backspace
        If (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
    End Sub

    Private Sub Txt_Step4_MM_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Step4_MM.KeyPress
        ' allow numeric only, and Backspace
        If (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
    End Sub

    Private Sub Txt_Step4_YYYY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Step4_YYYY.KeyPress
        ' allow numeric only, and Backspace
        If (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
    End Sub

    Private Sub DTPicker_Step4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DTPicker_Step4.ValueChanged
        ' Values are zero-padded, so day 7 becomes "07" and month 3 becomes "03"; typed values are
        ' not padded.
        Txt_Step4_DD.Text = DTPicker_Step4.Value.Date.Day.ToString("D2")
        Txt_Step4_MM.Text = DTPicker_Step4.Value.Date.Month.ToString("D2")
        Txt_Step4_YYYY.Text = DTPicker_Step4.Value.Date.Year.ToString("D4")
    End Sub

    Public Function GetOccur() As String
        Dim Val As String
        Val = ""
        ' The checks run in order and the last checked button wins; if none is checked, "" is
        ' returned and step 4 is blocked.
        If RB_Step4_Hourly.Checked = True Then
            Val = "Hourly"
        End If
        If RB_Step4_Daily.Checked = True Then
            Val = "Daily"
        End If
        If RB_Step4_Weekly.Checked = True Then
            Val = "Weekly"
        End If
        If RB_Step4_Monthly.Checked = True Then
            Val = "Monthly"
        End If
        Return Val
    End Function

    Public Function GetDate() As String
        Dim Val As String = ""
        ' Any empty box gives ""; otherwise the parts are joined day first with slashes, so "07",
        ' "03" and the year give "07/03/" followed by the year.
        If Txt_Step4_DD.Text = "" Or Txt_Step4_MM.Text = "" Or Txt_Step4_YYYY.Text = "" Then
            Val = ""
        Else
            Val = Txt_Step4_DD.Text & "/" & Txt_Step4_MM.Text & "/" & Txt_Step4_YYYY.Text
        End If
        Return Val
    End Function

    Public Function GetSTime() As String
        Dim Val As String
        ' The seconds are fixed at ":00", so the result is never empty.
        Val = CB_Step4_hh.SelectedItem.ToString & ":" & CB_Step4_mm.SelectedItem.ToString & ":00"
        Return Val
    End Function

    'STEP 5
    'ADD JOB
    Public Sub AddJob()

        Dim FileText As FileStream
        Dim ProcessFlag As Boolean = True

        ' This waits until an existing job list can be opened, retrying every 2 seconds. The stream is
        ' closed at once because it only probes the file. The loop runs on the UI thread, so the
        ' form does not respond while it retries.
        While ProcessFlag And IO.File.Exists(DalneNex.txtDB)
            Try
                FileText = New FileStream(DalneNex.txtDB, FileMode.Open)
                ProcessFlag = False
                FileText.Close()

            Catch ex As Exception
                System.Threading.Thread.Sleep(2000)
            End Try
        End While

        Dim _Name, _STime, _SDate, _Source, _Des, _Occur, _CurStat, _LastRunStat, _DesType As String
        Dim _RsyncUN, _RsyncPW, _Duration, _Completion, _RsyncCom, _JobStatus, _VHDOpt As String
        Dim _StatMonitor As String
        Dim _VSS As String
        Dim newrecord As String
        Dim tF As StreamWriter
        Dim tF2 As StreamWriter

        'modified start time option
        Dim _hh As String
        Dim _mm As String
        Dim _ss As String

        ' The start time is read again from the combo boxes rather than from the summary, and is
        ' then adjusted below.
        _hh = CB_Step4_hh.SelectedItem.ToString
        _mm = CB_Step4_mm.SelectedItem.ToString
        _ss = "00"

        Try
            Dim DTList As Integer
            ' The chosen minute is moved away from the start minute of every other enabled job, so
            ' that no two start within five minutes of each other.
            DTList = DalneNex.DTable.Rows.Count
            If DTList > 0 Then

                Dim _Pass As Integer
                Dim _Time As String
                ' Twelve passes let a minute that was moved onto another job's slot be checked and
                ' moved again.
                For _Pass = 1 To 12
                    For _Row As Integer = 0 To DTList - 1
                        ' Characters 4 and 5 of an "hh:mm:ss" start time are the minutes; column 2
                        ' is the third field of the record, the start time written below.
                        _Time = Mid(DalneNex.DTable.Rows(_Row).Item(2).ToString, 4, 2)
                        If JobID <> DalneNex.DTable.Rows(_Row).Item(0).ToString Then
                            If DalneNex.DTable.Rows(_Row).Item(13).ToString <> "Disabled" Then
                                ' Only minutes are compared and hours are ignored; for example, a
                                ' chosen minute of 02 against an existing 00 differs by 2, so it
                                ' is moved.
                                If Math.Abs(CInt(_mm) - CInt(_Time)) < 5 Then
                                    Dim _i As Integer
                                    ' The new minute is five after the other job's minute, not
                                    ' after the chosen one: existing 00 gives "05".
                                    _i = CInt(_Time) + 5
                                    _mm = _i.ToString("D2")
                                    ' Overflow rolls into the next hour: existing minute 58 gives
                                    ' 63, so the minute becomes "03" and hour 23 becomes (23+1)
                                    ' Mod 24 = "00".
                                    If CInt(_mm) > 59 Then
                                        _i = CInt(_mm) - 60
                                        _mm = _i.ToString("D2")
                                        _i = (CInt(_hh) + 1) Mod 24
                                        _hh = _i.ToString("D2")
                                    End If
                                End If
                            End If
                        End If
                    Next
                Next
            End If
        Catch ex As Exception

        End Try

        ' The adjusted time overwrites the summary, so the user sees it and _STime below picks it
        ' up.
        Txt_Step5_STTime.Text = _hh & ":" & _mm & ":" & _ss

        _Name = Txt_Step5_JobName.Text
        _STime = Txt_Step5_STTime.Text
        _SDate = Txt_Step5_STDate.Text
        _Source = Txt_Step5_Src.Text
        _Des = Txt_Step5_Des.Text
        _Occur = Txt_Step5_Occur.Text
        ' A new job always starts Idle and Enabled, with no last-run result, duration or
        ' completion.
        _CurStat = "Idle"
        _LastRunStat = "NA"
        _DesType = Txt_Step5_DesType.Text
        _RsyncUN = RsyncUN
        _RsyncPW = RsyncPW
        _Duration = ""
        _JobStatus = "Enabled"
        _Completion = ""
        _StatMonitor = "False"
        _VSS = "MicrosoftVSS"
        _RsyncCom = ""
        _VHDOpt = ""

        Try
            'CREATE FOLDER IF NOT EXISTS - RDRIVE
            If _DesType = "Removable Storage" Then
                ' If the removable-storage folder cannot be created, the error is ignored and the
                ' record is still written.
                If IO.Directory.Exists(_Des) = False Then
                    IO.Directory.CreateDirectory(_Des)
                End If
            End If
        Catch ex As Exception

        End Try

        'save to db
        newrecord = JobID & "|" & _Name & "|" & _STime & "|" & _SDate & "|" & _Source & "|" & _Des & "|" & _Occur & "|" & _CurStat & "|" & _LastRunStat & "|" & _DesType & "|" & _RsyncUN & "|" & _RsyncPW & "|" & _Duration & "|" & _JobStatus & "|" & _Completion & "|" & _StatMonitor & "|" & _VSS & "|" & _RsyncCom & "|" & _VHDOpt

        ' The record has 19 pipe-separated fields, with the ID at index 0, the start time at index
        ' 2 and the status at index 13, which the time spreading above reads; the file is appended
        ' to if present and created if not.
        If IO.File.Exists(DalneNex.txtDB) Then
            tF = New StreamWriter(DalneNex.txtDB, True)
            tF.WriteLine(newrecord)
            tF.Close()
        Else
            tF2 = New StreamWriter(DalneNex.txtDB, False)
            tF2.WriteLine(newrecord)
            tF2.Close()
        End If

        Lbl_Message.Text = "Backup entry created successfully"

        ' The whole table is rebuilt from the file by splitting on "|", rebound to the jobs grid,
        ' and the dashboard timer is started so the new job shows.
        DalneNex.DTable = DataMgr.TxtToDataTable(DalneNex.txtDB, "|"c)
        DalneNex.DBGrid_Jobs.DataSource = DalneNex.DTable
        DalneNex.TimerDashBoard.Start()
    End Sub

    'TIMER FOR 5SEC
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Ticks with counter 0 to 4 show 5 down to 1 seconds, and the sixth tick closes the form.
        If counter = 5 Then
            Timer1.Stop()
            counter = 0
            Me.Close()
        Else
            Lbl_Counter.Text = "Closing in " & 5 - counter & " seconds.." 'times 2 if timer interval is 500ms
            counter = counter + 1
        End If
    End Sub

    'STEP 2
    'BROWSE FILE SOURCE
    Private Sub BTN_Step2_FileBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Step2_FileBrowse.Click
        Dim objBrowser As New OpenFileDialog
        If objBrowser.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Txt_Step2_FilePath.Text = objBrowser.FileName
        End If
    End Sub
End Class
