' Collects the outcome of one sync job: counters, error text and file lists that job code feeds
' through the Add, Increment and Set calls, later turned into a title and a summary message chosen
' by job type. Job-wide totals and per-submission state sit side by side. NewSubmission resets
' only the per-submission part, so it is called before each submission, and SubmissionSuccess,
' SubmissionWasExported and PerSubmissionError are read after it. Success is derived from the
' three error counters, and Title follows it. Message is built only when read, so it reflects
' whatever has been recorded up to that moment.
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Model.SharedConstants

Public Class JobResult
	Private _JobID As Guid
	Private _Title, _Message As String
	''' <summary>
	''' Set only by MarkAsDemoExceeded and never cleared; once true, Message ends with the license
	''' error text whatever the job type.
	''' </summary>
	Private _DemoLicenseExceeded As Boolean = False
	Private _ChainFromJobName, _GeneralError, _PerSubmissionError As String
	Private _JobType As JobType
	Private _RecordId As String
	Private _TargetFileSystemType As FileSystemType
	Private _Debug As Boolean

	''' <summary>
	''' Integer fields the constructor does not assign, such as _SubmissionDeleteCount, still start
	''' at zero by the language default.
	''' </summary>
	Private _GeneralErrorCount, _SubmissionCount, _SubmissionEditCount, _SubmissionDeleteCount, _SubmissionRemoveCount As Integer
	Private _SubmissionDownloadCount, _SubmissionEditDownloadCount, _SubmissionDeleteDownloadCount As Integer
	Private _RecordExportCount, _RecordUpdateCount, _RecordRemoveCount As Integer
	Private _SubmissionEditExportCount, _SubmissionDeleteExportCount, _RecordExportErrorCount, _AttachmentErrorCount, _AttachmentExportCount As Integer
	Private _AttachmentBytes As Double
	Private _GpsDownloadCount As Integer
	Private _DispatchStatusSyncCount, _GpsTrackIndex As Integer
	Private _SubmissionExportCount As Integer
	''' <summary>
	''' The two target lists skip duplicate paths, while the source list keeps every path added.
	''' </summary>
	Private _SourceFileList, _TargetFileList, _SubmissionTargetFileList As List(Of String)
	''' <summary>
	''' Per-submission state, reset by NewSubmission; the job-wide counters above are never reset.
	''' </summary>
	Private _PerSubmissionErrorCount, _PerSubmissionExportCount, _PerSubmissionAttachmentExportCount As Integer
	''' <summary>
	''' Debug is used only by the exception overload of AddSubmissionError, to choose how detailed
	''' the logged message is.
	''' </summary>
	Public Sub New(ByVal JobID As Guid, ByVal JobType As JobType, ByVal Debug As Boolean)
		_JobID = JobID

		_GeneralErrorCount = 0
		_DispatchStatusSyncCount = 0
		_RecordExportCount = 0
		_RecordUpdateCount = 0
		_RecordRemoveCount = 0
		_SubmissionEditExportCount = 0
		_RecordExportErrorCount = 0
		_AttachmentErrorCount = 0
		_AttachmentExportCount = 0
		_AttachmentBytes = 0
		_SubmissionCount = 0
		_SubmissionEditCount = 0
		_SubmissionDownloadCount = 0
		_SubmissionEditDownloadCount = 0
		_SubmissionRemoveCount = 0
		_SubmissionExportCount = 0

		_PerSubmissionErrorCount = 0

		_Message = ""
		_GeneralError = ""
		_PerSubmissionError = ""
		_JobType = JobType
		_SourceFileList = New List(Of String)
		_ChainFromJobName = ""
		_GpsTrackIndex = 0
		_GpsDownloadCount = 0
		_TargetFileList = New List(Of String)
		_SubmissionTargetFileList = New List(Of String)
		' Cast from zero, so it holds whichever FileSystemType member has value 0 until
		' SetTargetFileSystemType is called.
		_TargetFileSystemType = 0
		_Debug = Debug
	End Sub
	Public ReadOnly Property JobID() As Guid
		Get
			Return _JobID
		End Get
	End Property
	Public Sub SetTargetFileSystemType(ByVal Type As FileSystemType)
		_TargetFileSystemType = Type
	End Sub
	''' <summary>
	''' Contains uses default string equality, which is case-sensitive, so paths differing only in
	''' letter case are both kept.
	''' </summary>
	Public Sub AddTargetFilePath(ByVal Path As String)
		If Not _TargetFileList.Contains(Path) Then
			_TargetFileList.Add(Path)
		End If
	End Sub
	Public Sub AddSubmissionTargetFilePath(ByVal Path As String)
		If Not _SubmissionTargetFileList.Contains(Path) Then
			_SubmissionTargetFileList.Add(Path)
		End If
	End Sub
	Public Sub AddSourceFile(ByVal Path As String)
		_SourceFileList.Add(Path)
	End Sub
	''' <summary>
	''' Replaces RecordId and GpsTrackIndex and clears only per-submission counters, error text and
	''' the submission target list; job totals and the job-wide TargetFileList keep growing.
	''' </summary>
	Public Sub NewSubmission(ByVal RecordId As String, ByVal GpsTrackIndex As Integer)
		_RecordId = RecordId
		_GpsTrackIndex = GpsTrackIndex

		'Clear the per-submission counters
		_PerSubmissionError = ""
		_PerSubmissionErrorCount = 0
		_PerSubmissionExportCount = 0
		_PerSubmissionAttachmentExportCount = 0
		_SubmissionTargetFileList.Clear()
	End Sub
	''' <summary>
	''' Messages are joined with two spaces, for example "A" then "B" gives "A  B".
	''' </summary>
	Public Sub AddMessage(ByVal Message As String)
		If _Message = "" Then
			_Message = Message
		Else
			_Message = _Message & "  " & Message
		End If
	End Sub
	Public Sub AddGeneralError(ByVal Message As String)
		If _GeneralError = "" Then
			_GeneralError = Message
		Else
			_GeneralError = _GeneralError & "  " & Message
		End If
		_GeneralErrorCount += 1
	End Sub
	''' <summary>
	''' Unlike the string overload, this joins entries with a line break, and passes False for the
	''' flag, so the text does not depend on Debug.
	''' </summary>
	Public Sub AddGeneralError(ByVal ex As System.Exception)
		Dim Message As String = Log.GetErrorMessage(ex, False)
		If _GeneralError <> "" Then _GeneralError &= vbNewLine
		_GeneralError &= Message
		_GeneralErrorCount += 1
	End Sub
	''' <summary>
	''' ErrorCount goes to both the per-submission and the job-wide record error count, so any
	''' submission error also makes Success false. For example, AddSubmissionError("x", 3) raises
	''' both by 3. A count of 0 records the text without changing either result.
	''' </summary>
	Public Sub AddSubmissionError(ByVal Message As String, Optional ByVal ErrorCount As Integer = 1)
		If _PerSubmissionError = "" Then
			_PerSubmissionError = Message
		Else
			_PerSubmissionError = _PerSubmissionError & "  " & Message
		End If
		_PerSubmissionErrorCount += ErrorCount
		_RecordExportErrorCount += ErrorCount
	End Sub
	''' <summary>
	''' Passes _Debug to Log.GetErrorMessage and joins entries with a line break rather than two
	''' spaces.
	''' </summary>
	Public Sub AddSubmissionError(ByVal ex As System.Exception, Optional ByVal ErrorCount As Integer = 1)
		Dim Message As String = Log.GetErrorMessage(ex, _Debug)
		If _PerSubmissionError <> "" Then _PerSubmissionError &= vbNewLine
		_PerSubmissionError &= Message
		_PerSubmissionErrorCount += ErrorCount
		_RecordExportErrorCount += ErrorCount
	End Sub
	Public Sub IncrementDispatchStatusSync()
		_DispatchStatusSyncCount += 1
	End Sub
	''' <summary>
	''' Export, update and remove each raise the per-submission export count, so any of them makes
	''' SubmissionWasExported true.
	''' </summary>
	Public Sub IncrementRecordExport()
		_RecordExportCount += 1
		_PerSubmissionExportCount += 1
	End Sub
	Public Sub IncrementRecordUpdate()
		_RecordUpdateCount += 1
		_PerSubmissionExportCount += 1
	End Sub
	Public Sub IncrementRecordRemove()
		_RecordRemoveCount += 1
		_PerSubmissionExportCount += 1
	End Sub
	''' <summary>
	''' Overwrites both counts instead of adding to them, dropping anything already counted for the
	''' job and for the current submission.
	''' </summary>
	Public Sub SetRecordExportCount(ByVal Count As Integer)
		_RecordExportCount = Count
		_PerSubmissionExportCount = Count
	End Sub
	Public Sub IncrementSubmissionCount()
		_SubmissionCount += 1
	End Sub
	Public Sub IncrementSubmissionDownloadCount()
		_SubmissionDownloadCount += 1
	End Sub
	Public Sub IncrementSubmissionEditDownloadCount()
		_SubmissionEditDownloadCount += 1
	End Sub
	Public Sub IncrementSubmissionDeleteDownloadCount()
		_SubmissionDeleteDownloadCount += 1
	End Sub
	Public Sub IncrementSubmissionEditExport()
		_SubmissionEditExportCount += 1
	End Sub
	Public Sub IncrementSubmissionDeleteExport()
		_SubmissionDeleteExportCount += 1
	End Sub
	Public Sub IncrementAttachmentExport()
		_AttachmentExportCount += 1
		_PerSubmissionAttachmentExportCount += 1
	End Sub
	''' <summary>
	''' An attachment failure counts against SubmissionSuccess and, through _AttachmentErrorCount,
	''' against Success, but not against RecordExportErrorCount.
	''' </summary>
	Public Sub IncrementAttachmentError()
		_AttachmentErrorCount += 1
		_PerSubmissionErrorCount += 1
	End Sub
	Public Sub IncrementSubmissionExport()
		_SubmissionExportCount += 1
	End Sub
	Public Sub IncrementSubmissionRemoveCount()
		_SubmissionRemoveCount += 1
	End Sub
	Public Sub MarkAsDemoExceeded()
		_DemoLicenseExceeded = True
	End Sub
	''' <summary>
	''' Declared without a type, so it returns Object holding one of two resource strings.
	''' </summary>
	Public ReadOnly Property Title()
		Get
			If Me.Success Then
				Return My.Resources.JobCompleted
			Else
				Return My.Resources.JobFailed
			End If
		End Get
	End Property
	Public ReadOnly Property Message()
		Get
			' Starts from the free-form messages plus a space, so a job with nothing recorded
			' yields a single space, plus the license text if set. A job type with no Case below
			' gets only this and the license text.
			Dim Result As String = _Message & " "
			Select Case _JobType
				Case SharedConstants.JobType.Upload
					If _GeneralErrorCount > 0 Then Result &= String.Format(My.Resources.GeneralErrors, _GeneralErrorCount, _GeneralError) & " "
					If _RecordExportCount > 0 Then Result &= String.Format(My.Resources.RecordsUploaded, _RecordExportCount) & " "
					If _RecordExportErrorCount > 0 Then Result &= _RecordExportErrorCount.ToString() & " " & My.Resources.RecordsFailed & " "
				Case SharedConstants.JobType.Download
					' A chained download replaces the "downloaded of total" sentence with one
					' naming the source job.
					If _ChainFromJobName = "" Then
						Result &= _SubmissionDownloadCount & " " & My.Resources._Of & " " & _SubmissionCount & " " & My.Resources.SubmissionsDownloaded & "  "
					Else
						Result &= String.Format(My.Resources.SubmissionsFromChainTo, _ChainFromJobName) & "  "
					End If
					' The edit sentence appears if any of the three edit counters is nonzero. For
					' example, 2 edit exports with no edit downloads still add "0 of 0" followed
					' by the edit text.
					If _SubmissionEditCount > 0 Or _SubmissionEditDownloadCount > 0 Or _SubmissionEditExportCount > 0 Then Result &= _SubmissionEditDownloadCount & " " & My.Resources._Of & " " & _SubmissionEditCount & " " & My.Resources.SubmissionsEditDownloaded & "  "
					If _SubmissionDeleteCount > 0 Or _SubmissionDeleteDownloadCount > 0 Or _SubmissionDeleteExportCount > 0 Then Result &= _SubmissionDeleteDownloadCount & " " & My.Resources._Of & " " & _SubmissionDeleteCount & " " & My.Resources.SubmissionsDeleteDownloaded & "  "
					If _SubmissionExportCount > 0 Then Result &= _SubmissionExportCount & " " & My.Resources.SubmissionsExported & " "
					If _SubmissionEditExportCount > 0 Then Result &= _SubmissionEditExportCount & " " & My.Resources.SubmissionEditsExported & " "
					If _SubmissionDeleteExportCount > 0 Then Result &= _SubmissionDeleteExportCount & " " & My.Resources.SubmissionDeletesExported & " "
					If _SubmissionRemoveCount > 0 Then Result &= _SubmissionRemoveCount & " " & My.Resources.SubmissionsRemoved & " "
					If _AttachmentExportCount > 0 Then Result &= _AttachmentExportCount.ToString() & " " & My.Resources.AttachmentsExported & " "
					If _AttachmentErrorCount > 0 Then Result &= _AttachmentErrorCount.ToString() & " " & My.Resources.AttachmentsFailed & " "
					If _GeneralErrorCount > 0 Then Result &= String.Format(My.Resources.GeneralErrors, _GeneralErrorCount, _GeneralError) & " "
					If _RecordExportCount > 0 Then Result &= _RecordExportCount.ToString() & " " & My.Resources.RecordsCreated & " "
					If _RecordUpdateCount > 0 Then Result &= _RecordUpdateCount.ToString() & " Record(s) updated. "
					If _RecordRemoveCount > 0 Then Result &= _RecordRemoveCount.ToString() & " Record(s) removed. "
					If _RecordExportErrorCount > 0 Then Result &= _RecordExportErrorCount.ToString() & " " & My.Resources.RecordsFailed & " "
					' The file-system summary appears only for Download jobs, and only when at
					' least one target path was recorded.
					If _TargetFileList.Count > 0 Then
						Result &= Me.GetFileSystemMessage()
					End If
				Case SharedConstants.JobType.Ping
					If _GeneralErrorCount > 0 Then Result &= String.Format(My.Resources.GeneralErrors, _GeneralErrorCount, _GeneralError) & " "
					If _RecordExportCount > 0 Then Result &= String.Format(My.Resources.RecordsDispatched, _RecordExportCount) & " "
					If _RecordExportErrorCount > 0 Then Result &= _RecordExportErrorCount.ToString() & " " & My.Resources.RecordsFailed & " "
					If _DispatchStatusSyncCount > 0 Then Result &= String.Format(My.Resources.RecordsSynchronized, _DispatchStatusSyncCount) & " "
				Case SharedConstants.JobType.DownloadGpsTracks
					Result &= _GpsDownloadCount & " " & My.Resources.GpsTracksDownloaded & " "
					If _GeneralErrorCount > 0 Then Result &= String.Format(My.Resources.GeneralErrors, _GeneralErrorCount, _GeneralError) & " "
					If _RecordExportCount > 0 Then Result &= _RecordExportCount.ToString() & " " & My.Resources.RecordsCreated & " "
					If _RecordExportErrorCount > 0 Then Result &= _RecordExportErrorCount.ToString() & " " & My.Resources.RecordsFailed & " "
			End Select
			' Checked after the Select, so the license text is the last part of the message for
			' every job type.
			If _DemoLicenseExceeded = True Then
				Result &= My.Resources.LicenseError
			End If
			Return Result
		End Get
	End Property
	''' <summary>
	''' Prefixes the provider name and gives no prefix for None or an unmatched value. It then shows
	''' the path when there is exactly one file, otherwise the count. For example, two files on Box
	''' give "Box ", then the File resource, ": 2 ".
	''' </summary>
	Private Function GetFileSystemMessage() As String
		Dim Message As String = ""
		Select Case _TargetFileSystemType
			Case FileSystemType.Dropbox
				Message = "Dropbox "
			Case FileSystemType.Box
				Message = "Box "
			Case FileSystemType.GoogleDrive
				Message = "Google Drive "
			Case FileSystemType.SFTP
				Message = "SFTP "
			Case FileSystemType.None
		End Select
		Message &= My.Resources.File & ": "
		If _TargetFileList.Count = 1 Then
			Message &= _TargetFileList(0)
		Else
			Message &= _TargetFileList.Count.ToString
		End If
		Return Message & " "
	End Function
	Public ReadOnly Property RecordId() As String
		Get
			Return _RecordId
		End Get
	End Property
	Public ReadOnly Property PerSubmissionError() As String
		Get
			Return _PerSubmissionError
		End Get
	End Property
	Public ReadOnly Property AttachmentErrorCount() As Integer
		Get
			Return _AttachmentErrorCount
		End Get
	End Property
	Public ReadOnly Property RecordExportErrorCount() As Integer
		Get
			Return _RecordExportErrorCount
		End Get
	End Property
	Public ReadOnly Property Success() As Boolean
		Get
			' Job success ignores per-submission counters except through the job-wide counters
			' they also raise.
			If _AttachmentErrorCount > 0 Or _RecordExportErrorCount > 0 Or _GeneralErrorCount > 0 Then
				Return False
			Else
				Return True
			End If
		End Get
	End Property
	Public ReadOnly Property SubmissionSuccess() As Boolean
		Get
			' Looks only at the current submission, so it is meaningful between one NewSubmission
			' call and the next.
			If _PerSubmissionErrorCount > 0 Then
				Return False
			Else
				Return True
			End If
		End Get
	End Property
	Public ReadOnly Property SubmissionWasExported() As Boolean
		Get
			' True if the current submission produced any record change or any attachment export,
			' even when it also had errors.
			If _PerSubmissionExportCount = 0 And _PerSubmissionAttachmentExportCount = 0 Then
				Return False
			Else
				Return True
			End If
		End Get
	End Property
	'Integer Properties
	Public Property SubmissionCount() As Integer
		Get
			Return _SubmissionCount
		End Get
		Set(value As Integer)
			_SubmissionCount = value
		End Set
	End Property
	Public Property SubmissionEditCount() As Integer
		Get
			Return _SubmissionEditCount
		End Get
		Set(value As Integer)
			_SubmissionEditCount = value
		End Set
	End Property
	Public Property SubmissionDeleteCount() As Integer
		Get
			Return _SubmissionDeleteCount
		End Get
		Set(value As Integer)
			_SubmissionDeleteCount = value
		End Set
	End Property
	Public Property SubmissionDownloadCount() As Integer
		Get
			Return _SubmissionDownloadCount
		End Get
		Set(value As Integer)
			_SubmissionDownloadCount = value
		End Set
	End Property
	Public Property SubmissionEditDownloadCount() As Integer
		Get
			Return _SubmissionEditDownloadCount
		End Get
		Set(value As Integer)
			_SubmissionEditDownloadCount = value
		End Set
	End Property
	Public Property SubmissionDeleteDownloadCount() As Integer
		Get
			Return _SubmissionDeleteDownloadCount
		End Get
		Set(value As Integer)
			_SubmissionDeleteDownloadCount = value
		End Set
	End Property
	Public Property GpsDownloadCount() As Integer
		Get
			Return _GpsDownloadCount
		End Get
		Set(value As Integer)
			_GpsDownloadCount = value
		End Set
	End Property
	Public ReadOnly Property PerSubmissionExportCount() As Integer
		Get
			Return _PerSubmissionExportCount
		End Get
	End Property
	Public ReadOnly Property PerSubmissionAttachmentExportCount() As Integer
		Get
			Return _PerSubmissionAttachmentExportCount
		End Get
	End Property
	'List Properties
	Public ReadOnly Property SourceFileList() As List(Of String)
		Get
			' Returns the list itself, so items a caller adds or removes change this object's
			' state as well.
			Return _SourceFileList
		End Get
	End Property
	'Integer Properties
	Public ReadOnly Property RecordExportCount() As Integer
		Get
			Return _RecordExportCount
		End Get
	End Property
	Public ReadOnly Property SubmissionEditExportCount() As Integer
		Get
			Return _SubmissionEditExportCount
		End Get
	End Property
	Public ReadOnly Property SubmissionDeleteExportCount() As Integer
		Get
			Return _SubmissionDeleteExportCount
		End Get
	End Property
	Public ReadOnly Property AttachmentExportCount() As Integer
		Get
			Return _AttachmentExportCount
		End Get
	End Property
	''' <summary>
	''' Stored only through this setter; nothing in this class adds to it or shows it in Message.
	''' </summary>
	Public Property AttachmentBytes() As Double
		Get
			Return _AttachmentBytes
		End Get
		Set(ByVal value As Double)
			_AttachmentBytes = value
		End Set
	End Property
	''' <summary>
	''' Any non-empty value changes the opening sentence of a Download job's message.
	''' </summary>
	Public Property ChainFromJobName() As String
		Get
			Return _ChainFromJobName
		End Get
		Set(ByVal value As String)
			_ChainFromJobName = value
		End Set
	End Property
	Public ReadOnly Property GpsTrackIndex() As Integer
		Get
			Return _GpsTrackIndex
		End Get
	End Property
	Public ReadOnly Property TargetFileList() As List(Of String)
		Get
			' This live list also drives GetFileSystemMessage, so changes made through it alter
			' the file count or path shown.
			Return _TargetFileList
		End Get
	End Property
	Public ReadOnly Property SubmissionTargetFileList() As List(Of String)
		Get
			' Cleared by every NewSubmission call, so it holds only paths added for the current
			' submission.
			Return _SubmissionTargetFileList
		End Get
	End Property
End Class
