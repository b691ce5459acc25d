<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("JobDataSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class JobDataSet
    Inherits Global.System.Data.DataSet
    
    Private tableJob As JobDataTable

    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub

    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("Job")) Is Nothing) Then
                MyBase.Tables.Add(New JobDataTable(ds.Tables("Job")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Job() As JobDataTable
        Get
            Return Me.tableJob
        End Get
    End Property

    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As JobDataSet = CType(MyBase.Clone,JobDataSet)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function

    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function

    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("Job")) Is Nothing) Then
                MyBase.Tables.Add(New JobDataTable(ds.Tables("Job")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub

    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function

    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub

    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableJob = CType(MyBase.Tables("Job"),JobDataTable)
        If (initTable = true) Then
            If (Not (Me.tableJob) Is Nothing) Then
                Me.tableJob.InitVars
            End If
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "JobDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/JobDataSet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableJob = New JobDataTable()
        MyBase.Tables.Add(Me.tableJob)
    End Sub

    Private Function ShouldSerializeJob() As Boolean
        Return false
    End Function

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub

    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As JobDataSet = New JobDataSet()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                        Loop
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                Loop
            Finally
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        xs.Add(dsSchema)
        Return type
    End Function

    Public Delegate Sub JobRowChangeEventHandler(ByVal sender As Object, ByVal e As JobRowChangeEvent)

    '''<summary>Export types that carry database or Salesforce settings (JobDatabaseSettingsForm), compared with Job.ExportType.</summary>
    Public Enum ExportTypes
        Custom = -1
        SharePointList = SharedConstants.ExportType.SharePointList
        SharePointListItems = -2
        Salesforce = SharedConstants.ExportType.SalesForce
        BatchSalesforce = -3
    End Enum
    
    '''<summary>Task kinds compared with Job.JobType to choose the help screen.</summary>
    Public Enum TaskTypes
        Export
        Sync
        Manual
    End Enum

    Partial Public Class JobDataTable
        Inherits Global.System.Data.TypedTableBase(Of JobRow)
        
        Public Sub New()
            MyBase.New
            Me.TableName = "Job"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub

        Public ReadOnly Property JobNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJobName
            End Get
        End Property

        Public ReadOnly Property ExportTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExportType
            End Get
        End Property

        Public ReadOnly Property ExportPathColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExportPath
            End Get
        End Property

        Public ReadOnly Property FormIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFormID
            End Get
        End Property

        Public ReadOnly Property ActiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnActive
            End Get
        End Property

        Public ReadOnly Property IncludeDateInFileNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIncludeDateInFileName
            End Get
        End Property

        Public ReadOnly Property LastBeginDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLastBeginDate
            End Get
        End Property

        Public ReadOnly Property LastEndDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLastEndDate
            End Get
        End Property

        Public ReadOnly Property LastRunDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLastRunDate
            End Get
        End Property

        Public ReadOnly Property BeginDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBeginDate
            End Get
        End Property

        Public ReadOnly Property EndDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEndDate
            End Get
        End Property

        Public ReadOnly Property JobIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJobID
            End Get
        End Property

        Public ReadOnly Property ExportFileColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExportFile
            End Get
        End Property

        Public ReadOnly Property AccountsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccounts
            End Get
        End Property

        Public ReadOnly Property IncludeTimeInFileNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIncludeTimeInFileName
            End Get
        End Property

        Public ReadOnly Property ServiceTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnServiceType
            End Get
        End Property

        Public ReadOnly Property LastBeginIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLastBeginID
            End Get
        End Property

        Public ReadOnly Property LastEndIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLastEndID
            End Get
        End Property

        Public ReadOnly Property BeginIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBeginID
            End Get
        End Property

        Public ReadOnly Property EndIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEndID
            End Get
        End Property

        Public ReadOnly Property UserNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUserName
            End Get
        End Property

        Public ReadOnly Property PasswordColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPassword
            End Get
        End Property

        Public ReadOnly Property PurgeRecordsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPurgeRecords
            End Get
        End Property

        Public ReadOnly Property BackUpPreviousFilesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBackUpPreviousFiles
            End Get
        End Property

        Public ReadOnly Property TableNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTableName
            End Get
        End Property

        Public ReadOnly Property ClearUnsetValuesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClearUnsetValues
            End Get
        End Property

        Public ReadOnly Property IncludeColumnHeadersColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIncludeColumnHeaders
            End Get
        End Property

        Public ReadOnly Property ExportImagesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExportImages
            End Get
        End Property

        Public ReadOnly Property DatabaseIntegratedAuthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatabaseIntegratedAuth
            End Get
        End Property

        Public ReadOnly Property DatabaseUsernameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatabaseUsername
            End Get
        End Property

        Public ReadOnly Property DatabasePasswordColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatabasePassword
            End Get
        End Property

        Public ReadOnly Property DatabaseServerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatabaseServer
            End Get
        End Property

        Public ReadOnly Property DeletePreviousTableColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDeletePreviousTable
            End Get
        End Property

        Public ReadOnly Property FormVersionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFormVersion
            End Get
        End Property

        Public ReadOnly Property EmailNotificationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmailNotification
            End Get
        End Property

        Public ReadOnly Property EmailFromColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmailFrom
            End Get
        End Property

        Public ReadOnly Property EmailToColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmailTo
            End Get
        End Property

        Public ReadOnly Property EmailServerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmailServer
            End Get
        End Property

        Public ReadOnly Property EmailPortColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmailPort
            End Get
        End Property

        Public ReadOnly Property EmailPasswordColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmailPassword
            End Get
        End Property

        Public ReadOnly Property EmailUserNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmailUserName
            End Get
        End Property

        Public ReadOnly Property ScheduleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSchedule
            End Get
        End Property

        Public ReadOnly Property ScheduleStartColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnScheduleStart
            End Get
        End Property

        Public ReadOnly Property ScheduleStopColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnScheduleStop
            End Get
        End Property

        Public ReadOnly Property ScheduleIntervalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnScheduleInterval
            End Get
        End Property

        Public ReadOnly Property ScheduleIntervalTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnScheduleIntervalType
            End Get
        End Property

        Public ReadOnly Property ScheduleDaysColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnScheduleDays
            End Get
        End Property

        Public ReadOnly Property NextRunDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNextRunDate
            End Get
        End Property

        Public ReadOnly Property JobTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJobType
            End Get
        End Property

        Public ReadOnly Property SQLStatementColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSQLStatement
            End Get
        End Property

        Public ReadOnly Property UploadTargetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUploadTarget
            End Get
        End Property

        Public ReadOnly Property UploadTargetSourceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUploadTargetSource
            End Get
        End Property

        Public ReadOnly Property SnapshotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSnapshot
            End Get
        End Property

        Public ReadOnly Property SnapshotDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSnapshotDate
            End Get
        End Property

        Public ReadOnly Property FilterColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFilter
            End Get
        End Property

        Public ReadOnly Property TempBeginDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTempBeginDate
            End Get
        End Property

        Public ReadOnly Property TempEndDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTempEndDate
            End Get
        End Property

        Public ReadOnly Property EmailOnlyOnFailureColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmailOnlyOnFailure
            End Get
        End Property

        Public ReadOnly Property RemoveFromServerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRemoveFromServer
            End Get
        End Property

        Public ReadOnly Property DatabasePortColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatabasePort
            End Get
        End Property

        Public ReadOnly Property SubmissionExportFolderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSubmissionExportFolder
            End Get
        End Property

        Public ReadOnly Property RunCountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRunCount
            End Get
        End Property

        Public ReadOnly Property AccountNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccountName
            End Get
        End Property

        Public ReadOnly Property UploadDescriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUploadDescription
            End Get
        End Property

        Public ReadOnly Property ExportNullsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExportNulls
            End Get
        End Property

        Public ReadOnly Property AuthorizationTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuthorizationType
            End Get
        End Property

        Public ReadOnly Property PostSQLStatementColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPostSQLStatement
            End Get
        End Property

        Public ReadOnly Property StatusSQLStatementColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatusSQLStatement
            End Get
        End Property

        Public ReadOnly Property SubmissionCountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSubmissionCount
            End Get
        End Property

        Public ReadOnly Property JobStatusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJobStatus
            End Get
        End Property

        Public ReadOnly Property SQLStatementEditColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSQLStatementEdit
            End Get
        End Property

        Public ReadOnly Property CreateSQLStatementColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCreateSQLStatement
            End Get
        End Property

        Public ReadOnly Property JobStatusMessageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJobStatusMessage
            End Get
        End Property

        Public ReadOnly Property CreateDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCreateDate
            End Get
        End Property

        Public ReadOnly Property IsFirstUnreadRunColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIsFirstUnreadRun
            End Get
        End Property

        Public ReadOnly Property UseUnReadDataColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUseUnReadData
            End Get
        End Property

        Public ReadOnly Property EditSQLStatementColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEditSQLStatement
            End Get
        End Property

        Public ReadOnly Property DelimiterColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDelimiter
            End Get
        End Property

        Public ReadOnly Property LineEndingColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLineEnding
            End Get
        End Property

        Public ReadOnly Property DelimiterUseUnicodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDelimiterUseUnicode
            End Get
        End Property

        Public ReadOnly Property MakeDataFlatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMakeDataFlat
            End Get
        End Property

        Public ReadOnly Property ChainToJobIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnChainToJobID
            End Get
        End Property

        Public ReadOnly Property ChainFromJobNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnChainFromJobName
            End Get
        End Property

        Public ReadOnly Property BlankDateValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBlankDateValue
            End Get
        End Property

        Public ReadOnly Property GpsFormatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGpsFormat
            End Get
        End Property

        Public ReadOnly Property ChainGroupColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnChainGroup
            End Get
        End Property

        Public ReadOnly Property AuthExpireDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuthExpireDate
            End Get
        End Property

        Public ReadOnly Property FileSystemTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFileSystemType
            End Get
        End Property

        Public ReadOnly Property AttachmentBasePathColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAttachmentBasePath
            End Get
        End Property

        Public ReadOnly Property AttachmentFileSystemTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAttachmentFileSystemType
            End Get
        End Property

        Public ReadOnly Property EmailSSLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmailSSL
            End Get
        End Property

        Public ReadOnly Property EmailAttachFileColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmailAttachFile
            End Get
        End Property

        Public ReadOnly Property TemplatePathColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTemplatePath
            End Get
        End Property

        Public ReadOnly Property TemplateFileSystemTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTemplateFileSystemType
            End Get
        End Property

        Public ReadOnly Property KeyFieldColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKeyField
            End Get
        End Property

        Public ReadOnly Property GetEditedSubmissionsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGetEditedSubmissions
            End Get
        End Property

        Public ReadOnly Property ArchiveSubmissionsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnArchiveSubmissions
            End Get
        End Property

        Public ReadOnly Property ExportOnceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExportOnce
            End Get
        End Property

        Public ReadOnly Property MoveDispatchPathColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMoveDispatchPath
            End Get
        End Property

        Public ReadOnly Property MoveDispatchFileTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMoveDispatchFileType
            End Get
        End Property

        Public ReadOnly Property DetailProcessTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDetailProcessType
            End Get
        End Property

        Public ReadOnly Property SalesforceSandboxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSalesforceSandbox
            End Get
        End Property

        Public ReadOnly Property SyncDispatchStatusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSyncDispatchStatus
            End Get
        End Property

        Public ReadOnly Property SyncDispatchDaysColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSyncDispatchDays
            End Get
        End Property

        Public ReadOnly Property SMSProviderIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSMSProviderID
            End Get
        End Property

        Public ReadOnly Property SMSNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSMSNumber
            End Get
        End Property

        Public ReadOnly Property SMSMessageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSMSMessage
            End Get
        End Property

        Public ReadOnly Property CustomCommandColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomCommand
            End Get
        End Property

        Public ReadOnly Property UseEncryptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUseEncryption
            End Get
        End Property

        Public ReadOnly Property ChainToJobTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnChainToJobType
            End Get
        End Property

        Public ReadOnly Property ErrorCountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnErrorCount
            End Get
        End Property

        Public ReadOnly Property ConvertGridToTableColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnConvertGridToTable
            End Get
        End Property

        Public ReadOnly Property IncludeInactiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIncludeInactive
            End Get
        End Property

        Public ReadOnly Property ExpandSingleRepeatsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExpandSingleRepeats
            End Get
        End Property

        Public ReadOnly Property EmailMergeToColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmailMergeTo
            End Get
        End Property

        Public ReadOnly Property EmailMergeSubjectColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmailMergeSubject
            End Get
        End Property

        Public ReadOnly Property EmailMergeMessageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmailMergeMessage
            End Get
        End Property

        Public ReadOnly Property EmailMergeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmailMerge
            End Get
        End Property

        Public ReadOnly Property EmailMergeAttachColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmailMergeAttach
            End Get
        End Property

        Public ReadOnly Property NetworkfleetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNetworkfleet
            End Get
        End Property

        Public ReadOnly Property TextBytesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTextBytes
            End Get
        End Property

        Public ReadOnly Property AttachmentBytesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAttachmentBytes
            End Get
        End Property

        Public ReadOnly Property FleetmaticsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFleetmatics
            End Get
        End Property

        Public ReadOnly Property OverwriteAttachmentsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOverwriteAttachments
            End Get
        End Property

        Public ReadOnly Property SMSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSMS
            End Get
        End Property

        Public ReadOnly Property BeginDateBackgroundColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBeginDateBackground
            End Get
        End Property

        Public ReadOnly Property DownloadBackgroundColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDownloadBackground
            End Get
        End Property

        Public ReadOnly Property CommandLineJobColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCommandLineJob
            End Get
        End Property

        Public ReadOnly Property CommandLineSubmissionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCommandLineSubmission
            End Get
        End Property

        Public ReadOnly Property SyncDispatchAllItemsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSyncDispatchAllItems
            End Get
        End Property

        Public ReadOnly Property SyncDispatchIncludeFormParamsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSyncDispatchIncludeFormParams
            End Get
        End Property

        Public ReadOnly Property SyncDispatchDetectActionChangesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSyncDispatchDetectActionChanges
            End Get
        End Property

        Public ReadOnly Property SyncEditsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSyncEdits
            End Get
        End Property

        Public ReadOnly Property SyncDeletesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSyncDeletes
            End Get
        End Property
    End Class

    Partial Public Class JobRow
        Inherits Global.System.Data.DataRow
        
        Public Property ChainToJobType() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableJob.ChainToJobTypeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ChainToJobType' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.ChainToJobTypeColumn) = value
            End Set
        End Property

        Public Property ErrorCount() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableJob.ErrorCountColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ErrorCount' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.ErrorCountColumn) = value
            End Set
        End Property

        Public Property ConvertGridToTable() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.ConvertGridToTableColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ConvertGridToTable' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.ConvertGridToTableColumn) = value
            End Set
        End Property

        Public Property IncludeInactive() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.IncludeInactiveColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IncludeInactive' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.IncludeInactiveColumn) = value
            End Set
        End Property

        Public Property ExpandSingleRepeats() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.ExpandSingleRepeatsColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ExpandSingleRepeats' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.ExpandSingleRepeatsColumn) = value
            End Set
        End Property

        Public Property EmailMergeTo() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.EmailMergeToColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EmailMergeTo' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.EmailMergeToColumn) = value
            End Set
        End Property

        Public Property EmailMergeSubject() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.EmailMergeSubjectColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EmailMergeSubject' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.EmailMergeSubjectColumn) = value
            End Set
        End Property

        Public Property EmailMergeMessage() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.EmailMergeMessageColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EmailMergeMessage' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.EmailMergeMessageColumn) = value
            End Set
        End Property

        Public Property EmailMerge() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.EmailMergeColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EmailMerge' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.EmailMergeColumn) = value
            End Set
        End Property

        Public Property EmailMergeAttach() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.EmailMergeAttachColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EmailMergeAttach' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.EmailMergeAttachColumn) = value
            End Set
        End Property

        Public Property Networkfleet() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.NetworkfleetColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Networkfleet' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.NetworkfleetColumn) = value
            End Set
        End Property

        Public Property TextBytes() As Double
            Get
                Try 
                    Return CType(Me(Me.tableJob.TextBytesColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TextBytes' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.TextBytesColumn) = value
            End Set
        End Property

        Public Property AttachmentBytes() As Double
            Get
                Try 
                    Return CType(Me(Me.tableJob.AttachmentBytesColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AttachmentBytes' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.AttachmentBytesColumn) = value
            End Set
        End Property

        Public Property Fleetmatics() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.FleetmaticsColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fleetmatics' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.FleetmaticsColumn) = value
            End Set
        End Property

        Public Property OverwriteAttachments() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.OverwriteAttachmentsColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OverwriteAttachments' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.OverwriteAttachmentsColumn) = value
            End Set
        End Property

        Public Property SMS() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.SMSColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SMS' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.SMSColumn) = value
            End Set
        End Property

        Public Property BeginDateBackground() As Date
            Get
                Try 
                    Return CType(Me(Me.tableJob.BeginDateBackgroundColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BeginDateBackground' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.BeginDateBackgroundColumn) = value
            End Set
        End Property

        Public Property DownloadBackground() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.DownloadBackgroundColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DownloadBackground' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.DownloadBackgroundColumn) = value
            End Set
        End Property

        Public Property CommandLineJob() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.CommandLineJobColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CommandLineJob' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.CommandLineJobColumn) = value
            End Set
        End Property

        Public Property CommandLineSubmission() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.CommandLineSubmissionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CommandLineSubmission' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.CommandLineSubmissionColumn) = value
            End Set
        End Property

        Public Property SyncDispatchAllItems() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.SyncDispatchAllItemsColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SyncDispatchAllItems' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.SyncDispatchAllItemsColumn) = value
            End Set
        End Property

        Public Property SyncDispatchIncludeFormParams() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.SyncDispatchIncludeFormParamsColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SyncDispatchIncludeFormParams' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.SyncDispatchIncludeFormParamsColumn) = value
            End Set
        End Property

        Public Property SyncDispatchDetectActionChanges() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.SyncDispatchDetectActionChangesColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SyncDispatchDetectActionChanges' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.SyncDispatchDetectActionChangesColumn) = value
            End Set
        End Property

        Public Property SyncEdits() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.SyncEditsColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SyncEdits' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.SyncEditsColumn) = value
            End Set
        End Property

        Public Property SyncDeletes() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.SyncDeletesColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SyncDeletes' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.SyncDeletesColumn) = value
            End Set
        End Property

        Public Property GetDeletes() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.GetDeletesColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GetDeletes' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.GetDeletesColumn) = value
            End Set
        End Property

        Public Property RemoveFromServerOnExport() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.RemoveFromServerOnExportColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RemoveFromServerOnExport' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.RemoveFromServerOnExportColumn) = value
            End Set
        End Property

        Public Property ReportTemplateKey() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.ReportTemplateKeyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReportTemplateKey' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.ReportTemplateKeyColumn) = value
            End Set
        End Property

        Public Property MaxReadFiles() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableJob.MaxReadFilesColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MaxReadFiles' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.MaxReadFilesColumn) = value
            End Set
        End Property

        Public Function IsJobNameNull() As Boolean
            Return Me.IsNull(Me.tableJob.JobNameColumn)
        End Function

        Public Sub SetJobNameNull()
            Me(Me.tableJob.JobNameColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsExportTypeNull() As Boolean
            Return Me.IsNull(Me.tableJob.ExportTypeColumn)
        End Function

        Public Sub SetExportTypeNull()
            Me(Me.tableJob.ExportTypeColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsExportPathNull() As Boolean
            Return Me.IsNull(Me.tableJob.ExportPathColumn)
        End Function

        Public Sub SetExportPathNull()
            Me(Me.tableJob.ExportPathColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsFormIDNull() As Boolean
            Return Me.IsNull(Me.tableJob.FormIDColumn)
        End Function

        Public Sub SetFormIDNull()
            Me(Me.tableJob.FormIDColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsActiveNull() As Boolean
            Return Me.IsNull(Me.tableJob.ActiveColumn)
        End Function

        Public Sub SetActiveNull()
            Me(Me.tableJob.ActiveColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsIncludeDateInFileNameNull() As Boolean
            Return Me.IsNull(Me.tableJob.IncludeDateInFileNameColumn)
        End Function

        Public Sub SetIncludeDateInFileNameNull()
            Me(Me.tableJob.IncludeDateInFileNameColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsLastBeginDateNull() As Boolean
            Return Me.IsNull(Me.tableJob.LastBeginDateColumn)
        End Function

        Public Sub SetLastBeginDateNull()
            Me(Me.tableJob.LastBeginDateColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsLastEndDateNull() As Boolean
            Return Me.IsNull(Me.tableJob.LastEndDateColumn)
        End Function

        Public Sub SetLastEndDateNull()
            Me(Me.tableJob.LastEndDateColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsLastRunDateNull() As Boolean
            Return Me.IsNull(Me.tableJob.LastRunDateColumn)
        End Function

        Public Sub SetLastRunDateNull()
            Me(Me.tableJob.LastRunDateColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsBeginDateNull() As Boolean
            Return Me.IsNull(Me.tableJob.BeginDateColumn)
        End Function

        Public Sub SetBeginDateNull()
            Me(Me.tableJob.BeginDateColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsEndDateNull() As Boolean
            Return Me.IsNull(Me.tableJob.EndDateColumn)
        End Function

        Public Sub SetEndDateNull()
            Me(Me.tableJob.EndDateColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsExportFileNull() As Boolean
            Return Me.IsNull(Me.tableJob.ExportFileColumn)
        End Function

        Public Sub SetExportFileNull()
            Me(Me.tableJob.ExportFileColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsAccountsNull() As Boolean
            Return Me.IsNull(Me.tableJob.AccountsColumn)
        End Function

        Public Sub SetAccountsNull()
            Me(Me.tableJob.AccountsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsIncludeTimeInFileNameNull() As Boolean
            Return Me.IsNull(Me.tableJob.IncludeTimeInFileNameColumn)
        End Function

        Public Sub SetIncludeTimeInFileNameNull()
            Me(Me.tableJob.IncludeTimeInFileNameColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsServiceTypeNull() As Boolean
            Return Me.IsNull(Me.tableJob.ServiceTypeColumn)
        End Function

        Public Sub SetServiceTypeNull()
            Me(Me.tableJob.ServiceTypeColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsLastBeginIDNull() As Boolean
            Return Me.IsNull(Me.tableJob.LastBeginIDColumn)
        End Function

        Public Sub SetLastBeginIDNull()
            Me(Me.tableJob.LastBeginIDColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsLastEndIDNull() As Boolean
            Return Me.IsNull(Me.tableJob.LastEndIDColumn)
        End Function

        Public Sub SetLastEndIDNull()
            Me(Me.tableJob.LastEndIDColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsBeginIDNull() As Boolean
            Return Me.IsNull(Me.tableJob.BeginIDColumn)
        End Function

        Public Sub SetBeginIDNull()
            Me(Me.tableJob.BeginIDColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsEndIDNull() As Boolean
            Return Me.IsNull(Me.tableJob.EndIDColumn)
        End Function

        Public Sub SetEndIDNull()
            Me(Me.tableJob.EndIDColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsUserNameNull() As Boolean
            Return Me.IsNull(Me.tableJob.UserNameColumn)
        End Function

        Public Sub SetUserNameNull()
            Me(Me.tableJob.UserNameColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsPasswordNull() As Boolean
            Return Me.IsNull(Me.tableJob.PasswordColumn)
        End Function

        Public Sub SetPasswordNull()
            Me(Me.tableJob.PasswordColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsPurgeRecordsNull() As Boolean
            Return Me.IsNull(Me.tableJob.PurgeRecordsColumn)
        End Function

        Public Sub SetPurgeRecordsNull()
            Me(Me.tableJob.PurgeRecordsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsBackUpPreviousFilesNull() As Boolean
            Return Me.IsNull(Me.tableJob.BackUpPreviousFilesColumn)
        End Function

        Public Sub SetBackUpPreviousFilesNull()
            Me(Me.tableJob.BackUpPreviousFilesColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsTableNameNull() As Boolean
            Return Me.IsNull(Me.tableJob.TableNameColumn)
        End Function

        Public Sub SetTableNameNull()
            Me(Me.tableJob.TableNameColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsClearUnsetValuesNull() As Boolean
            Return Me.IsNull(Me.tableJob.ClearUnsetValuesColumn)
        End Function

        Public Sub SetClearUnsetValuesNull()
            Me(Me.tableJob.ClearUnsetValuesColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsIncludeColumnHeadersNull() As Boolean
            Return Me.IsNull(Me.tableJob.IncludeColumnHeadersColumn)
        End Function

        Public Sub SetIncludeColumnHeadersNull()
            Me(Me.tableJob.IncludeColumnHeadersColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsExportImagesNull() As Boolean
            Return Me.IsNull(Me.tableJob.ExportImagesColumn)
        End Function

        Public Sub SetExportImagesNull()
            Me(Me.tableJob.ExportImagesColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsDatabaseIntegratedAuthNull() As Boolean
            Return Me.IsNull(Me.tableJob.DatabaseIntegratedAuthColumn)
        End Function

        Public Sub SetDatabaseIntegratedAuthNull()
            Me(Me.tableJob.DatabaseIntegratedAuthColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsDatabaseUsernameNull() As Boolean
            Return Me.IsNull(Me.tableJob.DatabaseUsernameColumn)
        End Function

        Public Sub SetDatabaseUsernameNull()
            Me(Me.tableJob.DatabaseUsernameColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsDatabasePasswordNull() As Boolean
            Return Me.IsNull(Me.tableJob.DatabasePasswordColumn)
        End Function

        Public Sub SetDatabasePasswordNull()
            Me(Me.tableJob.DatabasePasswordColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsDatabaseServerNull() As Boolean
            Return Me.IsNull(Me.tableJob.DatabaseServerColumn)
        End Function

        Public Sub SetDatabaseServerNull()
            Me(Me.tableJob.DatabaseServerColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsDeletePreviousTableNull() As Boolean
            Return Me.IsNull(Me.tableJob.DeletePreviousTableColumn)
        End Function

        Public Sub SetDeletePreviousTableNull()
            Me(Me.tableJob.DeletePreviousTableColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsFormVersionNull() As Boolean
            Return Me.IsNull(Me.tableJob.FormVersionColumn)
        End Function

        Public Sub SetFormVersionNull()
            Me(Me.tableJob.FormVersionColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsEmailNotificationNull() As Boolean
            Return Me.IsNull(Me.tableJob.EmailNotificationColumn)
        End Function

        Public Sub SetEmailNotificationNull()
            Me(Me.tableJob.EmailNotificationColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsEmailFromNull() As Boolean
            Return Me.IsNull(Me.tableJob.EmailFromColumn)
        End Function

        Public Sub SetEmailFromNull()
            Me(Me.tableJob.EmailFromColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsEmailToNull() As Boolean
            Return Me.IsNull(Me.tableJob.EmailToColumn)
        End Function

        Public Sub SetEmailToNull()
            Me(Me.tableJob.EmailToColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsEmailServerNull() As Boolean
            Return Me.IsNull(Me.tableJob.EmailServerColumn)
        End Function

        Public Sub SetEmailServerNull()
            Me(Me.tableJob.EmailServerColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsEmailPortNull() As Boolean
            Return Me.IsNull(Me.tableJob.EmailPortColumn)
        End Function

        Public Sub SetEmailPortNull()
            Me(Me.tableJob.EmailPortColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsEmailPasswordNull() As Boolean
            Return Me.IsNull(Me.tableJob.EmailPasswordColumn)
        End Function

        Public Sub SetEmailPasswordNull()
            Me(Me.tableJob.EmailPasswordColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsEmailUserNameNull() As Boolean
            Return Me.IsNull(Me.tableJob.EmailUserNameColumn)
        End Function

        Public Sub SetEmailUserNameNull()
            Me(Me.tableJob.EmailUserNameColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsScheduleNull() As Boolean
            Return Me.IsNull(Me.tableJob.ScheduleColumn)
        End Function

        Public Sub SetScheduleNull()
            Me(Me.tableJob.ScheduleColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsScheduleStartNull() As Boolean
            Return Me.IsNull(Me.tableJob.ScheduleStartColumn)
        End Function

        Public Sub SetScheduleStartNull()
            Me(Me.tableJob.ScheduleStartColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsScheduleStopNull() As Boolean
            Return Me.IsNull(Me.tableJob.ScheduleStopColumn)
        End Function

        Public Sub SetScheduleStopNull()
            Me(Me.tableJob.ScheduleStopColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsScheduleIntervalNull() As Boolean
            Return Me.IsNull(Me.tableJob.ScheduleIntervalColumn)
        End Function

        Public Sub SetScheduleIntervalNull()
            Me(Me.tableJob.ScheduleIntervalColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsScheduleIntervalTypeNull() As Boolean
            Return Me.IsNull(Me.tableJob.ScheduleIntervalTypeColumn)
        End Function

        Public Sub SetScheduleIntervalTypeNull()
            Me(Me.tableJob.ScheduleIntervalTypeColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsScheduleDaysNull() As Boolean
            Return Me.IsNull(Me.tableJob.ScheduleDaysColumn)
        End Function

        Public Sub SetScheduleDaysNull()
            Me(Me.tableJob.ScheduleDaysColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsNextRunDateNull() As Boolean
            Return Me.IsNull(Me.tableJob.NextRunDateColumn)
        End Function

        Public Sub SetNextRunDateNull()
            Me(Me.tableJob.NextRunDateColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsJobTypeNull() As Boolean
            Return Me.IsNull(Me.tableJob.JobTypeColumn)
        End Function

        Public Sub SetJobTypeNull()
            Me(Me.tableJob.JobTypeColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSQLStatementNull() As Boolean
            Return Me.IsNull(Me.tableJob.SQLStatementColumn)
        End Function

        Public Sub SetSQLStatementNull()
            Me(Me.tableJob.SQLStatementColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsUploadTargetNull() As Boolean
            Return Me.IsNull(Me.tableJob.UploadTargetColumn)
        End Function

        Public Sub SetUploadTargetNull()
            Me(Me.tableJob.UploadTargetColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsUploadTargetSourceNull() As Boolean
            Return Me.IsNull(Me.tableJob.UploadTargetSourceColumn)
        End Function

        Public Sub SetUploadTargetSourceNull()
            Me(Me.tableJob.UploadTargetSourceColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSnapshotNull() As Boolean
            Return Me.IsNull(Me.tableJob.SnapshotColumn)
        End Function

        Public Sub SetSnapshotNull()
            Me(Me.tableJob.SnapshotColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSnapshotDateNull() As Boolean
            Return Me.IsNull(Me.tableJob.SnapshotDateColumn)
        End Function

        Public Sub SetSnapshotDateNull()
            Me(Me.tableJob.SnapshotDateColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsFilterNull() As Boolean
            Return Me.IsNull(Me.tableJob.FilterColumn)
        End Function

        Public Sub SetFilterNull()
            Me(Me.tableJob.FilterColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsTempBeginDateNull() As Boolean
            Return Me.IsNull(Me.tableJob.TempBeginDateColumn)
        End Function

        Public Sub SetTempBeginDateNull()
            Me(Me.tableJob.TempBeginDateColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsTempEndDateNull() As Boolean
            Return Me.IsNull(Me.tableJob.TempEndDateColumn)
        End Function

        Public Sub SetTempEndDateNull()
            Me(Me.tableJob.TempEndDateColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsEmailOnlyOnFailureNull() As Boolean
            Return Me.IsNull(Me.tableJob.EmailOnlyOnFailureColumn)
        End Function

        Public Sub SetEmailOnlyOnFailureNull()
            Me(Me.tableJob.EmailOnlyOnFailureColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsRemoveFromServerNull() As Boolean
            Return Me.IsNull(Me.tableJob.RemoveFromServerColumn)
        End Function

        Public Sub SetRemoveFromServerNull()
            Me(Me.tableJob.RemoveFromServerColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsDatabasePortNull() As Boolean
            Return Me.IsNull(Me.tableJob.DatabasePortColumn)
        End Function

        Public Sub SetDatabasePortNull()
            Me(Me.tableJob.DatabasePortColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSubmissionExportFolderNull() As Boolean
            Return Me.IsNull(Me.tableJob.SubmissionExportFolderColumn)
        End Function

        Public Sub SetSubmissionExportFolderNull()
            Me(Me.tableJob.SubmissionExportFolderColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsRunCountNull() As Boolean
            Return Me.IsNull(Me.tableJob.RunCountColumn)
        End Function

        Public Sub SetRunCountNull()
            Me(Me.tableJob.RunCountColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsAccountNameNull() As Boolean
            Return Me.IsNull(Me.tableJob.AccountNameColumn)
        End Function

        Public Sub SetAccountNameNull()
            Me(Me.tableJob.AccountNameColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsUploadDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableJob.UploadDescriptionColumn)
        End Function

        Public Sub SetUploadDescriptionNull()
            Me(Me.tableJob.UploadDescriptionColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsExportNullsNull() As Boolean
            Return Me.IsNull(Me.tableJob.ExportNullsColumn)
        End Function

        Public Sub SetExportNullsNull()
            Me(Me.tableJob.ExportNullsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsAuthorizationTypeNull() As Boolean
            Return Me.IsNull(Me.tableJob.AuthorizationTypeColumn)
        End Function

        Public Sub SetAuthorizationTypeNull()
            Me(Me.tableJob.AuthorizationTypeColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsPostSQLStatementNull() As Boolean
            Return Me.IsNull(Me.tableJob.PostSQLStatementColumn)
        End Function

        Public Sub SetPostSQLStatementNull()
            Me(Me.tableJob.PostSQLStatementColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsStatusSQLStatementNull() As Boolean
            Return Me.IsNull(Me.tableJob.StatusSQLStatementColumn)
        End Function

        Public Sub SetStatusSQLStatementNull()
            Me(Me.tableJob.StatusSQLStatementColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSubmissionCountNull() As Boolean
            Return Me.IsNull(Me.tableJob.SubmissionCountColumn)
        End Function

        Public Sub SetSubmissionCountNull()
            Me(Me.tableJob.SubmissionCountColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsJobStatusNull() As Boolean
            Return Me.IsNull(Me.tableJob.JobStatusColumn)
        End Function

        Public Sub SetJobStatusNull()
            Me(Me.tableJob.JobStatusColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSQLStatementEditNull() As Boolean
            Return Me.IsNull(Me.tableJob.SQLStatementEditColumn)
        End Function

        Public Sub SetSQLStatementEditNull()
            Me(Me.tableJob.SQLStatementEditColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsCreateSQLStatementNull() As Boolean
            Return Me.IsNull(Me.tableJob.CreateSQLStatementColumn)
        End Function

        Public Sub SetCreateSQLStatementNull()
            Me(Me.tableJob.CreateSQLStatementColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsJobStatusMessageNull() As Boolean
            Return Me.IsNull(Me.tableJob.JobStatusMessageColumn)
        End Function

        Public Sub SetJobStatusMessageNull()
            Me(Me.tableJob.JobStatusMessageColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsCreateDateNull() As Boolean
            Return Me.IsNull(Me.tableJob.CreateDateColumn)
        End Function

        Public Sub SetCreateDateNull()
            Me(Me.tableJob.CreateDateColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsIsFirstUnreadRunNull() As Boolean
            Return Me.IsNull(Me.tableJob.IsFirstUnreadRunColumn)
        End Function

        Public Sub SetIsFirstUnreadRunNull()
            Me(Me.tableJob.IsFirstUnreadRunColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsUseUnReadDataNull() As Boolean
            Return Me.IsNull(Me.tableJob.UseUnReadDataColumn)
        End Function

        Public Sub SetUseUnReadDataNull()
            Me(Me.tableJob.UseUnReadDataColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsEditSQLStatementNull() As Boolean
            Return Me.IsNull(Me.tableJob.EditSQLStatementColumn)
        End Function

        Public Sub SetEditSQLStatementNull()
            Me(Me.tableJob.EditSQLStatementColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsDelimiterNull() As Boolean
            Return Me.IsNull(Me.tableJob.DelimiterColumn)
        End Function

        Public Sub SetDelimiterNull()
            Me(Me.tableJob.DelimiterColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsLineEndingNull() As Boolean
            Return Me.IsNull(Me.tableJob.LineEndingColumn)
        End Function

        Public Sub SetLineEndingNull()
            Me(Me.tableJob.LineEndingColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsDelimiterUseUnicodeNull() As Boolean
            Return Me.IsNull(Me.tableJob.DelimiterUseUnicodeColumn)
        End Function

        Public Sub SetDelimiterUseUnicodeNull()
            Me(Me.tableJob.DelimiterUseUnicodeColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsMakeDataFlatNull() As Boolean
            Return Me.IsNull(Me.tableJob.MakeDataFlatColumn)
        End Function

        Public Sub SetMakeDataFlatNull()
            Me(Me.tableJob.MakeDataFlatColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsChainToJobIDNull() As Boolean
            Return Me.IsNull(Me.tableJob.ChainToJobIDColumn)
        End Function

        Public Sub SetChainToJobIDNull()
            Me(Me.tableJob.ChainToJobIDColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsChainFromJobNameNull() As Boolean
            Return Me.IsNull(Me.tableJob.ChainFromJobNameColumn)
        End Function

        Public Sub SetChainFromJobNameNull()
            Me(Me.tableJob.ChainFromJobNameColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsBlankDateValueNull() As Boolean
            Return Me.IsNull(Me.tableJob.BlankDateValueColumn)
        End Function

        Public Sub SetBlankDateValueNull()
            Me(Me.tableJob.BlankDateValueColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsGpsFormatNull() As Boolean
            Return Me.IsNull(Me.tableJob.GpsFormatColumn)
        End Function

        Public Sub SetGpsFormatNull()
            Me(Me.tableJob.GpsFormatColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsChainGroupNull() As Boolean
            Return Me.IsNull(Me.tableJob.ChainGroupColumn)
        End Function

        Public Sub SetChainGroupNull()
            Me(Me.tableJob.ChainGroupColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsAuthExpireDateNull() As Boolean
            Return Me.IsNull(Me.tableJob.AuthExpireDateColumn)
        End Function

        Public Sub SetAuthExpireDateNull()
            Me(Me.tableJob.AuthExpireDateColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsFileSystemTypeNull() As Boolean
            Return Me.IsNull(Me.tableJob.FileSystemTypeColumn)
        End Function

        Public Sub SetFileSystemTypeNull()
            Me(Me.tableJob.FileSystemTypeColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsAttachmentBasePathNull() As Boolean
            Return Me.IsNull(Me.tableJob.AttachmentBasePathColumn)
        End Function

        Public Sub SetAttachmentBasePathNull()
            Me(Me.tableJob.AttachmentBasePathColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsAttachmentFileSystemTypeNull() As Boolean
            Return Me.IsNull(Me.tableJob.AttachmentFileSystemTypeColumn)
        End Function

        Public Sub SetAttachmentFileSystemTypeNull()
            Me(Me.tableJob.AttachmentFileSystemTypeColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsEmailSSLNull() As Boolean
            Return Me.IsNull(Me.tableJob.EmailSSLColumn)
        End Function

        Public Sub SetEmailSSLNull()
            Me(Me.tableJob.EmailSSLColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsEmailAttachFileNull() As Boolean
            Return Me.IsNull(Me.tableJob.EmailAttachFileColumn)
        End Function

        Public Sub SetEmailAttachFileNull()
            Me(Me.tableJob.EmailAttachFileColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsTemplatePathNull() As Boolean
            Return Me.IsNull(Me.tableJob.TemplatePathColumn)
        End Function

        Public Sub SetTemplatePathNull()
            Me(Me.tableJob.TemplatePathColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsTemplateFileSystemTypeNull() As Boolean
            Return Me.IsNull(Me.tableJob.TemplateFileSystemTypeColumn)
        End Function

        Public Sub SetTemplateFileSystemTypeNull()
            Me(Me.tableJob.TemplateFileSystemTypeColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsKeyFieldNull() As Boolean
            Return Me.IsNull(Me.tableJob.KeyFieldColumn)
        End Function

        Public Sub SetKeyFieldNull()
            Me(Me.tableJob.KeyFieldColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsGetEditedSubmissionsNull() As Boolean
            Return Me.IsNull(Me.tableJob.GetEditedSubmissionsColumn)
        End Function

        Public Sub SetGetEditedSubmissionsNull()
            Me(Me.tableJob.GetEditedSubmissionsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsArchiveSubmissionsNull() As Boolean
            Return Me.IsNull(Me.tableJob.ArchiveSubmissionsColumn)
        End Function

        Public Sub SetArchiveSubmissionsNull()
            Me(Me.tableJob.ArchiveSubmissionsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsExportOnceNull() As Boolean
            Return Me.IsNull(Me.tableJob.ExportOnceColumn)
        End Function

        Public Sub SetExportOnceNull()
            Me(Me.tableJob.ExportOnceColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsMoveDispatchPathNull() As Boolean
            Return Me.IsNull(Me.tableJob.MoveDispatchPathColumn)
        End Function

        Public Sub SetMoveDispatchPathNull()
            Me(Me.tableJob.MoveDispatchPathColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsMoveDispatchFileTypeNull() As Boolean
            Return Me.IsNull(Me.tableJob.MoveDispatchFileTypeColumn)
        End Function

        Public Sub SetMoveDispatchFileTypeNull()
            Me(Me.tableJob.MoveDispatchFileTypeColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsDetailProcessTypeNull() As Boolean
            Return Me.IsNull(Me.tableJob.DetailProcessTypeColumn)
        End Function

        Public Sub SetDetailProcessTypeNull()
            Me(Me.tableJob.DetailProcessTypeColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSalesforceSandboxNull() As Boolean
            Return Me.IsNull(Me.tableJob.SalesforceSandboxColumn)
        End Function

        Public Sub SetSalesforceSandboxNull()
            Me(Me.tableJob.SalesforceSandboxColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSyncDispatchStatusNull() As Boolean
            Return Me.IsNull(Me.tableJob.SyncDispatchStatusColumn)
        End Function

        Public Sub SetSyncDispatchStatusNull()
            Me(Me.tableJob.SyncDispatchStatusColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSyncDispatchDaysNull() As Boolean
            Return Me.IsNull(Me.tableJob.SyncDispatchDaysColumn)
        End Function

        Public Sub SetSyncDispatchDaysNull()
            Me(Me.tableJob.SyncDispatchDaysColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSMSProviderIDNull() As Boolean
            Return Me.IsNull(Me.tableJob.SMSProviderIDColumn)
        End Function

        Public Sub SetSMSProviderIDNull()
            Me(Me.tableJob.SMSProviderIDColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSMSNumberNull() As Boolean
            Return Me.IsNull(Me.tableJob.SMSNumberColumn)
        End Function

        Public Sub SetSMSNumberNull()
            Me(Me.tableJob.SMSNumberColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSMSMessageNull() As Boolean
            Return Me.IsNull(Me.tableJob.SMSMessageColumn)
        End Function

        Public Sub SetSMSMessageNull()
            Me(Me.tableJob.SMSMessageColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsCustomCommandNull() As Boolean
            Return Me.IsNull(Me.tableJob.CustomCommandColumn)
        End Function

        Public Sub SetCustomCommandNull()
            Me(Me.tableJob.CustomCommandColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsUseEncryptionNull() As Boolean
            Return Me.IsNull(Me.tableJob.UseEncryptionColumn)
        End Function

        Public Sub SetUseEncryptionNull()
            Me(Me.tableJob.UseEncryptionColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsChainToJobTypeNull() As Boolean
            Return Me.IsNull(Me.tableJob.ChainToJobTypeColumn)
        End Function

        Public Sub SetChainToJobTypeNull()
            Me(Me.tableJob.ChainToJobTypeColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsErrorCountNull() As Boolean
            Return Me.IsNull(Me.tableJob.ErrorCountColumn)
        End Function

        Public Sub SetErrorCountNull()
            Me(Me.tableJob.ErrorCountColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsConvertGridToTableNull() As Boolean
            Return Me.IsNull(Me.tableJob.ConvertGridToTableColumn)
        End Function

        Public Sub SetConvertGridToTableNull()
            Me(Me.tableJob.ConvertGridToTableColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsIncludeInactiveNull() As Boolean
            Return Me.IsNull(Me.tableJob.IncludeInactiveColumn)
        End Function

        Public Sub SetIncludeInactiveNull()
            Me(Me.tableJob.IncludeInactiveColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsExpandSingleRepeatsNull() As Boolean
            Return Me.IsNull(Me.tableJob.ExpandSingleRepeatsColumn)
        End Function

        Public Sub SetExpandSingleRepeatsNull()
            Me(Me.tableJob.ExpandSingleRepeatsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsEmailMergeToNull() As Boolean
            Return Me.IsNull(Me.tableJob.EmailMergeToColumn)
        End Function

        Public Sub SetEmailMergeToNull()
            Me(Me.tableJob.EmailMergeToColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsEmailMergeSubjectNull() As Boolean
            Return Me.IsNull(Me.tableJob.EmailMergeSubjectColumn)
        End Function

        Public Sub SetEmailMergeSubjectNull()
            Me(Me.tableJob.EmailMergeSubjectColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsEmailMergeMessageNull() As Boolean
            Return Me.IsNull(Me.tableJob.EmailMergeMessageColumn)
        End Function

        Public Sub SetEmailMergeMessageNull()
            Me(Me.tableJob.EmailMergeMessageColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsEmailMergeNull() As Boolean
            Return Me.IsNull(Me.tableJob.EmailMergeColumn)
        End Function

        Public Sub SetEmailMergeNull()
            Me(Me.tableJob.EmailMergeColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsEmailMergeAttachNull() As Boolean
            Return Me.IsNull(Me.tableJob.EmailMergeAttachColumn)
        End Function

        Public Sub SetEmailMergeAttachNull()
            Me(Me.tableJob.EmailMergeAttachColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsNetworkfleetNull() As Boolean
            Return Me.IsNull(Me.tableJob.NetworkfleetColumn)
        End Function

        Public Sub SetNetworkfleetNull()
            Me(Me.tableJob.NetworkfleetColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsTextBytesNull() As Boolean
            Return Me.IsNull(Me.tableJob.TextBytesColumn)
        End Function

        Public Sub SetTextBytesNull()
            Me(Me.tableJob.TextBytesColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsAttachmentBytesNull() As Boolean
            Return Me.IsNull(Me.tableJob.AttachmentBytesColumn)
        End Function

        Public Sub SetAttachmentBytesNull()
            Me(Me.tableJob.AttachmentBytesColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsFleetmaticsNull() As Boolean
            Return Me.IsNull(Me.tableJob.FleetmaticsColumn)
        End Function

        Public Sub SetFleetmaticsNull()
            Me(Me.tableJob.FleetmaticsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsOverwriteAttachmentsNull() As Boolean
            Return Me.IsNull(Me.tableJob.OverwriteAttachmentsColumn)
        End Function

        Public Sub SetOverwriteAttachmentsNull()
            Me(Me.tableJob.OverwriteAttachmentsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSMSNull() As Boolean
            Return Me.IsNull(Me.tableJob.SMSColumn)
        End Function

        Public Sub SetSMSNull()
            Me(Me.tableJob.SMSColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsBeginDateBackgroundNull() As Boolean
            Return Me.IsNull(Me.tableJob.BeginDateBackgroundColumn)
        End Function

        Public Sub SetBeginDateBackgroundNull()
            Me(Me.tableJob.BeginDateBackgroundColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsDownloadBackgroundNull() As Boolean
            Return Me.IsNull(Me.tableJob.DownloadBackgroundColumn)
        End Function

        Public Sub SetDownloadBackgroundNull()
            Me(Me.tableJob.DownloadBackgroundColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsCommandLineJobNull() As Boolean
            Return Me.IsNull(Me.tableJob.CommandLineJobColumn)
        End Function

        Public Sub SetCommandLineJobNull()
            Me(Me.tableJob.CommandLineJobColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsCommandLineSubmissionNull() As Boolean
            Return Me.IsNull(Me.tableJob.CommandLineSubmissionColumn)
        End Function

        Public Sub SetCommandLineSubmissionNull()
            Me(Me.tableJob.CommandLineSubmissionColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSyncDispatchAllItemsNull() As Boolean
            Return Me.IsNull(Me.tableJob.SyncDispatchAllItemsColumn)
        End Function

        Public Sub SetSyncDispatchAllItemsNull()
            Me(Me.tableJob.SyncDispatchAllItemsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSyncDispatchIncludeFormParamsNull() As Boolean
            Return Me.IsNull(Me.tableJob.SyncDispatchIncludeFormParamsColumn)
        End Function

        Public Sub SetSyncDispatchIncludeFormParamsNull()
            Me(Me.tableJob.SyncDispatchIncludeFormParamsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSyncDispatchDetectActionChangesNull() As Boolean
            Return Me.IsNull(Me.tableJob.SyncDispatchDetectActionChangesColumn)
        End Function

        Public Sub SetSyncDispatchDetectActionChangesNull()
            Me(Me.tableJob.SyncDispatchDetectActionChangesColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSyncEditsNull() As Boolean
            Return Me.IsNull(Me.tableJob.SyncEditsColumn)
        End Function

        Public Sub SetSyncEditsNull()
            Me(Me.tableJob.SyncEditsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSyncDeletesNull() As Boolean
            Return Me.IsNull(Me.tableJob.SyncDeletesColumn)
        End Function

        Public Sub SetSyncDeletesNull()
            Me(Me.tableJob.SyncDeletesColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsGetDeletesNull() As Boolean
            Return Me.IsNull(Me.tableJob.GetDeletesColumn)
        End Function

        Public Sub SetGetDeletesNull()
            Me(Me.tableJob.GetDeletesColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsRemoveFromServerOnExportNull() As Boolean
            Return Me.IsNull(Me.tableJob.RemoveFromServerOnExportColumn)
        End Function

        Public Sub SetRemoveFromServerOnExportNull()
            Me(Me.tableJob.RemoveFromServerOnExportColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsReportTemplateKeyNull() As Boolean
            Return Me.IsNull(Me.tableJob.ReportTemplateKeyColumn)
        End Function

        Public Sub SetReportTemplateKeyNull()
            Me(Me.tableJob.ReportTemplateKeyColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsMaxReadFilesNull() As Boolean
            Return Me.IsNull(Me.tableJob.MaxReadFilesColumn)
        End Function

        Public Sub SetMaxReadFilesNull()
            Me(Me.tableJob.MaxReadFilesColumn) = Global.System.Convert.DBNull
        End Sub
    End Class

    Public Class JobRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As JobRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As JobRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As JobRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
