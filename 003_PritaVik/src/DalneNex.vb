' Declares a Windows Forms form's controls and the state its other code shares: the menu items,
' Label controls used as buttons, grids, timers and settings controls, plus one job's fields, data
' tables, helper objects, threads and email settings. Field initializers run first in declaration
' order, creating the helpers and reading the log summary. The constructor then calls
' InitializeComponent to build the controls. Dispose releases the designer's component container
' before the base form cleans up.
Imports JalreZa
Imports DataManagement
Imports System.ComponentModel
Imports Search
Imports System.Threading
Imports System.Data.SqlClient
Imports System.Data
Imports Dashboard
Imports System.Windows
Imports System.Security.Cryptography
Imports System.Security


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class DalneNex
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring these menu items WithEvents lets handlers bind to their Click events with Handles
    ''' clauses, and rebinds those handlers whenever the field is reassigned.
    ''' </summary>
    Friend WithEvents ViewLogsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmailNotTSMI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackupAndRestoreTSMI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LicenseTSMI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LanguageTSMI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AppPassTSMI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ServCredTSMI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutDalneNexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckForUpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContactSupportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanelFiller2 As System.Windows.Forms.Panel
    ''' <summary>
    ''' These job and settings actions are Label controls rather than Buttons, so any click
    ''' behaviour comes from event handlers, not from Button semantics such as AcceptButton or
    ''' keyboard activation.
    ''' </summary>
    Friend WithEvents BTN_JobRunNow As System.Windows.Forms.Label
    Friend WithEvents BTN_JobEnable As System.Windows.Forms.Label
    Friend WithEvents BTN_JobDisable As System.Windows.Forms.Label
    Friend WithEvents BTN_JobProp As System.Windows.Forms.Label
    Friend WithEvents BTN_JobDel As System.Windows.Forms.Label
    Friend WithEvents BTN_JobView As System.Windows.Forms.Label
    Friend WithEvents BTN_Set_ServCred As System.Windows.Forms.Label
    Friend WithEvents BTN_Set_License As System.Windows.Forms.Label
    Friend WithEvents BTN_Set_AppPass As System.Windows.Forms.Label
    Friend WithEvents BTN_Set_Language As System.Windows.Forms.Label
    Friend WithEvents BTN_Set_BR As System.Windows.Forms.Label
    Friend WithEvents BTN_Set_DefEmail As System.Windows.Forms.Label
    Friend WithEvents lbl_Set_BackupAndRestore As System.Windows.Forms.Label
    Friend WithEvents lbl_Set_ServiceCredential As System.Windows.Forms.Label
    Friend WithEvents lbl_Set_DefaultEmail As System.Windows.Forms.Label
    Friend WithEvents lbl_Set_AppPass As System.Windows.Forms.Label
    ''' <summary>
    ''' The log filter controls: a filter combo, a date text box, a DateTimePicker with a calendar
    ''' button, and a clear button.
    ''' </summary>
    Friend WithEvents CB_Logs_Filter As System.Windows.Forms.ComboBox
    Friend WithEvents BTN_Log_Calendar As System.Windows.Forms.Button
    Friend WithEvents Txt_Log_Date As System.Windows.Forms.TextBox
    Friend WithEvents DTPicker_LogSort As System.Windows.Forms.DateTimePicker
    Friend WithEvents BTN_Logs_ClearFilter As System.Windows.Forms.Button
    ''' <summary>
    ''' These labels show the server's computer name, manufacturer, model, operating system and
    ''' machine ID.
    ''' </summary>
    Friend WithEvents LBL_Svr_ComName As System.Windows.Forms.Label
    Friend WithEvents LBL_Svr_Manufacturer As System.Windows.Forms.Label
    Friend WithEvents LBL_Svr_Model As System.Windows.Forms.Label
    Friend WithEvents LBL_Svr_OS As System.Windows.Forms.Label
    Friend WithEvents LBL_Svr_MachineID As System.Windows.Forms.Label
    ''' <summary>
    ''' Two dashboard grids, one for existing jobs and one for suggested ones.
    ''' </summary>
    Friend WithEvents DBGrid_Dash_Existing As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' WinForms Timers raise Tick on the UI thread, so their handlers can touch controls directly,
    ''' unlike code on the Thread fields below.
    ''' </summary>
    Friend WithEvents TimerDashBoard As System.Windows.Forms.Timer
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelFiller1 As System.Windows.Forms.Panel
    Friend WithEvents DBGrid_Dash_Suggest As System.Windows.Forms.DataGridView
    Friend WithEvents lbl_Dash_Refresh As System.Windows.Forms.Label
    Friend WithEvents LBL_Loading As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents TimerMessage As System.Windows.Forms.Timer
    Friend WithEvents BTN_NewJobWiz As System.Windows.Forms.Label
    Friend WithEvents PB_AppPass As System.Windows.Forms.PictureBox
    Friend WithEvents PB_ServCred As System.Windows.Forms.PictureBox
    Friend WithEvents PB_License As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Language As System.Windows.Forms.PictureBox
    Friend WithEvents PB_BR As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Email As System.Windows.Forms.PictureBox
    Friend WithEvents Lbl_LicenseTypeValue As System.Windows.Forms.Label
    Friend WithEvents Lbl_LicenseType As System.Windows.Forms.Label
    Friend WithEvents BTN_Set_RemoteAdmin As System.Windows.Forms.Label
    Friend WithEvents Panel_Set_RemoteAdmin As System.Windows.Forms.Panel
    Friend WithEvents PB_RemoteAdmin As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents RemoteAdminTMSI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txt_Set_RA_Cloud As System.Windows.Forms.TextBox
    Friend WithEvents txt_Set_RA_LocalPort As System.Windows.Forms.TextBox
    Friend WithEvents txt_Set_RA_Local As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_RA_Cloud As System.Windows.Forms.Label
    Friend WithEvents Lbl_RA_LocalPort As System.Windows.Forms.Label
    Friend WithEvents Lbl_RA_Local As System.Windows.Forms.Label
    Friend WithEvents BTN_Set_RemoteAdmin_Apply As System.Windows.Forms.Button
    Friend WithEvents RB_Set_RemoteAdmin_Cloud As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Set_RemoteAdmin_Local As System.Windows.Forms.RadioButton
    Friend WithEvents CHK_Set_RemoteAdmin As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_RA_Message As System.Windows.Forms.Label
    ''' <summary>
    ''' TimerBackup works with the TmrBUCtr counter declared below, and TimerMessage with TmrMsgCtr;
    ''' each counter starts at 0.
    ''' </summary>
    Friend WithEvents TimerBackup As System.Windows.Forms.Timer
    Friend WithEvents BTN_JobLimit As System.Windows.Forms.Label
    Friend WithEvents BTN_JobFull As System.Windows.Forms.Label
    Friend WithEvents lbl_RA_Status_Value As System.Windows.Forms.Label
    Friend WithEvents lbl_RA_Status As System.Windows.Forms.Label
    ''' <summary>
    ''' License labels come in pairs: a caption label and a Value label for each of type, expiry and
    ''' days left.
    ''' </summary>
    Friend WithEvents BTN_UpdateCloud As System.Windows.Forms.Label
    Friend WithEvents Lbl_LicenseDaysLeftValue As System.Windows.Forms.Label
    Friend WithEvents Lbl_LicenseExpiryValue As System.Windows.Forms.Label
    Friend WithEvents Lbl_LicenseDaysLeft As System.Windows.Forms.Label
    Friend WithEvents Lbl_LicenseExpiry As System.Windows.Forms.Label

    'Job Tbl
    Public JobID As String
    ''' <summary>
    ''' The current job's values are all held as String, whatever their meaning (dates, durations,
    ''' credentials, options), so any reader must parse them itself. They are Public, so other forms
    ''' can read and set them directly.
    ''' </summary>
    Public JobName As String
    Public JobTime As String
    Public JobDate As String
    Public JobSource As String
    Public JobDes As String
    Public JobSched As String
    Public JobCurStat As String
    Public JobLastRunStat As String
    Public JobDesType As String
    Public JobUserName As String
    Public JobUserPW As String
    Public JobDuration As String
    Public JobStatus As String
    Public JobCompletion As String
    Public JobStatMonitor As String
    Public JobVSS As String
    Public JobRsyncCom As String
    Public JobVHDOpt As String
    Public JobSrcType As String

    ''' <summary>
    ''' The tables and the dataset are only declared, so they stay Nothing until some code assigns
    ''' them; reading them earlier throws NullReferenceException.
    ''' </summary>
    Public DTable As DataTable
    Public DashTable As DataTable
    Public DS As DataSet

    'Variables 
    Public txtDB As String
    Public xmlDB As String
    ''' <summary>
    ''' RIndex starts at 0, which is also a valid first-row index, so on its own it cannot signal
    ''' that no row has been chosen.
    ''' </summary>
    Public RIndex As Integer
    Public UniqueKey As String
    Public LoginRes As String
    ''' <summary>
    ''' Each form instance creates its own data manager, log manager, search and dashboard helpers
    ''' during field initialization, before InitializeComponent runs.
    ''' </summary>
    Private DM As DataManagement.DataMgr = New DataManagement.DataMgr()
    Private LM As LogManager = New LogManager()
    Private Src As Search.Search = New Search.Search()
    Private Dshbrd As Dashboard.Dashboard = New Dashboard.Dashboard
    ''' <summary>
    ''' The four threads are declared but not started. Code running on them must marshal back
    ''' through Invoke before it touches any control on this form.
    ''' </summary>
    Private SrcProgTrd As Threading.Thread
    Private SrcDBTrd As Threading.Thread
    Private SrcSHTrd As Threading.Thread
    Private DBoard As Threading.Thread
    ''' <summary>
    ''' These ListBoxes and the combo box column are created with the form, independent of the
    ''' designer-built control tree.
    ''' </summary>
    Dim ListB1 As New ListBox()
    Dim ListB2 As New ListBox()
    Dim ListB3 As New ListBox()
    Public CBColumn As New DataGridViewComboBoxColumn

    'DalneNex Client
    Private syncClient As New Client
    'Backup Timer Count
    Private TmrBUCtr As Integer = 0
    'email
    Private LogsFolder As String = System.AppDomain.CurrentDomain.BaseDirectory() & "Logs\"
    ''' <summary>
    ''' Field initializers run in declaration order, before the constructor body and
    ''' InitializeComponent. Src and LogsFolder are declared above, so both already hold values when this
    ''' call reads the Logs folder next to the executable. Moving this line above either of them
    ''' would leave Src as Nothing, and construction would fail.
    ''' </summary>
    Private logFileNames As List(Of String) = Src.CreateLogSummary(LogsFolder)
    ''' <summary>
    ''' LogDS is created empty here, so it is never Nothing, even before any log data is loaded.
    ''' </summary>
    Private LogDS As New DataSet
    ''' <summary>
    ''' DefMailID and SMTPPort default to 0 until settings are loaded.
    ''' </summary>
    Private DefMailID As Integer
    ''' <summary>
    ''' The sender, recipient, server and credential strings start as "" rather than Nothing, so
    ''' instance calls such as Trim or Length are safe before settings load.
    ''' </summary>
    Private EmailSender As String = ""
    Private EmailRecipient As String = ""
    Private SMTPServer As String = ""
    Private SMTPPort As Integer
    Private SMTPUserName As String = ""
    Private SMTPPassword As String = ""
    Private temp As String

    ''' <summary>
    ''' BaseDirectory normally ends with a directory separator, so plain concatenation yields the
    ''' path of admin.config beside the executable.
    ''' </summary>
    Dim adminConfig As String = System.AppDomain.CurrentDomain.BaseDirectory() & "admin.config"

    'AutoComplete Counter
    Private TmrMsgCtr As Integer = 0

    ''' <summary>
    ''' When InitializeComponent runs, every field initializer above has already run, including the
    ''' log summary call, so those initializers must not reference any designer control.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form's Dispose still runs if disposing the component
        ' container throws.
        Try
            ' The container is released only when disposing is True, meaning Dispose was called
            ' from code rather than from a finalizer, and only if the designer created one.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
