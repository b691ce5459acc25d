Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("dalreVex.Sync.UI.Resources", GetType(Resources).Assembly)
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
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property Alert_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Alert_16x16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Blank_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Blank_16x16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property box_navy_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("box_navy_16x16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property box_navy_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("box_navy_32x32", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BrowseFolder_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BrowseFolder_16x16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BrowseFolder_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BrowseFolder_32x32", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BrowseSftp_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BrowseSftp_16x16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BrowseSftp_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BrowseSftp_32x32", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Chain0() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Chain0", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Chain1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Chain1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Chain2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Chain2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Chain3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Chain3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Chain4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Chain4", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Chain5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Chain5", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Chain6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Chain6", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Chain7() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Chain7", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Chain8() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Chain8", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Chain9() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Chain9", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Copy_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Copy_32x32", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property dalreVex_118x40() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dalreVex_118x40", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property dalreVex_250x85() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dalreVex_250x85", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Delete_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Delete_16x16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Delete_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Delete_32x32", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DeleteReverse_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DeleteReverse_16x16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Dispatch_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Dispatch_16x16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Dispatch_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Dispatch_32x32", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Download_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Download_16x16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Download_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Download_32x32", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property drive_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("drive_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property drive_32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("drive_32", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property dropbox_windows_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dropbox_windows_16x16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property dropbox_windows_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("dropbox_windows_32x32", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Edit_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Edit_32x32", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Evernote() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Evernote", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Export_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Export_32x32", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GPS_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("GPS_16x16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GPS_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("GPS_32x32", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Icon_64x64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Icon_64x64", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Preview_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Preview_16x16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property QBO_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("QBO_16x16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Refresh_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Refresh_16x16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Run_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Run_16x16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Run_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Run_32x32", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Scheduler_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Scheduler_32x32", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Settings_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Settings_32x32", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Timesheets_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Timesheets_32x32", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property UpdateAvailableReverse_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("UpdateAvailableReverse_16x16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Upload_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Upload_16x16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Upload_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Upload_32x32", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Class General

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("dalreVex.Sync.UI.General", GetType(General).Assembly)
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
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property ErrorQuickBooksStart() As String
            Get
                Return ResourceManager.GetString("ErrorQuickBooksStart", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LogJobID() As String
            Get
                Return ResourceManager.GetString("LogJobID", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ready() As String
            Get
                Return ResourceManager.GetString("Ready", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SchedulerTypeService() As String
            Get
                Return ResourceManager.GetString("SchedulerTypeService", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SchedulerTypeTask() As String
            Get
                Return ResourceManager.GetString("SchedulerTypeTask", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SchedulerTypeUI() As String
            Get
                Return ResourceManager.GetString("SchedulerTypeUI", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property StatusStopping() As String
            Get
                Return ResourceManager.GetString("StatusStopping", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property UnhandledException1() As String
            Get
                Return ResourceManager.GetString("UnhandledException1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property UnhandledException2() As String
            Get
                Return ResourceManager.GetString("UnhandledException2", resourceCulture)
            End Get
        End Property
    End Class

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Class Main

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("dalreVex.Sync.UI.Main", GetType(Main).Assembly)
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
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property Delete() As String
            Get
                Return ResourceManager.GetString("Delete", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property JobCount() As String
            Get
                Return ResourceManager.GetString("JobCount", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LicenseDemo() As String
            Get
                Return ResourceManager.GetString("LicenseDemo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LicenseExpired() As String
            Get
                Return ResourceManager.GetString("LicenseExpired", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LicenseExpiring() As String
            Get
                Return ResourceManager.GetString("LicenseExpiring", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RequestSchedulerError() As String
            Get
                Return ResourceManager.GetString("RequestSchedulerError", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RunScheduledJobs() As String
            Get
                Return ResourceManager.GetString("RunScheduledJobs", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Scheduler() As String
            Get
                Return ResourceManager.GetString("Scheduler", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SchedulerService() As String
            Get
                Return ResourceManager.GetString("SchedulerService", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SchedulerServiceStopped() As String
            Get
                Return ResourceManager.GetString("SchedulerServiceStopped", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SchedulerTask() As String
            Get
                Return ResourceManager.GetString("SchedulerTask", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SchedulerUIOther() As String
            Get
                Return ResourceManager.GetString("SchedulerUIOther", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SchedulerUIThis() As String
            Get
                Return ResourceManager.GetString("SchedulerUIThis", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SchedulerUIUser() As String
            Get
                Return ResourceManager.GetString("SchedulerUIUser", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property StopScheduledJobs() As String
            Get
                Return ResourceManager.GetString("StopScheduledJobs", resourceCulture)
            End Get
        End Property
    End Class

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Class Options

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("dalreVex.Sync.UI.Options", GetType(Options).Assembly)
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
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property Access() As String
            Get
                Return ResourceManager.GetString("Access", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Accounts() As String
            Get
                Return ResourceManager.GetString("Accounts", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AnyAccount() As String
            Get
                Return ResourceManager.GetString("AnyAccount", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Clear() As String
            Get
                Return ResourceManager.GetString("Clear", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Clickatell() As String
            Get
                Return ResourceManager.GetString("Clickatell", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ClientId() As String
            Get
                Return ResourceManager.GetString("ClientId", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ClientSecret() As String
            Get
                Return ResourceManager.GetString("ClientSecret", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ConnectionTested() As String
            Get
                Return ResourceManager.GetString("ConnectionTested", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CurrentAccount() As String
            Get
                Return ResourceManager.GetString("CurrentAccount", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Dispatch() As String
            Get
                Return ResourceManager.GetString("Dispatch", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Email() As String
            Get
                Return ResourceManager.GetString("Email", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Encryption() As String
            Get
                Return ResourceManager.GetString("Encryption", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Fleetmatics() As String
            Get
                Return ResourceManager.GetString("Fleetmatics", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property HL7() As String
            Get
                Return ResourceManager.GetString("HL7", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Jobs() As String
            Get
                Return ResourceManager.GetString("Jobs", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property JobsGeneral() As String
            Get
                Return ResourceManager.GetString("JobsGeneral", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property KeyClear() As String
            Get
                Return ResourceManager.GetString("KeyClear", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property KeyExists() As String
            Get
                Return ResourceManager.GetString("KeyExists", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property KeyImported() As String
            Get
                Return ResourceManager.GetString("KeyImported", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LanraZo() As String
            Get
                Return ResourceManager.GetString("LanraZo", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Lookup() As String
            Get
                Return ResourceManager.GetString("Lookup", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MySql() As String
            Get
                Return ResourceManager.GetString("MySql", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Networkfleet() As String
            Get
                Return ResourceManager.GetString("Networkfleet", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Notifications() As String
            Get
                Return ResourceManager.GetString("Notifications", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Oracle() As String
            Get
                Return ResourceManager.GetString("Oracle", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Password() As String
            Get
                Return ResourceManager.GetString("Password", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Proxy() As String
            Get
                Return ResourceManager.GetString("Proxy", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SFTP() As String
            Get
                Return ResourceManager.GetString("SFTP", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SMS() As String
            Get
                Return ResourceManager.GetString("SMS", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Salesforce() As String
            Get
                Return ResourceManager.GetString("Salesforce", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SharePoint() As String
            Get
                Return ResourceManager.GetString("SharePoint", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ShowClientSecret() As String
            Get
                Return ResourceManager.GetString("ShowClientSecret", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ShowPassword() As String
            Get
                Return ResourceManager.GetString("ShowPassword", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Sql() As String
            Get
                Return ResourceManager.GetString("Sql", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SqlGeneral() As String
            Get
                Return ResourceManager.GetString("SqlGeneral", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SqlServer() As String
            Get
                Return ResourceManager.GetString("SqlServer", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Submission() As String
            Get
                Return ResourceManager.GetString("Submission", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Sybase() As String
            Get
                Return ResourceManager.GetString("Sybase", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property System() As String
            Get
                Return ResourceManager.GetString("System", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SystemGeneral() As String
            Get
                Return ResourceManager.GetString("SystemGeneral", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Username() As String
            Get
                Return ResourceManager.GetString("Username", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Webservice() As String
            Get
                Return ResourceManager.GetString("Webservice", resourceCulture)
            End Get
        End Property
    End Class

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Class License

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("dalreVex.Sync.UI.License", GetType(License).Assembly)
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
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property Button1() As String
            Get
                Return ResourceManager.GetString("Button1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Button2() As String
            Get
                Return ResourceManager.GetString("Button2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Failed1() As String
            Get
                Return ResourceManager.GetString("Failed1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Failed2() As String
            Get
                Return ResourceManager.GetString("Failed2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FileNotFound() As String
            Get
                Return ResourceManager.GetString("FileNotFound", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SerialNumber1() As String
            Get
                Return ResourceManager.GetString("SerialNumber1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SerialNumber2() As String
            Get
                Return ResourceManager.GetString("SerialNumber2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Status1() As String
            Get
                Return ResourceManager.GetString("Status1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Status2() As String
            Get
                Return ResourceManager.GetString("Status2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Status3() As String
            Get
                Return ResourceManager.GetString("Status3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Title() As String
            Get
                Return ResourceManager.GetString("Title", resourceCulture)
            End Get
        End Property
    End Class

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Class LicenseWizard

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("dalreVex.Sync.UI.LicenseWizard", GetType(LicenseWizard).Assembly)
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
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property ErrorAccount() As String
            Get
                Return ResourceManager.GetString("ErrorAccount", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ErrorContact() As String
            Get
                Return ResourceManager.GetString("ErrorContact", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ErrorEmail() As String
            Get
                Return ResourceManager.GetString("ErrorEmail", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ErrorLicense() As String
            Get
                Return ResourceManager.GetString("ErrorLicense", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ErrorPassword() As String
            Get
                Return ResourceManager.GetString("ErrorPassword", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ErrorValidateAccount() As String
            Get
                Return ResourceManager.GetString("ErrorValidateAccount", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ResultAccountFail() As String
            Get
                Return ResourceManager.GetString("ResultAccountFail", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ResultAccountSuccess() As String
            Get
                Return ResourceManager.GetString("ResultAccountSuccess", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ResultActivateFail() As String
            Get
                Return ResourceManager.GetString("ResultActivateFail", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ResultActivateSuccess() As String
            Get
                Return ResourceManager.GetString("ResultActivateSuccess", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ResultLicenseFail() As String
            Get
                Return ResourceManager.GetString("ResultLicenseFail", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ResultLicenseSuccess() As String
            Get
                Return ResourceManager.GetString("ResultLicenseSuccess", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property StatusAccount() As String
            Get
                Return ResourceManager.GetString("StatusAccount", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property StatusLicense() As String
            Get
                Return ResourceManager.GetString("StatusLicense", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Welcome() As String
            Get
                Return ResourceManager.GetString("Welcome", resourceCulture)
            End Get
        End Property
    End Class

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Class Welcome

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("dalreVex.Sync.UI.Welcome", GetType(Welcome).Assembly)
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
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property Finish() As String
            Get
                Return ResourceManager.GetString("Finish", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property JobName1() As String
            Get
                Return ResourceManager.GetString("JobName1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property JobName2() As String
            Get
                Return ResourceManager.GetString("JobName2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Next1() As String
            Get
                Return ResourceManager.GetString("Next1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Password() As String
            Get
                Return ResourceManager.GetString("Password", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property WebService1() As String
            Get
                Return ResourceManager.GetString("WebService1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property WebService2() As String
            Get
                Return ResourceManager.GetString("WebService2", resourceCulture)
            End Get
        End Property
    End Class

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Class About

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("dalreVex.Sync.UI.About", GetType(About).Assembly)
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
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property Components() As String
            Get
                Return ResourceManager.GetString("Components", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Description() As String
            Get
                Return ResourceManager.GetString("Description", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Title() As String
            Get
                Return ResourceManager.GetString("Title", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property WebSite() As String
            Get
                Return ResourceManager.GetString("WebSite", resourceCulture)
            End Get
        End Property
    End Class

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Class EmailSettings

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("dalreVex.Sync.UI.EmailSettings", GetType(EmailSettings).Assembly)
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
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property MessageFrom() As String
            Get
                Return ResourceManager.GetString("MessageFrom", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MessageSent() As String
            Get
                Return ResourceManager.GetString("MessageSent", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Title() As String
            Get
                Return ResourceManager.GetString("Title", resourceCulture)
            End Get
        End Property
    End Class

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Class ErrorFrm

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("dalreVex.Sync.UI.ErrorFrm", GetType(ErrorFrm).Assembly)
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
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property EmailError() As String
            Get
                Return ResourceManager.GetString("EmailError", resourceCulture)
            End Get
        End Property
    End Class

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Class FolderBrowser

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("dalreVex.Sync.UI.FolderBrowser", GetType(FolderBrowser).Assembly)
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
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property TitleFiles() As String
            Get
                Return ResourceManager.GetString("TitleFiles", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitleFilesAndFolders() As String
            Get
                Return ResourceManager.GetString("TitleFilesAndFolders", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TitleFolders() As String
            Get
                Return ResourceManager.GetString("TitleFolders", resourceCulture)
            End Get
        End Property
    End Class

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Class Job

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("dalreVex.Sync.UI.Job", GetType(Job).Assembly)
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
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property ConnectionString() As String
            Get
                Return ResourceManager.GetString("ConnectionString", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DeleteErrors() As String
            Get
                Return ResourceManager.GetString("DeleteErrors", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Errors() As String
            Get
                Return ResourceManager.GetString("Errors", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ExportUrl() As String
            Get
                Return ResourceManager.GetString("ExportUrl", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LastRun() As String
            Get
                Return ResourceManager.GetString("LastRun", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ObjectName() As String
            Get
                Return ResourceManager.GetString("ObjectName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PleaseSelectOne() As String
            Get
                Return ResourceManager.GetString("PleaseSelectOne", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Preview() As String
            Get
                Return ResourceManager.GetString("Preview", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PreviewAttachments() As String
            Get
                Return ResourceManager.GetString("PreviewAttachments", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RecordLabel() As String
            Get
                Return ResourceManager.GetString("RecordLabel", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RootName() As String
            Get
                Return ResourceManager.GetString("RootName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SampleSql() As String
            Get
                Return ResourceManager.GetString("SampleSql", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Save() As String
            Get
                Return ResourceManager.GetString("Save", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SelectAll() As String
            Get
                Return ResourceManager.GetString("SelectAll", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SelectAllOff() As String
            Get
                Return ResourceManager.GetString("SelectAllOff", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Submissions() As String
            Get
                Return ResourceManager.GetString("Submissions", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TableName() As String
            Get
                Return ResourceManager.GetString("TableName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TargetFolder() As String
            Get
                Return ResourceManager.GetString("TargetFolder", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TipConnectionString() As String
            Get
                Return ResourceManager.GetString("TipConnectionString", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TipRootName() As String
            Get
                Return ResourceManager.GetString("TipRootName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TipTable() As String
            Get
                Return ResourceManager.GetString("TipTable", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TipUrl() As String
            Get
                Return ResourceManager.GetString("TipUrl", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TipWorksheet() As String
            Get
                Return ResourceManager.GetString("TipWorksheet", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Title() As String
            Get
                Return ResourceManager.GetString("Title", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TypeAttachment() As String
            Get
                Return ResourceManager.GetString("TypeAttachment", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TypeBool() As String
            Get
                Return ResourceManager.GetString("TypeBool", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TypeDateLocal() As String
            Get
                Return ResourceManager.GetString("TypeDateLocal", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TypeDateTime() As String
            Get
                Return ResourceManager.GetString("TypeDateTime", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TypeDecimal() As String
            Get
                Return ResourceManager.GetString("TypeDecimal", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TypeInteger() As String
            Get
                Return ResourceManager.GetString("TypeInteger", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TypeLongText() As String
            Get
                Return ResourceManager.GetString("TypeLongText", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TypeText() As String
            Get
                Return ResourceManager.GetString("TypeText", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TypeTextNoUnderscore() As String
            Get
                Return ResourceManager.GetString("TypeTextNoUnderscore", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TypeUrl() As String
            Get
                Return ResourceManager.GetString("TypeUrl", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TypeUser() As String
            Get
                Return ResourceManager.GetString("TypeUser", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ValidAttachment() As String
            Get
                Return ResourceManager.GetString("ValidAttachment", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ValidConnectionString() As String
            Get
                Return ResourceManager.GetString("ValidConnectionString", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ValidDatabase() As String
            Get
                Return ResourceManager.GetString("ValidDatabase", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ValidDelimiterUnicode() As String
            Get
                Return ResourceManager.GetString("ValidDelimiterUnicode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ValidDocxTemplate() As String
            Get
                Return ResourceManager.GetString("ValidDocxTemplate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ValidEmailMergeAttach() As String
            Get
                Return ResourceManager.GetString("ValidEmailMergeAttach", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ValidEvernoteNotebook() As String
            Get
                Return ResourceManager.GetString("ValidEvernoteNotebook", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ValidExtension() As String
            Get
                Return ResourceManager.GetString("ValidExtension", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ValidFileName() As String
            Get
                Return ResourceManager.GetString("ValidFileName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ValidJobName() As String
            Get
                Return ResourceManager.GetString("ValidJobName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ValidPath() As String
            Get
                Return ResourceManager.GetString("ValidPath", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ValidSchedule() As String
            Get
                Return ResourceManager.GetString("ValidSchedule", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ValidServer() As String
            Get
                Return ResourceManager.GetString("ValidServer", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ValidSpUrl() As String
            Get
                Return ResourceManager.GetString("ValidSpUrl", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ValidTable() As String
            Get
                Return ResourceManager.GetString("ValidTable", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ValidWorksheet() As String
            Get
                Return ResourceManager.GetString("ValidWorksheet", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ViewSubmissions() As String
            Get
                Return ResourceManager.GetString("ViewSubmissions", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ViewTemplate() As String
            Get
                Return ResourceManager.GetString("ViewTemplate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Warning() As String
            Get
                Return ResourceManager.GetString("Warning", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property WebServiceUrl() As String
            Get
                Return ResourceManager.GetString("WebServiceUrl", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Worksheet() As String
            Get
                Return ResourceManager.GetString("Worksheet", resourceCulture)
            End Get
        End Property
    End Class

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Class JobGps

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("dalreVex.Sync.UI.JobGps", GetType(JobGps).Assembly)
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
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property Title() As String
            Get
                Return ResourceManager.GetString("Title", resourceCulture)
            End Get
        End Property
    End Class

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Class JobUpload

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("dalreVex.Sync.UI.JobUpload", GetType(JobUpload).Assembly)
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
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property Command1() As String
            Get
                Return ResourceManager.GetString("Command1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Command2() As String
            Get
                Return ResourceManager.GetString("Command2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Description() As String
            Get
                Return ResourceManager.GetString("Description", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ExtensionCsv() As String
            Get
                Return ResourceManager.GetString("ExtensionCsv", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ExtensionXls() As String
            Get
                Return ResourceManager.GetString("ExtensionXls", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ExtensionXlsm() As String
            Get
                Return ResourceManager.GetString("ExtensionXlsm", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ExtensionXlsx() As String
            Get
                Return ResourceManager.GetString("ExtensionXlsx", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ExtensionXml() As String
            Get
                Return ResourceManager.GetString("ExtensionXml", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FileAccdb() As String
            Get
                Return ResourceManager.GetString("FileAccdb", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FileCsv() As String
            Get
                Return ResourceManager.GetString("FileCsv", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FileMdb() As String
            Get
                Return ResourceManager.GetString("FileMdb", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FileXls() As String
            Get
                Return ResourceManager.GetString("FileXls", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FileXlsm() As String
            Get
                Return ResourceManager.GetString("FileXlsm", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FileXlsx() As String
            Get
                Return ResourceManager.GetString("FileXlsx", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FileXml() As String
            Get
                Return ResourceManager.GetString("FileXml", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Filter() As String
            Get
                Return ResourceManager.GetString("Filter", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Hour() As String
            Get
                Return ResourceManager.GetString("Hour", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LastRunDate() As String
            Get
                Return ResourceManager.GetString("LastRunDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Minute() As String
            Get
                Return ResourceManager.GetString("Minute", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Preview() As String
            Get
                Return ResourceManager.GetString("Preview", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Save() As String
            Get
                Return ResourceManager.GetString("Save", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Snapshot() As String
            Get
                Return ResourceManager.GetString("Snapshot", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Target() As String
            Get
                Return ResourceManager.GetString("Target", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Title() As String
            Get
                Return ResourceManager.GetString("Title", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Validate() As String
            Get
                Return ResourceManager.GetString("Validate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ValidateConnectionString() As String
            Get
                Return ResourceManager.GetString("ValidateConnectionString", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ValidateDatabase() As String
            Get
                Return ResourceManager.GetString("ValidateDatabase", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ValidateFields() As String
            Get
                Return ResourceManager.GetString("ValidateFields", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ValidateJob() As String
            Get
                Return ResourceManager.GetString("ValidateJob", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ValidateSchedule() As String
            Get
                Return ResourceManager.GetString("ValidateSchedule", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ValidateServer() As String
            Get
                Return ResourceManager.GetString("ValidateServer", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ValidateSource() As String
            Get
                Return ResourceManager.GetString("ValidateSource", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ValidateTable() As String
            Get
                Return ResourceManager.GetString("ValidateTable", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ValidateTarget() As String
            Get
                Return ResourceManager.GetString("ValidateTarget", resourceCulture)
            End Get
        End Property
    End Class

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Class JobSettings

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("dalreVex.Sync.UI.JobSettings", GetType(JobSettings).Assembly)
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
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property Email() As String
            Get
                Return ResourceManager.GetString("Email", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Save() As String
            Get
                Return ResourceManager.GetString("Save", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Title() As String
            Get
                Return ResourceManager.GetString("Title", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property WebService() As String
            Get
                Return ResourceManager.GetString("WebService", resourceCulture)
            End Get
        End Property
    End Class

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Class JobDatabaseSettings

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("dalreVex.Sync.UI.JobDatabaseSettings", GetType(JobDatabaseSettings).Assembly)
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
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property ClientId() As String
            Get
                Return ResourceManager.GetString("ClientId", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ClientSecret() As String
            Get
                Return ResourceManager.GetString("ClientSecret", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Password() As String
            Get
                Return ResourceManager.GetString("Password", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SPAccessToken() As String
            Get
                Return ResourceManager.GetString("SPAccessToken", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SPClaims() As String
            Get
                Return ResourceManager.GetString("SPClaims", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SPForms() As String
            Get
                Return ResourceManager.GetString("SPForms", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SPWindows() As String
            Get
                Return ResourceManager.GetString("SPWindows", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Save() As String
            Get
                Return ResourceManager.GetString("Save", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ShowClientSecret() As String
            Get
                Return ResourceManager.GetString("ShowClientSecret", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ShowPassword() As String
            Get
                Return ResourceManager.GetString("ShowPassword", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Title() As String
            Get
                Return ResourceManager.GetString("Title", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property UserName() As String
            Get
                Return ResourceManager.GetString("UserName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ValidWindowsUser() As String
            Get
                Return ResourceManager.GetString("ValidWindowsUser", resourceCulture)
            End Get
        End Property
    End Class

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Class SubmissionView

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("dalreVex.Sync.UI.SubmissionView", GetType(SubmissionView).Assembly)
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
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property Dispatch() As String
            Get
                Return ResourceManager.GetString("Dispatch", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Export() As String
            Get
                Return ResourceManager.GetString("Export", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ExportDelete() As String
            Get
                Return ResourceManager.GetString("ExportDelete", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ExportEdit() As String
            Get
                Return ResourceManager.GetString("ExportEdit", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property GPS() As String
            Get
                Return ResourceManager.GetString("GPS", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Receive() As String
            Get
                Return ResourceManager.GetString("Receive", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReceiveDelete() As String
            Get
                Return ResourceManager.GetString("ReceiveDelete", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReceiveEdit() As String
            Get
                Return ResourceManager.GetString("ReceiveEdit", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Submission() As String
            Get
                Return ResourceManager.GetString("Submission", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SubmissionError() As String
            Get
                Return ResourceManager.GetString("SubmissionError", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
