' Declares a settings dialog form whose controls cover shadow-copy choice, a schedule option,
' email notification, rsync options and network-folder credentials, along with private state for
' one job. Construction builds the controls, and Dispose releases the designer's component
' container before handing off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Properties
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Friend scope lets other code in the same assembly reach these controls. WithEvents lets
    ''' methods attach to them through Handles clauses, and assigning a new control to one of these
    ''' fields moves those handlers to it.
    ''' </summary>
    Friend WithEvents Lbl_ShadowCopy As System.Windows.Forms.Label
    Friend WithEvents RB_AlphaShadowVSS As System.Windows.Forms.RadioButton
    Friend WithEvents RB_MicrosoftVSS As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Sch_Monthly As System.Windows.Forms.RadioButton
    Friend WithEvents Lbl_Message As System.Windows.Forms.Label
    Friend WithEvents TP_Notification As System.Windows.Forms.TabPage
    Friend WithEvents RB_Not_Enable As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Not_Disable As System.Windows.Forms.RadioButton
    Friend WithEvents BTN_Not_TestMail As System.Windows.Forms.Button
    Friend WithEvents BTN_Not_Save As System.Windows.Forms.Button
    Friend WithEvents txt_Not_UN As System.Windows.Forms.TextBox
    Friend WithEvents txt_Not_PW As System.Windows.Forms.TextBox
    Friend WithEvents txt_Not_SMTP As System.Windows.Forms.TextBox
    Friend WithEvents txt_Not_Recipient As System.Windows.Forms.TextBox
    Friend WithEvents txt_Not_Sender As System.Windows.Forms.TextBox
    Friend WithEvents CHK_Not_Auth As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_Not_PW As System.Windows.Forms.Label
    Friend WithEvents lbl_Not_UN As System.Windows.Forms.Label
    Friend WithEvents lbl_Not_SMTP As System.Windows.Forms.Label
    Friend WithEvents lbl_Not_Recipient As System.Windows.Forms.Label
    Friend WithEvents lbl_Not_Sender As System.Windows.Forms.Label
    Friend WithEvents lbl_Email_Message As System.Windows.Forms.Label
    Friend WithEvents BTN_SrcFile_Change As System.Windows.Forms.Button
    Friend WithEvents CHK_Owner As System.Windows.Forms.CheckBox
    Friend WithEvents CHK_Group As System.Windows.Forms.CheckBox
    Friend WithEvents CHK_Permission As System.Windows.Forms.CheckBox
    Friend WithEvents LBL_RsyncCommands As System.Windows.Forms.Label
    Friend WithEvents RB_VSSNone As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Txt_SrcNF_Path As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_DefNF_Path As System.Windows.Forms.Label
    Friend WithEvents Lbl_DefNF_PW As System.Windows.Forms.Label
    Friend WithEvents Lbl_DefNF_User As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DefNF_Domain As System.Windows.Forms.Label
    Friend WithEvents Txt_DesNF_PW As System.Windows.Forms.TextBox
    Friend WithEvents Txt_DesNF_User As System.Windows.Forms.TextBox
    Friend WithEvents Txt_DesNF_Domain As System.Windows.Forms.TextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' This is the only Public field here; the Dim fields below are private, so only Mode can be
    ''' set by code outside the class.
    ''' </summary>
    Public Mode As String 'Summary or Properties
    Dim JobID As String 'Job ID of the job that needs update properties
    Dim SrcPanel As String 'Source panel type
    Dim DesPanel As String 'Destination panel type
    Dim RsyncUN As String 'Username for rsync
    Dim RsyncPW As String 'Password for rsync
    ''' <summary>
    ''' Field initializers run inside the constructor before its body, so each Properties instance
    ''' gets its own DataMgr before InitializeComponent runs.
    ''' </summary>
    Dim DM As New DataManagement.DataMgr  'Constructing a new DataManagement.DataMgr object

    ''' <summary>
    ''' The WithEvents control fields start as Nothing, so any code that uses them belongs after
    ''' this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is still disposed if disposing the container
        ' throws.
        Try
            ' The container is released only on explicit disposal, when disposing is True, and
            ' only if one was assigned. During finalization it is left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
