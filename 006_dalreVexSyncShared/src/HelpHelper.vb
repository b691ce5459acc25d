''' <summary>
''' Opens the help page for an application screen by mapping a HelpScreen value to a URL string
''' stored in the General resources and handing that string to Process.Start. The enum's later
''' members are aliases that reuse an earlier member's value, so several dialog and form names share
''' one help page without needing their own Select Case branch. Every alias points at a member that
''' ViewHelp handles, so each enum value resolves to some resource.
''' </summary>
Public Class HelpHelper
    Public Enum HelpScreen
		SubmissionsNew
		SubmissionsSettings
		SubmissionsFormat
		SubmissionsAttachment
		SubmissionsFilter
		SubmissionsError
		LookupNew
		LookupSettings
		DispatchNew
		DispatchSettings
		License
		Schedule
		Main
		Log
		Notifications
		GpsNew
		GpsSettings
		SubmissionsSubmissions
		OptionsProxy
		OptionsCalculations
		''' <summary>
		''' From here on each member reuses an earlier member's value; for example JobFields equals
		''' SubmissionsFormat, so ViewHelp(HelpScreen.JobFields) takes the SubmissionsFormat branch.
		''' When adding a real screen, add it above this line so it gets a new value rather than
		''' colliding with an alias.
		''' </summary>
		Blank = Main
		EmailSettings = Notifications
		LicenseForm = License
		SettingsJobs = Schedule
		SettingsProxy = OptionsProxy
		JobSettings = SubmissionsSettings
		JobFields = SubmissionsFormat
		JobAttachments = SubmissionsAttachment
		JobFilters = SubmissionsFilter
		JobSubmissions = SubmissionsSubmissions
		JobSchedule = Schedule
		JobErrors = SubmissionsError
		JobLogs = Log
		Job = LookupSettings
		JobPaths = Log
		QueryFromImportFile = LookupSettings
		ViewData = Main
		ScheduledJobManageSetupDialog = Schedule
		Job_Settings_Dialog_Cloud = SubmissionsSettings
		Job_Settings_Dialog_Email = SubmissionsSettings
		Job_Settings_Dialog_QuickBooks = SubmissionsSettings
		Job_Settings_Dialog_FTP = SubmissionsSettings
		ExportForm = SubmissionsSettings
		SyncForm = LookupSettings
		ManualForm = DispatchSettings
    End Enum

    Public Shared Sub ViewHelp(ByVal Screen As HelpScreen)
        ' The empty default is the "no page" marker; it stays empty if no Case matches.
        Dim url As String = ""
        Select Case Screen
            Case HelpScreen.SubmissionsNew
                url = My.Resources.General.HelpSubmissionNew
            Case HelpScreen.SubmissionsSettings
                url = My.Resources.General.HelpSubmissionSetting
            Case HelpScreen.SubmissionsFormat
                url = My.Resources.General.HelpSubmissionFormat
            Case HelpScreen.SubmissionsSubmissions
                url = My.Resources.General.HelpSubmissionsSubmissions
            Case HelpScreen.SubmissionsAttachment
                url = My.Resources.General.HelpSubmissionAttachment
            Case HelpScreen.SubmissionsFilter
                url = My.Resources.General.HelpSubmissionFilter
            Case HelpScreen.SubmissionsError
                url = My.Resources.General.HelpSubmissionError
            Case HelpScreen.LookupNew
                url = My.Resources.General.HelpLookupNew
            Case HelpScreen.LookupSettings
                url = My.Resources.General.HelpLookupSetting
            Case HelpScreen.DispatchNew
                url = My.Resources.General.HelpDispatchNew
            Case HelpScreen.DispatchSettings
                url = My.Resources.General.HelpDispatchSetting
            Case HelpScreen.GpsNew
                url = My.Resources.General.HelpGpsNew
            Case HelpScreen.GpsSettings
                url = My.Resources.General.HelpGpsSetting
            Case HelpScreen.License
                url = My.Resources.General.HelpLicense
            Case HelpScreen.Schedule
                url = My.Resources.General.HelpSchedule
            Case HelpScreen.Main
                url = My.Resources.General.HelpMain
            Case HelpScreen.Log
                url = My.Resources.General.HelpLog
            Case HelpScreen.Notifications
                url = My.Resources.General.HelpNotifications
			Case HelpScreen.OptionsProxy
				url = My.Resources.General.HelpOptionsProxy
			Case HelpScreen.OptionsCalculations
				url = My.Resources.General.HelpOptionsCalculations
        End Select
        ' Skips the launch when no branch matched or the resource string is empty, so
        ' Process.Start is never called with an empty target.
        If url <> "" Then
            Process.Start(url)
        End If
    End Sub
End Class
