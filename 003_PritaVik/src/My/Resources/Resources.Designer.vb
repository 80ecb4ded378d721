Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Class zh_Hans

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("PritaVik.zh-Hans", GetType(zh_Hans).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Public Shared ReadOnly Property Backup() As String
            Get
                Return ResourceManager.GetString("Backup", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Backup_Delete() As String
            Get
                Return ResourceManager.GetString("Backup_Delete", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Backup_Disable() As String
            Get
                Return ResourceManager.GetString("Backup_Disable", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Backup_Enable() As String
            Get
                Return ResourceManager.GetString("Backup_Enable", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Backup_New() As String
            Get
                Return ResourceManager.GetString("Backup_New", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Backup_Properties() As String
            Get
                Return ResourceManager.GetString("Backup_Properties", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Backup_RunNow() As String
            Get
                Return ResourceManager.GetString("Backup_RunNow", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Backup_View() As String
            Get
                Return ResourceManager.GetString("Backup_View", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Browse() As String
            Get
                Return ResourceManager.GetString("Browse", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Cancel() As String
            Get
                Return ResourceManager.GetString("Cancel", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Change() As String
            Get
                Return ResourceManager.GetString("Change", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Close() As String
            Get
                Return ResourceManager.GetString("Close", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Dash_Loading() As String
            Get
                Return ResourceManager.GetString("Dash_Loading", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Dash_Refresh() As String
            Get
                Return ResourceManager.GetString("Dash_Refresh", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Dashboard() As String
            Get
                Return ResourceManager.GetString("Dashboard", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Dates() As String
            Get
                Return ResourceManager.GetString("Dates", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Defaults() As String
            Get
                Return ResourceManager.GetString("Defaults", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Des_Create() As String
            Get
                Return ResourceManager.GetString("Des_Create", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Destination() As String
            Get
                Return ResourceManager.GetString("Destination", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Destination_Type() As String
            Get
                Return ResourceManager.GetString("Destination_Type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DisNotification() As String
            Get
                Return ResourceManager.GetString("DisNotification", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Email_Recipient() As String
            Get
                Return ResourceManager.GetString("Email_Recipient", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Email_Sender() As String
            Get
                Return ResourceManager.GetString("Email_Sender", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Email_ServAuth() As String
            Get
                Return ResourceManager.GetString("Email_ServAuth", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property EnNotification() As String
            Get
                Return ResourceManager.GetString("EnNotification", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Filename() As String
            Get
                Return ResourceManager.GetString("Filename", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property JobName() As String
            Get
                Return ResourceManager.GetString("JobName", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Logs() As String
            Get
                Return ResourceManager.GetString("Logs", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Logs_ApplyFltr() As String
            Get
                Return ResourceManager.GetString("Logs_ApplyFltr", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Logs_ClearFltr() As String
            Get
                Return ResourceManager.GetString("Logs_ClearFltr", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Logs_FltrDate() As String
            Get
                Return ResourceManager.GetString("Logs_FltrDate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Logs_FltrJobID() As String
            Get
                Return ResourceManager.GetString("Logs_FltrJobID", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Logs_FltrResult() As String
            Get
                Return ResourceManager.GetString("Logs_FltrResult", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Logs_Open() As String
            Get
                Return ResourceManager.GetString("Logs_Open", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Menu_File() As String
            Get
                Return ResourceManager.GetString("Menu_File", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Menu_Help() As String
            Get
                Return ResourceManager.GetString("Menu_Help", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NewBackup() As String
            Get
                Return ResourceManager.GetString("NewBackup", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NewJobWiz() As String
            Get
                Return ResourceManager.GetString("NewJobWiz", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NewJobWiz_Back() As String
            Get
                Return ResourceManager.GetString("NewJobWiz_Back", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NewJobWiz_Detail() As String
            Get
                Return ResourceManager.GetString("NewJobWiz_Detail", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NewJobWiz_Directory() As String
            Get
                Return ResourceManager.GetString("NewJobWiz_Directory", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NewJobWiz_Folder() As String
            Get
                Return ResourceManager.GetString("NewJobWiz_Folder", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NewJobWiz_Host() As String
            Get
                Return ResourceManager.GetString("NewJobWiz_Host", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NewJobWiz_NewFolder() As String
            Get
                Return ResourceManager.GetString("NewJobWiz_NewFolder", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NewJobWiz_Next() As String
            Get
                Return ResourceManager.GetString("NewJobWiz_Next", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NewJobWiz_Path() As String
            Get
                Return ResourceManager.GetString("NewJobWiz_Path", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NewJobWiz_Step1() As String
            Get
                Return ResourceManager.GetString("NewJobWiz_Step1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NewJobWiz_Step2() As String
            Get
                Return ResourceManager.GetString("NewJobWiz_Step2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NewJobWiz_Step3() As String
            Get
                Return ResourceManager.GetString("NewJobWiz_Step3", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NewJobWiz_Step4() As String
            Get
                Return ResourceManager.GetString("NewJobWiz_Step4", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NewJobWiz_Step5() As String
            Get
                Return ResourceManager.GetString("NewJobWiz_Step5", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NewJobWiz_Type() As String
            Get
                Return ResourceManager.GetString("NewJobWiz_Type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property None() As String
            Get
                Return ResourceManager.GetString("None", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Notification() As String
            Get
                Return ResourceManager.GetString("Notification", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Occurrence() As String
            Get
                Return ResourceManager.GetString("Occurrence", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property OK() As String
            Get
                Return ResourceManager.GetString("OK", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Password() As String
            Get
                Return ResourceManager.GetString("Password", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Prop_AddOptions() As String
            Get
                Return ResourceManager.GetString("Prop_AddOptions", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Prop_ApplyChanges() As String
            Get
                Return ResourceManager.GetString("Prop_ApplyChanges", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Prop_IncG() As String
            Get
                Return ResourceManager.GetString("Prop_IncG", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Prop_IncO() As String
            Get
                Return ResourceManager.GetString("Prop_IncO", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Prop_IncP() As String
            Get
                Return ResourceManager.GetString("Prop_IncP", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Prop_Others() As String
            Get
                Return ResourceManager.GetString("Prop_Others", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Prop_Summary() As String
            Get
                Return ResourceManager.GetString("Prop_Summary", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Restore() As String
            Get
                Return ResourceManager.GetString("Restore", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Save() As String
            Get
                Return ResourceManager.GetString("Save", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Schedule() As String
            Get
                Return ResourceManager.GetString("Schedule", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Set_AppPass() As String
            Get
                Return ResourceManager.GetString("Set_AppPass", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Set_BackupAll() As String
            Get
                Return ResourceManager.GetString("Set_BackupAll", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Set_BackupAndRestore() As String
            Get
                Return ResourceManager.GetString("Set_BackupAndRestore", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Set_BackupSelected() As String
            Get
                Return ResourceManager.GetString("Set_BackupSelected", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Set_EmailNotification() As String
            Get
                Return ResourceManager.GetString("Set_EmailNotification", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Set_EnAppPass() As String
            Get
                Return ResourceManager.GetString("Set_EnAppPass", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Set_Language() As String
            Get
                Return ResourceManager.GetString("Set_Language", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Set_License() As String
            Get
                Return ResourceManager.GetString("Set_License", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Set_LicenseDeactivate() As String
            Get
                Return ResourceManager.GetString("Set_LicenseDeactivate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Set_NewPassword() As String
            Get
                Return ResourceManager.GetString("Set_NewPassword", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Set_ServCred() As String
            Get
                Return ResourceManager.GetString("Set_ServCred", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Set_Status() As String
            Get
                Return ResourceManager.GetString("Set_Status", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Set_VerifyPassword() As String
            Get
                Return ResourceManager.GetString("Set_VerifyPassword", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Settings() As String
            Get
                Return ResourceManager.GetString("Settings", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Source() As String
            Get
                Return ResourceManager.GetString("Source", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Source_Type() As String
            Get
                Return ResourceManager.GetString("Source_Type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StartDate() As String
            Get
                Return ResourceManager.GetString("StartDate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StartTime() As String
            Get
                Return ResourceManager.GetString("StartTime", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Test() As String
            Get
                Return ResourceManager.GetString("Test", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Times() As String
            Get
                Return ResourceManager.GetString("Times", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Username() As String
            Get
                Return ResourceManager.GetString("Username", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ViewLogs() As String
            Get
                Return ResourceManager.GetString("ViewLogs", resourceCulture)
            End Get
        End Property
    End Class

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Class zh_Hant

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("PritaVik.zh-Hant", GetType(zh_Hant).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Public Shared ReadOnly Property Backup() As String
            Get
                Return ResourceManager.GetString("Backup", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Backup_Delete() As String
            Get
                Return ResourceManager.GetString("Backup_Delete", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Backup_Disable() As String
            Get
                Return ResourceManager.GetString("Backup_Disable", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Backup_Enable() As String
            Get
                Return ResourceManager.GetString("Backup_Enable", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Backup_New() As String
            Get
                Return ResourceManager.GetString("Backup_New", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Backup_Properties() As String
            Get
                Return ResourceManager.GetString("Backup_Properties", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Backup_RunNow() As String
            Get
                Return ResourceManager.GetString("Backup_RunNow", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Backup_View() As String
            Get
                Return ResourceManager.GetString("Backup_View", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Browse() As String
            Get
                Return ResourceManager.GetString("Browse", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Cancel() As String
            Get
                Return ResourceManager.GetString("Cancel", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Change() As String
            Get
                Return ResourceManager.GetString("Change", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Close() As String
            Get
                Return ResourceManager.GetString("Close", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Dash_Loading() As String
            Get
                Return ResourceManager.GetString("Dash_Loading", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Dash_Refresh() As String
            Get
                Return ResourceManager.GetString("Dash_Refresh", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Dashboard() As String
            Get
                Return ResourceManager.GetString("Dashboard", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Dates() As String
            Get
                Return ResourceManager.GetString("Dates", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Defaults() As String
            Get
                Return ResourceManager.GetString("Defaults", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Des_Create() As String
            Get
                Return ResourceManager.GetString("Des_Create", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Destination() As String
            Get
                Return ResourceManager.GetString("Destination", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Destination_Type() As String
            Get
                Return ResourceManager.GetString("Destination_Type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DisNotification() As String
            Get
                Return ResourceManager.GetString("DisNotification", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Email_Recipient() As String
            Get
                Return ResourceManager.GetString("Email_Recipient", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Email_Sender() As String
            Get
                Return ResourceManager.GetString("Email_Sender", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Email_ServAuth() As String
            Get
                Return ResourceManager.GetString("Email_ServAuth", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property EnNotification() As String
            Get
                Return ResourceManager.GetString("EnNotification", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Filename() As String
            Get
                Return ResourceManager.GetString("Filename", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property JobName() As String
            Get
                Return ResourceManager.GetString("JobName", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Logs() As String
            Get
                Return ResourceManager.GetString("Logs", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Logs_ApplyFltr() As String
            Get
                Return ResourceManager.GetString("Logs_ApplyFltr", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Logs_ClearFltr() As String
            Get
                Return ResourceManager.GetString("Logs_ClearFltr", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Logs_FltrDate() As String
            Get
                Return ResourceManager.GetString("Logs_FltrDate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Logs_FltrJobID() As String
            Get
                Return ResourceManager.GetString("Logs_FltrJobID", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Logs_FltrResult() As String
            Get
                Return ResourceManager.GetString("Logs_FltrResult", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Logs_Open() As String
            Get
                Return ResourceManager.GetString("Logs_Open", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Menu_File() As String
            Get
                Return ResourceManager.GetString("Menu_File", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Menu_Help() As String
            Get
                Return ResourceManager.GetString("Menu_Help", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NewBackup() As String
            Get
                Return ResourceManager.GetString("NewBackup", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NewJobWiz() As String
            Get
                Return ResourceManager.GetString("NewJobWiz", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NewJobWiz_Back() As String
            Get
                Return ResourceManager.GetString("NewJobWiz_Back", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NewJobWiz_Detail() As String
            Get
                Return ResourceManager.GetString("NewJobWiz_Detail", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NewJobWiz_Directory() As String
            Get
                Return ResourceManager.GetString("NewJobWiz_Directory", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NewJobWiz_Folder() As String
            Get
                Return ResourceManager.GetString("NewJobWiz_Folder", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NewJobWiz_Host() As String
            Get
                Return ResourceManager.GetString("NewJobWiz_Host", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NewJobWiz_NewFolder() As String
            Get
                Return ResourceManager.GetString("NewJobWiz_NewFolder", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NewJobWiz_Next() As String
            Get
                Return ResourceManager.GetString("NewJobWiz_Next", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NewJobWiz_Path() As String
            Get
                Return ResourceManager.GetString("NewJobWiz_Path", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NewJobWiz_Step1() As String
            Get
                Return ResourceManager.GetString("NewJobWiz_Step1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NewJobWiz_Step2() As String
            Get
                Return ResourceManager.GetString("NewJobWiz_Step2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NewJobWiz_Step3() As String
            Get
                Return ResourceManager.GetString("NewJobWiz_Step3", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NewJobWiz_Step4() As String
            Get
                Return ResourceManager.GetString("NewJobWiz_Step4", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NewJobWiz_Step5() As String
            Get
                Return ResourceManager.GetString("NewJobWiz_Step5", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NewJobWiz_Type() As String
            Get
                Return ResourceManager.GetString("NewJobWiz_Type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property None() As String
            Get
                Return ResourceManager.GetString("None", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Notification() As String
            Get
                Return ResourceManager.GetString("Notification", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Occurrence() As String
            Get
                Return ResourceManager.GetString("Occurrence", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property OK() As String
            Get
                Return ResourceManager.GetString("OK", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Password() As String
            Get
                Return ResourceManager.GetString("Password", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Prop_AddOptions() As String
            Get
                Return ResourceManager.GetString("Prop_AddOptions", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Prop_ApplyChanges() As String
            Get
                Return ResourceManager.GetString("Prop_ApplyChanges", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Prop_IncG() As String
            Get
                Return ResourceManager.GetString("Prop_IncG", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Prop_IncO() As String
            Get
                Return ResourceManager.GetString("Prop_IncO", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Prop_IncP() As String
            Get
                Return ResourceManager.GetString("Prop_IncP", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Prop_Others() As String
            Get
                Return ResourceManager.GetString("Prop_Others", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Prop_Summary() As String
            Get
                Return ResourceManager.GetString("Prop_Summary", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Restore() As String
            Get
                Return ResourceManager.GetString("Restore", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Save() As String
            Get
                Return ResourceManager.GetString("Save", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Schedule() As String
            Get
                Return ResourceManager.GetString("Schedule", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Set_AppPass() As String
            Get
                Return ResourceManager.GetString("Set_AppPass", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Set_BackupAll() As String
            Get
                Return ResourceManager.GetString("Set_BackupAll", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Set_BackupAndRestore() As String
            Get
                Return ResourceManager.GetString("Set_BackupAndRestore", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Set_BackupSelected() As String
            Get
                Return ResourceManager.GetString("Set_BackupSelected", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Set_EmailNotification() As String
            Get
                Return ResourceManager.GetString("Set_EmailNotification", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Set_EnAppPass() As String
            Get
                Return ResourceManager.GetString("Set_EnAppPass", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Set_Language() As String
            Get
                Return ResourceManager.GetString("Set_Language", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Set_License() As String
            Get
                Return ResourceManager.GetString("Set_License", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Set_LicenseDeactivate() As String
            Get
                Return ResourceManager.GetString("Set_LicenseDeactivate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Set_NewPassword() As String
            Get
                Return ResourceManager.GetString("Set_NewPassword", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Set_ServCred() As String
            Get
                Return ResourceManager.GetString("Set_ServCred", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Set_Status() As String
            Get
                Return ResourceManager.GetString("Set_Status", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Set_VerifyPassword() As String
            Get
                Return ResourceManager.GetString("Set_VerifyPassword", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Settings() As String
            Get
                Return ResourceManager.GetString("Settings", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Source() As String
            Get
                Return ResourceManager.GetString("Source", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Source_Type() As String
            Get
                Return ResourceManager.GetString("Source_Type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StartDate() As String
            Get
                Return ResourceManager.GetString("StartDate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StartTime() As String
            Get
                Return ResourceManager.GetString("StartTime", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Test() As String
            Get
                Return ResourceManager.GetString("Test", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Times() As String
            Get
                Return ResourceManager.GetString("Times", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Username() As String
            Get
                Return ResourceManager.GetString("Username", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ViewLogs() As String
            Get
                Return ResourceManager.GetString("ViewLogs", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
