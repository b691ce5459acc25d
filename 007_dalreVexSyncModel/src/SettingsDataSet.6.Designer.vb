<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("SettingsDataSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class SettingsDataSet
    Inherits Global.System.Data.DataSet
    
    Private tableSettings As SettingsDataTable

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
            If (Not (ds.Tables("Settings")) Is Nothing) Then
                MyBase.Tables.Add(New SettingsDataTable(ds.Tables("Settings")))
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
    Public ReadOnly Property Settings() As SettingsDataTable
        Get
            Return Me.tableSettings
        End Get
    End Property

    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As SettingsDataSet = CType(MyBase.Clone,SettingsDataSet)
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
            If (Not (ds.Tables("Settings")) Is Nothing) Then
                MyBase.Tables.Add(New SettingsDataTable(ds.Tables("Settings")))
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
        Me.tableSettings = CType(MyBase.Tables("Settings"),SettingsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSettings) Is Nothing) Then
                Me.tableSettings.InitVars
            End If
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "SettingsDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/SettingsDataSet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableSettings = New SettingsDataTable()
        MyBase.Tables.Add(Me.tableSettings)
    End Sub

    Private Function ShouldSerializeSettings() As Boolean
        Return false
    End Function

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub

    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As SettingsDataSet = New SettingsDataSet()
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

    Public Delegate Sub SettingsRowChangeEventHandler(ByVal sender As Object, ByVal e As SettingsRowChangeEvent)

    Partial Public Class SettingsDataTable
        Inherits Global.System.Data.TypedTableBase(Of SettingsRow)
        
        Private columnUseTaskScheduler As Global.System.Data.DataColumn

        Private columnTaskSchedulerUser As Global.System.Data.DataColumn

        Private columnTaskSchedulerPassword As Global.System.Data.DataColumn

        Private columnRunTimer As Global.System.Data.DataColumn

        Private columnDebug As Global.System.Data.DataColumn

        Private columnSerialNumber As Global.System.Data.DataColumn

        Private columnUnicodeMode As Global.System.Data.DataColumn

        Private columnLanguage As Global.System.Data.DataColumn

        Private columnQBOToken As Global.System.Data.DataColumn

        Private columnQBOTokenSecret As Global.System.Data.DataColumn

        Private columnQBOCompany As Global.System.Data.DataColumn

        Private columnDropBoxToken As Global.System.Data.DataColumn

        Private columnDropBoxSecret As Global.System.Data.DataColumn

        Private columnBoxToken As Global.System.Data.DataColumn

        Private columnBoxTokenExpires As Global.System.Data.DataColumn

        Private columnBoxRefreshToken As Global.System.Data.DataColumn

        Private columnGoogleToken As Global.System.Data.DataColumn

        Private columnGoogleRefreshToken As Global.System.Data.DataColumn

        Private columnGoogleTokenIssued As Global.System.Data.DataColumn

        Private columnGoogleTokenExpiresInSeconds As Global.System.Data.DataColumn

        Private columnEvernoteConnected As Global.System.Data.DataColumn

        Private columnQBOExpire As Global.System.Data.DataColumn

        Private columnArchiveFolder As Global.System.Data.DataColumn

        Private columnAccountCode As Global.System.Data.DataColumn

        Private columnAccountEmail As Global.System.Data.DataColumn

        Private columnAccountPassword As Global.System.Data.DataColumn

        Private columnSqlBit As Global.System.Data.DataColumn

        Private columnSqlInt As Global.System.Data.DataColumn

        Private columnSqlFloat As Global.System.Data.DataColumn

        Private columnSqlDate As Global.System.Data.DataColumn

        Private columnSqlText As Global.System.Data.DataColumn

        Private columnSqlLongText As Global.System.Data.DataColumn

        Private columnSql2000LongText As Global.System.Data.DataColumn

        Private columnSqlBin As Global.System.Data.DataColumn

        Private columnSql2000Bin As Global.System.Data.DataColumn

        Private columnAccessBit As Global.System.Data.DataColumn

        Private columnAccessInt As Global.System.Data.DataColumn

        Private columnAccessFloat As Global.System.Data.DataColumn

        Private columnAccessDate As Global.System.Data.DataColumn

        Private columnAccessText As Global.System.Data.DataColumn

        Private columnAccessLongText As Global.System.Data.DataColumn

        Private columnAccessBin As Global.System.Data.DataColumn

        Private columnOracleBit As Global.System.Data.DataColumn

        Private columnOracleInt As Global.System.Data.DataColumn

        Private columnOracleFloat As Global.System.Data.DataColumn

        Private columnOracleDate As Global.System.Data.DataColumn

        Private columnOracleText As Global.System.Data.DataColumn

        Private columnOracleLongText As Global.System.Data.DataColumn

        Private columnOracleBin As Global.System.Data.DataColumn

        Private columnMySqlBit As Global.System.Data.DataColumn

        Private columnMySqlInt As Global.System.Data.DataColumn

        Private columnMySqlFloat As Global.System.Data.DataColumn

        Private columnMySqlDate As Global.System.Data.DataColumn

        Private columnMySqlText As Global.System.Data.DataColumn

        Private columnMySqlLongText As Global.System.Data.DataColumn

        Private columnMySqlBin As Global.System.Data.DataColumn

        Private columnAseBit As Global.System.Data.DataColumn

        Private columnAseInt As Global.System.Data.DataColumn

        Private columnAseFloat As Global.System.Data.DataColumn

        Private columnAseDate As Global.System.Data.DataColumn

        Private columnAseText As Global.System.Data.DataColumn

        Private columnAseLongText As Global.System.Data.DataColumn

        Private columnProxyExpect100Continue As Global.System.Data.DataColumn

        Private columnProxyAddress As Global.System.Data.DataColumn

        Private columnProxyPort As Global.System.Data.DataColumn

        Private columnProxyUser As Global.System.Data.DataColumn

        Private columnProxyPassword As Global.System.Data.DataColumn

        Private columnTimeServer As Global.System.Data.DataColumn

        Private columnBackEndTimeOutMinutes As Global.System.Data.DataColumn

        Private columnFrontEndTimeOutMinutes As Global.System.Data.DataColumn

        Private columnClearUnsetValues As Global.System.Data.DataColumn

        Private columnParseLogFiles As Global.System.Data.DataColumn

        Private columnFrontEndUrl As Global.System.Data.DataColumn

        Private columnBackEndUrl As Global.System.Data.DataColumn

        Private columnAttachSingleUnique As Global.System.Data.DataColumn

        Private columnArchiveDefault As Global.System.Data.DataColumn

        Private columnClickatellUser As Global.System.Data.DataColumn

        Private columnClickatellPassword As Global.System.Data.DataColumn

        Private columnClickatellApiId As Global.System.Data.DataColumn

        Private columnClickatellFrom As Global.System.Data.DataColumn

        Private columnClickatellConcat As Global.System.Data.DataColumn

        Private columnEmailNotification As Global.System.Data.DataColumn

        Private columnEmailFrom As Global.System.Data.DataColumn

        Private columnEmailTo As Global.System.Data.DataColumn

        Private columnEmailServer As Global.System.Data.DataColumn

        Private columnEmailPort As Global.System.Data.DataColumn

        Private columnEmailPassword As Global.System.Data.DataColumn

        Private columnEmailUsername As Global.System.Data.DataColumn

        Private columnEmailSSL As Global.System.Data.DataColumn

        Private columnEmailAttachFile As Global.System.Data.DataColumn

        Private columnEmailOnlyOnFailure As Global.System.Data.DataColumn

        Private columnSalesforceUser As Global.System.Data.DataColumn

        Private columnSalesforcePassword As Global.System.Data.DataColumn

        Private columnSalesforceSandbox As Global.System.Data.DataColumn

        Private columnEncryptionKey As Global.System.Data.DataColumn

        Private columnMaxNodesHighlight As Global.System.Data.DataColumn

        Private columnDispatchUseLocalTime As Global.System.Data.DataColumn

        Private columnSubmissionUseLocalTime As Global.System.Data.DataColumn

        Private columnDateFormat As Global.System.Data.DataColumn

        Private columnTimeFormat As Global.System.Data.DataColumn

        Private columnDateTimeFormat As Global.System.Data.DataColumn

        Private columnUpdateDate As Global.System.Data.DataColumn

        Private columnLogDaysToKeep As Global.System.Data.DataColumn

        Private columnArchiveDaysToKeep As Global.System.Data.DataColumn

        Private columnUseExcelStyleCalcs As Global.System.Data.DataColumn

        Private columnNetworkfleetToken As Global.System.Data.DataColumn

        Private columnNetworkfleetRefreshToken As Global.System.Data.DataColumn

        Private columnNetworkfleetTokenExpiresUtc As Global.System.Data.DataColumn

        Private columnNetworkfleetUsername As Global.System.Data.DataColumn

        Private columnNetworkfleetPassword As Global.System.Data.DataColumn

        Private columnSftpHost As Global.System.Data.DataColumn

        Private columnSftpPort As Global.System.Data.DataColumn

        Private columnSftpUsername As Global.System.Data.DataColumn

        Private columnSftpPassword As Global.System.Data.DataColumn

        Private columnOffsetSeconds As Global.System.Data.DataColumn

        Private columnFleetmaticsUsername As Global.System.Data.DataColumn

        Private columnFleetmaticsPassword As Global.System.Data.DataColumn

        Private columnOLEDBVersion As Global.System.Data.DataColumn

        Private columnSharepointUploadType As Global.System.Data.DataColumn

        Private columnSharepointUsername As Global.System.Data.DataColumn

        Private columnSharepointPassword As Global.System.Data.DataColumn

        Private columnSharepointAuthorizationType As Global.System.Data.DataColumn

        Private columnSharepointSiteUrl As Global.System.Data.DataColumn

        Private columnBackgroundProcessType As Global.System.Data.DataColumn

        Private columnUIScheduleAccount As Global.System.Data.DataColumn

        Private columnBackgroundDownload As Global.System.Data.DataColumn

        Private columnJobMonitorFolder As Global.System.Data.DataColumn

        Private columnUniqueFileNameTries As Global.System.Data.DataColumn

        Private columnCalculatedDateFormat As Global.System.Data.DataColumn

        Private columnMaxLookupDeleteAttempts As Global.System.Data.DataColumn

        Private columnHL7Monitor As Global.System.Data.DataColumn

        Private columnHL7MoveTo As Global.System.Data.DataColumn

        Private columnHL7FileSystemType As Global.System.Data.DataColumn

        Private columnQBORefreshToken As Global.System.Data.DataColumn

        Private columnSqlCmdTimeoutSeconds As Global.System.Data.DataColumn

        Private columnLanraZoUsername As Global.System.Data.DataColumn

        Private columnLanraZoPassword As Global.System.Data.DataColumn

        Private columnLanraZoSiteUrl As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "Settings"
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

        Public ReadOnly Property UseTaskSchedulerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUseTaskScheduler
            End Get
        End Property

        Public ReadOnly Property TaskSchedulerUserColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTaskSchedulerUser
            End Get
        End Property

        Public ReadOnly Property TaskSchedulerPasswordColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTaskSchedulerPassword
            End Get
        End Property

        Public ReadOnly Property RunTimerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRunTimer
            End Get
        End Property

        Public ReadOnly Property DebugColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDebug
            End Get
        End Property

        Public ReadOnly Property SerialNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSerialNumber
            End Get
        End Property

        Public ReadOnly Property UnicodeModeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUnicodeMode
            End Get
        End Property

        Public ReadOnly Property LanguageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLanguage
            End Get
        End Property

        Public ReadOnly Property QBOTokenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQBOToken
            End Get
        End Property

        Public ReadOnly Property QBOTokenSecretColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQBOTokenSecret
            End Get
        End Property

        Public ReadOnly Property QBOCompanyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQBOCompany
            End Get
        End Property

        Public ReadOnly Property DropBoxTokenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDropBoxToken
            End Get
        End Property

        Public ReadOnly Property DropBoxSecretColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDropBoxSecret
            End Get
        End Property

        Public ReadOnly Property BoxTokenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBoxToken
            End Get
        End Property

        Public ReadOnly Property BoxTokenExpiresColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBoxTokenExpires
            End Get
        End Property

        Public ReadOnly Property BoxRefreshTokenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBoxRefreshToken
            End Get
        End Property

        Public ReadOnly Property GoogleTokenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGoogleToken
            End Get
        End Property

        Public ReadOnly Property GoogleRefreshTokenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGoogleRefreshToken
            End Get
        End Property

        Public ReadOnly Property GoogleTokenIssuedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGoogleTokenIssued
            End Get
        End Property

        Public ReadOnly Property GoogleTokenExpiresInSecondsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGoogleTokenExpiresInSeconds
            End Get
        End Property

        Public ReadOnly Property EvernoteConnectedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEvernoteConnected
            End Get
        End Property

        Public ReadOnly Property QBOExpireColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQBOExpire
            End Get
        End Property

        Public ReadOnly Property ArchiveFolderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnArchiveFolder
            End Get
        End Property

        Public ReadOnly Property AccountCodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccountCode
            End Get
        End Property

        Public ReadOnly Property AccountEmailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccountEmail
            End Get
        End Property

        Public ReadOnly Property AccountPasswordColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccountPassword
            End Get
        End Property

        Public ReadOnly Property SqlBitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSqlBit
            End Get
        End Property

        Public ReadOnly Property SqlIntColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSqlInt
            End Get
        End Property

        Public ReadOnly Property SqlFloatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSqlFloat
            End Get
        End Property

        Public ReadOnly Property SqlDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSqlDate
            End Get
        End Property

        Public ReadOnly Property SqlTextColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSqlText
            End Get
        End Property

        Public ReadOnly Property SqlLongTextColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSqlLongText
            End Get
        End Property

        Public ReadOnly Property Sql2000LongTextColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSql2000LongText
            End Get
        End Property

        Public ReadOnly Property SqlBinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSqlBin
            End Get
        End Property

        Public ReadOnly Property Sql2000BinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSql2000Bin
            End Get
        End Property

        Public ReadOnly Property AccessBitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccessBit
            End Get
        End Property

        Public ReadOnly Property AccessIntColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccessInt
            End Get
        End Property

        Public ReadOnly Property AccessFloatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccessFloat
            End Get
        End Property

        Public ReadOnly Property AccessDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccessDate
            End Get
        End Property

        Public ReadOnly Property AccessTextColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccessText
            End Get
        End Property

        Public ReadOnly Property AccessLongTextColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccessLongText
            End Get
        End Property

        Public ReadOnly Property AccessBinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccessBin
            End Get
        End Property

        Public ReadOnly Property OracleBitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOracleBit
            End Get
        End Property

        Public ReadOnly Property OracleIntColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOracleInt
            End Get
        End Property

        Public ReadOnly Property OracleFloatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOracleFloat
            End Get
        End Property

        Public ReadOnly Property OracleDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOracleDate
            End Get
        End Property

        Public ReadOnly Property OracleTextColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOracleText
            End Get
        End Property

        Public ReadOnly Property OracleLongTextColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOracleLongText
            End Get
        End Property

        Public ReadOnly Property OracleBinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOracleBin
            End Get
        End Property

        Public ReadOnly Property MySqlBitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMySqlBit
            End Get
        End Property

        Public ReadOnly Property MySqlIntColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMySqlInt
            End Get
        End Property

        Public ReadOnly Property MySqlFloatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMySqlFloat
            End Get
        End Property

        Public ReadOnly Property MySqlDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMySqlDate
            End Get
        End Property

        Public ReadOnly Property MySqlTextColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMySqlText
            End Get
        End Property

        Public ReadOnly Property MySqlLongTextColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMySqlLongText
            End Get
        End Property

        Public ReadOnly Property MySqlBinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMySqlBin
            End Get
        End Property

        Public ReadOnly Property AseBitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAseBit
            End Get
        End Property

        Public ReadOnly Property AseIntColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAseInt
            End Get
        End Property

        Public ReadOnly Property AseFloatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAseFloat
            End Get
        End Property

        Public ReadOnly Property AseDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAseDate
            End Get
        End Property

        Public ReadOnly Property AseTextColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAseText
            End Get
        End Property

        Public ReadOnly Property AseLongTextColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAseLongText
            End Get
        End Property

        Public ReadOnly Property ProxyExpect100ContinueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProxyExpect100Continue
            End Get
        End Property

        Public ReadOnly Property ProxyAddressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProxyAddress
            End Get
        End Property

        Public ReadOnly Property ProxyPortColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProxyPort
            End Get
        End Property

        Public ReadOnly Property ProxyUserColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProxyUser
            End Get
        End Property

        Public ReadOnly Property ProxyPasswordColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProxyPassword
            End Get
        End Property

        Public ReadOnly Property TimeServerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTimeServer
            End Get
        End Property

        Public ReadOnly Property BackEndTimeOutMinutesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBackEndTimeOutMinutes
            End Get
        End Property

        Public ReadOnly Property FrontEndTimeOutMinutesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFrontEndTimeOutMinutes
            End Get
        End Property

        Public ReadOnly Property ClearUnsetValuesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClearUnsetValues
            End Get
        End Property

        Public ReadOnly Property ParseLogFilesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnParseLogFiles
            End Get
        End Property

        Public ReadOnly Property FrontEndUrlColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFrontEndUrl
            End Get
        End Property

        Public ReadOnly Property BackEndUrlColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBackEndUrl
            End Get
        End Property

        Public ReadOnly Property AttachSingleUniqueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAttachSingleUnique
            End Get
        End Property

        Public ReadOnly Property ArchiveDefaultColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnArchiveDefault
            End Get
        End Property

        Public ReadOnly Property ClickatellUserColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClickatellUser
            End Get
        End Property

        Public ReadOnly Property ClickatellPasswordColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClickatellPassword
            End Get
        End Property

        Public ReadOnly Property ClickatellApiIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClickatellApiId
            End Get
        End Property

        Public ReadOnly Property ClickatellFromColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClickatellFrom
            End Get
        End Property

        Public ReadOnly Property ClickatellConcatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClickatellConcat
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

        Public ReadOnly Property EmailUsernameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmailUsername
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

        Public ReadOnly Property EmailOnlyOnFailureColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmailOnlyOnFailure
            End Get
        End Property

        Public ReadOnly Property SalesforceUserColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSalesforceUser
            End Get
        End Property

        Public ReadOnly Property SalesforcePasswordColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSalesforcePassword
            End Get
        End Property

        Public ReadOnly Property SalesforceSandboxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSalesforceSandbox
            End Get
        End Property

        Public ReadOnly Property EncryptionKeyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEncryptionKey
            End Get
        End Property

        Public ReadOnly Property MaxNodesHighlightColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMaxNodesHighlight
            End Get
        End Property

        Public ReadOnly Property DispatchUseLocalTimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDispatchUseLocalTime
            End Get
        End Property

        Public ReadOnly Property SubmissionUseLocalTimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSubmissionUseLocalTime
            End Get
        End Property

        Public ReadOnly Property DateFormatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDateFormat
            End Get
        End Property

        Public ReadOnly Property TimeFormatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTimeFormat
            End Get
        End Property

        Public ReadOnly Property DateTimeFormatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDateTimeFormat
            End Get
        End Property

        Public ReadOnly Property UpdateDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUpdateDate
            End Get
        End Property

        Public ReadOnly Property LogDaysToKeepColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLogDaysToKeep
            End Get
        End Property

        Public ReadOnly Property ArchiveDaysToKeepColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnArchiveDaysToKeep
            End Get
        End Property

        Public ReadOnly Property UseExcelStyleCalcsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUseExcelStyleCalcs
            End Get
        End Property

        Public ReadOnly Property NetworkfleetTokenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNetworkfleetToken
            End Get
        End Property

        Public ReadOnly Property NetworkfleetRefreshTokenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNetworkfleetRefreshToken
            End Get
        End Property

        Public ReadOnly Property NetworkfleetTokenExpiresUtcColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNetworkfleetTokenExpiresUtc
            End Get
        End Property

        Public ReadOnly Property NetworkfleetUsernameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNetworkfleetUsername
            End Get
        End Property

        Public ReadOnly Property NetworkfleetPasswordColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNetworkfleetPassword
            End Get
        End Property

        Public ReadOnly Property SftpHostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSftpHost
            End Get
        End Property

        Public ReadOnly Property SftpPortColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSftpPort
            End Get
        End Property

        Public ReadOnly Property SftpUsernameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSftpUsername
            End Get
        End Property

        Public ReadOnly Property SftpPasswordColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSftpPassword
            End Get
        End Property

        Public ReadOnly Property OffsetSecondsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOffsetSeconds
            End Get
        End Property

        Public ReadOnly Property FleetmaticsUsernameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFleetmaticsUsername
            End Get
        End Property

        Public ReadOnly Property FleetmaticsPasswordColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFleetmaticsPassword
            End Get
        End Property

        Public ReadOnly Property OLEDBVersionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOLEDBVersion
            End Get
        End Property

        Public ReadOnly Property SharepointUploadTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSharepointUploadType
            End Get
        End Property

        Public ReadOnly Property SharepointUsernameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSharepointUsername
            End Get
        End Property

        Public ReadOnly Property SharepointPasswordColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSharepointPassword
            End Get
        End Property

        Public ReadOnly Property SharepointAuthorizationTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSharepointAuthorizationType
            End Get
        End Property

        Public ReadOnly Property SharepointSiteUrlColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSharepointSiteUrl
            End Get
        End Property

        Public ReadOnly Property BackgroundProcessTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBackgroundProcessType
            End Get
        End Property

        Public ReadOnly Property UIScheduleAccountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUIScheduleAccount
            End Get
        End Property

        Public ReadOnly Property BackgroundDownloadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBackgroundDownload
            End Get
        End Property

        Public ReadOnly Property JobMonitorFolderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJobMonitorFolder
            End Get
        End Property

        Public ReadOnly Property UniqueFileNameTriesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUniqueFileNameTries
            End Get
        End Property

        Public ReadOnly Property CalculatedDateFormatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCalculatedDateFormat
            End Get
        End Property

        Public ReadOnly Property MaxLookupDeleteAttemptsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMaxLookupDeleteAttempts
            End Get
        End Property

        Public ReadOnly Property HL7MonitorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHL7Monitor
            End Get
        End Property

        Public ReadOnly Property HL7MoveToColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHL7MoveTo
            End Get
        End Property

        Public ReadOnly Property HL7FileSystemTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHL7FileSystemType
            End Get
        End Property
    End Class

    Partial Public Class SettingsRow
        Inherits Global.System.Data.DataRow
        
        Public Property SftpUsername() As String
            Get
                Try 
                    Return CType(Me(Me.tableSettings.SftpUsernameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SftpUsername' in table 'Settings' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSettings.SftpUsernameColumn) = value
            End Set
        End Property

        Public Property SftpPassword() As String
            Get
                Try 
                    Return CType(Me(Me.tableSettings.SftpPasswordColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SftpPassword' in table 'Settings' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSettings.SftpPasswordColumn) = value
            End Set
        End Property

        Public Property OffsetSeconds() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSettings.OffsetSecondsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OffsetSeconds' in table 'Settings' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSettings.OffsetSecondsColumn) = value
            End Set
        End Property

        Public Property FleetmaticsUsername() As String
            Get
                Try 
                    Return CType(Me(Me.tableSettings.FleetmaticsUsernameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FleetmaticsUsername' in table 'Settings' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSettings.FleetmaticsUsernameColumn) = value
            End Set
        End Property

        Public Property FleetmaticsPassword() As String
            Get
                Try 
                    Return CType(Me(Me.tableSettings.FleetmaticsPasswordColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FleetmaticsPassword' in table 'Settings' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSettings.FleetmaticsPasswordColumn) = value
            End Set
        End Property

        Public Property OLEDBVersion() As Short
            Get
                Try 
                    Return CType(Me(Me.tableSettings.OLEDBVersionColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OLEDBVersion' in table 'Settings' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSettings.OLEDBVersionColumn) = value
            End Set
        End Property

        Public Property SharepointUploadType() As String
            Get
                Try 
                    Return CType(Me(Me.tableSettings.SharepointUploadTypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SharepointUploadType' in table 'Settings' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSettings.SharepointUploadTypeColumn) = value
            End Set
        End Property

        Public Property SharepointUsername() As String
            Get
                Try 
                    Return CType(Me(Me.tableSettings.SharepointUsernameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SharepointUsername' in table 'Settings' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSettings.SharepointUsernameColumn) = value
            End Set
        End Property

        Public Property SharepointPassword() As String
            Get
                Try 
                    Return CType(Me(Me.tableSettings.SharepointPasswordColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SharepointPassword' in table 'Settings' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSettings.SharepointPasswordColumn) = value
            End Set
        End Property

        Public Property SharepointAuthorizationType() As Short
            Get
                Try 
                    Return CType(Me(Me.tableSettings.SharepointAuthorizationTypeColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SharepointAuthorizationType' in table 'Settings' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSettings.SharepointAuthorizationTypeColumn) = value
            End Set
        End Property

        Public Property SharepointSiteUrl() As String
            Get
                Try 
                    Return CType(Me(Me.tableSettings.SharepointSiteUrlColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SharepointSiteUrl' in table 'Settings' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSettings.SharepointSiteUrlColumn) = value
            End Set
        End Property

        Public Property BackgroundProcessType() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSettings.BackgroundProcessTypeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BackgroundProcessType' in table 'Settings' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSettings.BackgroundProcessTypeColumn) = value
            End Set
        End Property

        Public Property UIScheduleAccount() As String
            Get
                Try 
                    Return CType(Me(Me.tableSettings.UIScheduleAccountColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UIScheduleAccount' in table 'Settings' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSettings.UIScheduleAccountColumn) = value
            End Set
        End Property

        Public Property BackgroundDownload() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSettings.BackgroundDownloadColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BackgroundDownload' in table 'Settings' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSettings.BackgroundDownloadColumn) = value
            End Set
        End Property

        Public Property JobMonitorFolder() As String
            Get
                Try 
                    Return CType(Me(Me.tableSettings.JobMonitorFolderColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'JobMonitorFolder' in table 'Settings' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSettings.JobMonitorFolderColumn) = value
            End Set
        End Property

        Public Property UniqueFileNameTries() As Short
            Get
                Try 
                    Return CType(Me(Me.tableSettings.UniqueFileNameTriesColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UniqueFileNameTries' in table 'Settings' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSettings.UniqueFileNameTriesColumn) = value
            End Set
        End Property

        Public Property CalculatedDateFormat() As String
            Get
                Try 
                    Return CType(Me(Me.tableSettings.CalculatedDateFormatColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CalculatedDateFormat' in table 'Settings' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSettings.CalculatedDateFormatColumn) = value
            End Set
        End Property

        Public Property MaxLookupDeleteAttempts() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSettings.MaxLookupDeleteAttemptsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MaxLookupDeleteAttempts' in table 'Settings' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSettings.MaxLookupDeleteAttemptsColumn) = value
            End Set
        End Property

        Public Property HL7Monitor() As String
            Get
                Try 
                    Return CType(Me(Me.tableSettings.HL7MonitorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HL7Monitor' in table 'Settings' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSettings.HL7MonitorColumn) = value
            End Set
        End Property

        Public Property HL7MoveTo() As String
            Get
                Try 
                    Return CType(Me(Me.tableSettings.HL7MoveToColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HL7MoveTo' in table 'Settings' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSettings.HL7MoveToColumn) = value
            End Set
        End Property

        Public Property HL7FileSystemType() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSettings.HL7FileSystemTypeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HL7FileSystemType' in table 'Settings' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSettings.HL7FileSystemTypeColumn) = value
            End Set
        End Property

        Public Property QBORefreshToken() As String
            Get
                Try 
                    Return CType(Me(Me.tableSettings.QBORefreshTokenColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'QBORefreshToken' in table 'Settings' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSettings.QBORefreshTokenColumn) = value
            End Set
        End Property

        Public Property SqlCmdTimeoutSeconds() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSettings.SqlCmdTimeoutSecondsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SqlCmdTimeoutSeconds' in table 'Settings' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSettings.SqlCmdTimeoutSecondsColumn) = value
            End Set
        End Property

        Public Property LanraZoUsername() As String
            Get
                Try 
                    Return CType(Me(Me.tableSettings.LanraZoUsernameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LanraZoUsername' in table 'Settings' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSettings.LanraZoUsernameColumn) = value
            End Set
        End Property

        Public Property LanraZoPassword() As String
            Get
                Try 
                    Return CType(Me(Me.tableSettings.LanraZoPasswordColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LanraZoPassword' in table 'Settings' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSettings.LanraZoPasswordColumn) = value
            End Set
        End Property

        Public Property LanraZoSiteUrl() As String
            Get
                Try 
                    Return CType(Me(Me.tableSettings.LanraZoSiteUrlColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LanraZoSiteUrl' in table 'Settings' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSettings.LanraZoSiteUrlColumn) = value
            End Set
        End Property

        Public Function IsUseTaskSchedulerNull() As Boolean
            Return Me.IsNull(Me.tableSettings.UseTaskSchedulerColumn)
        End Function

        Public Sub SetUseTaskSchedulerNull()
            Me(Me.tableSettings.UseTaskSchedulerColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsTaskSchedulerUserNull() As Boolean
            Return Me.IsNull(Me.tableSettings.TaskSchedulerUserColumn)
        End Function

        Public Sub SetTaskSchedulerUserNull()
            Me(Me.tableSettings.TaskSchedulerUserColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsTaskSchedulerPasswordNull() As Boolean
            Return Me.IsNull(Me.tableSettings.TaskSchedulerPasswordColumn)
        End Function

        Public Sub SetTaskSchedulerPasswordNull()
            Me(Me.tableSettings.TaskSchedulerPasswordColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsRunTimerNull() As Boolean
            Return Me.IsNull(Me.tableSettings.RunTimerColumn)
        End Function

        Public Sub SetRunTimerNull()
            Me(Me.tableSettings.RunTimerColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsDebugNull() As Boolean
            Return Me.IsNull(Me.tableSettings.DebugColumn)
        End Function

        Public Sub SetDebugNull()
            Me(Me.tableSettings.DebugColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSerialNumberNull() As Boolean
            Return Me.IsNull(Me.tableSettings.SerialNumberColumn)
        End Function

        Public Sub SetSerialNumberNull()
            Me(Me.tableSettings.SerialNumberColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsUnicodeModeNull() As Boolean
            Return Me.IsNull(Me.tableSettings.UnicodeModeColumn)
        End Function

        Public Sub SetUnicodeModeNull()
            Me(Me.tableSettings.UnicodeModeColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsLanguageNull() As Boolean
            Return Me.IsNull(Me.tableSettings.LanguageColumn)
        End Function

        Public Sub SetLanguageNull()
            Me(Me.tableSettings.LanguageColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsQBOTokenNull() As Boolean
            Return Me.IsNull(Me.tableSettings.QBOTokenColumn)
        End Function

        Public Sub SetQBOTokenNull()
            Me(Me.tableSettings.QBOTokenColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsQBOTokenSecretNull() As Boolean
            Return Me.IsNull(Me.tableSettings.QBOTokenSecretColumn)
        End Function

        Public Sub SetQBOTokenSecretNull()
            Me(Me.tableSettings.QBOTokenSecretColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsQBOCompanyNull() As Boolean
            Return Me.IsNull(Me.tableSettings.QBOCompanyColumn)
        End Function

        Public Sub SetQBOCompanyNull()
            Me(Me.tableSettings.QBOCompanyColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsDropBoxTokenNull() As Boolean
            Return Me.IsNull(Me.tableSettings.DropBoxTokenColumn)
        End Function

        Public Sub SetDropBoxTokenNull()
            Me(Me.tableSettings.DropBoxTokenColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsDropBoxSecretNull() As Boolean
            Return Me.IsNull(Me.tableSettings.DropBoxSecretColumn)
        End Function

        Public Sub SetDropBoxSecretNull()
            Me(Me.tableSettings.DropBoxSecretColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsBoxTokenNull() As Boolean
            Return Me.IsNull(Me.tableSettings.BoxTokenColumn)
        End Function

        Public Sub SetBoxTokenNull()
            Me(Me.tableSettings.BoxTokenColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsBoxTokenExpiresNull() As Boolean
            Return Me.IsNull(Me.tableSettings.BoxTokenExpiresColumn)
        End Function

        Public Sub SetBoxTokenExpiresNull()
            Me(Me.tableSettings.BoxTokenExpiresColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsBoxRefreshTokenNull() As Boolean
            Return Me.IsNull(Me.tableSettings.BoxRefreshTokenColumn)
        End Function

        Public Sub SetBoxRefreshTokenNull()
            Me(Me.tableSettings.BoxRefreshTokenColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsGoogleTokenNull() As Boolean
            Return Me.IsNull(Me.tableSettings.GoogleTokenColumn)
        End Function

        Public Sub SetGoogleTokenNull()
            Me(Me.tableSettings.GoogleTokenColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsGoogleRefreshTokenNull() As Boolean
            Return Me.IsNull(Me.tableSettings.GoogleRefreshTokenColumn)
        End Function

        Public Sub SetGoogleRefreshTokenNull()
            Me(Me.tableSettings.GoogleRefreshTokenColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsGoogleTokenIssuedNull() As Boolean
            Return Me.IsNull(Me.tableSettings.GoogleTokenIssuedColumn)
        End Function

        Public Sub SetGoogleTokenIssuedNull()
            Me(Me.tableSettings.GoogleTokenIssuedColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsGoogleTokenExpiresInSecondsNull() As Boolean
            Return Me.IsNull(Me.tableSettings.GoogleTokenExpiresInSecondsColumn)
        End Function

        Public Sub SetGoogleTokenExpiresInSecondsNull()
            Me(Me.tableSettings.GoogleTokenExpiresInSecondsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsEvernoteConnectedNull() As Boolean
            Return Me.IsNull(Me.tableSettings.EvernoteConnectedColumn)
        End Function

        Public Sub SetEvernoteConnectedNull()
            Me(Me.tableSettings.EvernoteConnectedColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsQBOExpireNull() As Boolean
            Return Me.IsNull(Me.tableSettings.QBOExpireColumn)
        End Function

        Public Sub SetQBOExpireNull()
            Me(Me.tableSettings.QBOExpireColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsArchiveFolderNull() As Boolean
            Return Me.IsNull(Me.tableSettings.ArchiveFolderColumn)
        End Function

        Public Sub SetArchiveFolderNull()
            Me(Me.tableSettings.ArchiveFolderColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsAccountCodeNull() As Boolean
            Return Me.IsNull(Me.tableSettings.AccountCodeColumn)
        End Function

        Public Sub SetAccountCodeNull()
            Me(Me.tableSettings.AccountCodeColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsAccountEmailNull() As Boolean
            Return Me.IsNull(Me.tableSettings.AccountEmailColumn)
        End Function

        Public Sub SetAccountEmailNull()
            Me(Me.tableSettings.AccountEmailColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsAccountPasswordNull() As Boolean
            Return Me.IsNull(Me.tableSettings.AccountPasswordColumn)
        End Function

        Public Sub SetAccountPasswordNull()
            Me(Me.tableSettings.AccountPasswordColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSqlBitNull() As Boolean
            Return Me.IsNull(Me.tableSettings.SqlBitColumn)
        End Function

        Public Sub SetSqlBitNull()
            Me(Me.tableSettings.SqlBitColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSqlIntNull() As Boolean
            Return Me.IsNull(Me.tableSettings.SqlIntColumn)
        End Function

        Public Sub SetSqlIntNull()
            Me(Me.tableSettings.SqlIntColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSqlFloatNull() As Boolean
            Return Me.IsNull(Me.tableSettings.SqlFloatColumn)
        End Function

        Public Sub SetSqlFloatNull()
            Me(Me.tableSettings.SqlFloatColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSqlDateNull() As Boolean
            Return Me.IsNull(Me.tableSettings.SqlDateColumn)
        End Function

        Public Sub SetSqlDateNull()
            Me(Me.tableSettings.SqlDateColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSqlTextNull() As Boolean
            Return Me.IsNull(Me.tableSettings.SqlTextColumn)
        End Function

        Public Sub SetSqlTextNull()
            Me(Me.tableSettings.SqlTextColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSqlLongTextNull() As Boolean
            Return Me.IsNull(Me.tableSettings.SqlLongTextColumn)
        End Function

        Public Sub SetSqlLongTextNull()
            Me(Me.tableSettings.SqlLongTextColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSql2000LongTextNull() As Boolean
            Return Me.IsNull(Me.tableSettings.Sql2000LongTextColumn)
        End Function

        Public Sub SetSql2000LongTextNull()
            Me(Me.tableSettings.Sql2000LongTextColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSqlBinNull() As Boolean
            Return Me.IsNull(Me.tableSettings.SqlBinColumn)
        End Function

        Public Sub SetSqlBinNull()
            Me(Me.tableSettings.SqlBinColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSql2000BinNull() As Boolean
            Return Me.IsNull(Me.tableSettings.Sql2000BinColumn)
        End Function

        Public Sub SetSql2000BinNull()
            Me(Me.tableSettings.Sql2000BinColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsAccessBitNull() As Boolean
            Return Me.IsNull(Me.tableSettings.AccessBitColumn)
        End Function

        Public Sub SetAccessBitNull()
            Me(Me.tableSettings.AccessBitColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsAccessIntNull() As Boolean
            Return Me.IsNull(Me.tableSettings.AccessIntColumn)
        End Function

        Public Sub SetAccessIntNull()
            Me(Me.tableSettings.AccessIntColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsAccessFloatNull() As Boolean
            Return Me.IsNull(Me.tableSettings.AccessFloatColumn)
        End Function

        Public Sub SetAccessFloatNull()
            Me(Me.tableSettings.AccessFloatColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsAccessDateNull() As Boolean
            Return Me.IsNull(Me.tableSettings.AccessDateColumn)
        End Function

        Public Sub SetAccessDateNull()
            Me(Me.tableSettings.AccessDateColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsAccessTextNull() As Boolean
            Return Me.IsNull(Me.tableSettings.AccessTextColumn)
        End Function

        Public Sub SetAccessTextNull()
            Me(Me.tableSettings.AccessTextColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsAccessLongTextNull() As Boolean
            Return Me.IsNull(Me.tableSettings.AccessLongTextColumn)
        End Function

        Public Sub SetAccessLongTextNull()
            Me(Me.tableSettings.AccessLongTextColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsAccessBinNull() As Boolean
            Return Me.IsNull(Me.tableSettings.AccessBinColumn)
        End Function

        Public Sub SetAccessBinNull()
            Me(Me.tableSettings.AccessBinColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsOracleBitNull() As Boolean
            Return Me.IsNull(Me.tableSettings.OracleBitColumn)
        End Function

        Public Sub SetOracleBitNull()
            Me(Me.tableSettings.OracleBitColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsOracleIntNull() As Boolean
            Return Me.IsNull(Me.tableSettings.OracleIntColumn)
        End Function

        Public Sub SetOracleIntNull()
            Me(Me.tableSettings.OracleIntColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsOracleFloatNull() As Boolean
            Return Me.IsNull(Me.tableSettings.OracleFloatColumn)
        End Function

        Public Sub SetOracleFloatNull()
            Me(Me.tableSettings.OracleFloatColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsOracleDateNull() As Boolean
            Return Me.IsNull(Me.tableSettings.OracleDateColumn)
        End Function

        Public Sub SetOracleDateNull()
            Me(Me.tableSettings.OracleDateColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsOracleTextNull() As Boolean
            Return Me.IsNull(Me.tableSettings.OracleTextColumn)
        End Function

        Public Sub SetOracleTextNull()
            Me(Me.tableSettings.OracleTextColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsOracleLongTextNull() As Boolean
            Return Me.IsNull(Me.tableSettings.OracleLongTextColumn)
        End Function

        Public Sub SetOracleLongTextNull()
            Me(Me.tableSettings.OracleLongTextColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsOracleBinNull() As Boolean
            Return Me.IsNull(Me.tableSettings.OracleBinColumn)
        End Function

        Public Sub SetOracleBinNull()
            Me(Me.tableSettings.OracleBinColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsMySqlBitNull() As Boolean
            Return Me.IsNull(Me.tableSettings.MySqlBitColumn)
        End Function

        Public Sub SetMySqlBitNull()
            Me(Me.tableSettings.MySqlBitColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsMySqlIntNull() As Boolean
            Return Me.IsNull(Me.tableSettings.MySqlIntColumn)
        End Function

        Public Sub SetMySqlIntNull()
            Me(Me.tableSettings.MySqlIntColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsMySqlFloatNull() As Boolean
            Return Me.IsNull(Me.tableSettings.MySqlFloatColumn)
        End Function

        Public Sub SetMySqlFloatNull()
            Me(Me.tableSettings.MySqlFloatColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsMySqlDateNull() As Boolean
            Return Me.IsNull(Me.tableSettings.MySqlDateColumn)
        End Function

        Public Sub SetMySqlDateNull()
            Me(Me.tableSettings.MySqlDateColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsMySqlTextNull() As Boolean
            Return Me.IsNull(Me.tableSettings.MySqlTextColumn)
        End Function

        Public Sub SetMySqlTextNull()
            Me(Me.tableSettings.MySqlTextColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsMySqlLongTextNull() As Boolean
            Return Me.IsNull(Me.tableSettings.MySqlLongTextColumn)
        End Function

        Public Sub SetMySqlLongTextNull()
            Me(Me.tableSettings.MySqlLongTextColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsMySqlBinNull() As Boolean
            Return Me.IsNull(Me.tableSettings.MySqlBinColumn)
        End Function

        Public Sub SetMySqlBinNull()
            Me(Me.tableSettings.MySqlBinColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsAseBitNull() As Boolean
            Return Me.IsNull(Me.tableSettings.AseBitColumn)
        End Function

        Public Sub SetAseBitNull()
            Me(Me.tableSettings.AseBitColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsAseIntNull() As Boolean
            Return Me.IsNull(Me.tableSettings.AseIntColumn)
        End Function

        Public Sub SetAseIntNull()
            Me(Me.tableSettings.AseIntColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsAseFloatNull() As Boolean
            Return Me.IsNull(Me.tableSettings.AseFloatColumn)
        End Function

        Public Sub SetAseFloatNull()
            Me(Me.tableSettings.AseFloatColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsAseDateNull() As Boolean
            Return Me.IsNull(Me.tableSettings.AseDateColumn)
        End Function

        Public Sub SetAseDateNull()
            Me(Me.tableSettings.AseDateColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsAseTextNull() As Boolean
            Return Me.IsNull(Me.tableSettings.AseTextColumn)
        End Function

        Public Sub SetAseTextNull()
            Me(Me.tableSettings.AseTextColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsAseLongTextNull() As Boolean
            Return Me.IsNull(Me.tableSettings.AseLongTextColumn)
        End Function

        Public Sub SetAseLongTextNull()
            Me(Me.tableSettings.AseLongTextColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsProxyExpect100ContinueNull() As Boolean
            Return Me.IsNull(Me.tableSettings.ProxyExpect100ContinueColumn)
        End Function

        Public Sub SetProxyExpect100ContinueNull()
            Me(Me.tableSettings.ProxyExpect100ContinueColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsProxyAddressNull() As Boolean
            Return Me.IsNull(Me.tableSettings.ProxyAddressColumn)
        End Function

        Public Sub SetProxyAddressNull()
            Me(Me.tableSettings.ProxyAddressColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsProxyPortNull() As Boolean
            Return Me.IsNull(Me.tableSettings.ProxyPortColumn)
        End Function

        Public Sub SetProxyPortNull()
            Me(Me.tableSettings.ProxyPortColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsProxyUserNull() As Boolean
            Return Me.IsNull(Me.tableSettings.ProxyUserColumn)
        End Function

        Public Sub SetProxyUserNull()
            Me(Me.tableSettings.ProxyUserColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsProxyPasswordNull() As Boolean
            Return Me.IsNull(Me.tableSettings.ProxyPasswordColumn)
        End Function

        Public Sub SetProxyPasswordNull()
            Me(Me.tableSettings.ProxyPasswordColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsTimeServerNull() As Boolean
            Return Me.IsNull(Me.tableSettings.TimeServerColumn)
        End Function

        Public Sub SetTimeServerNull()
            Me(Me.tableSettings.TimeServerColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsBackEndTimeOutMinutesNull() As Boolean
            Return Me.IsNull(Me.tableSettings.BackEndTimeOutMinutesColumn)
        End Function

        Public Sub SetBackEndTimeOutMinutesNull()
            Me(Me.tableSettings.BackEndTimeOutMinutesColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsFrontEndTimeOutMinutesNull() As Boolean
            Return Me.IsNull(Me.tableSettings.FrontEndTimeOutMinutesColumn)
        End Function

        Public Sub SetFrontEndTimeOutMinutesNull()
            Me(Me.tableSettings.FrontEndTimeOutMinutesColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsClearUnsetValuesNull() As Boolean
            Return Me.IsNull(Me.tableSettings.ClearUnsetValuesColumn)
        End Function

        Public Sub SetClearUnsetValuesNull()
            Me(Me.tableSettings.ClearUnsetValuesColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsParseLogFilesNull() As Boolean
            Return Me.IsNull(Me.tableSettings.ParseLogFilesColumn)
        End Function

        Public Sub SetParseLogFilesNull()
            Me(Me.tableSettings.ParseLogFilesColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsFrontEndUrlNull() As Boolean
            Return Me.IsNull(Me.tableSettings.FrontEndUrlColumn)
        End Function

        Public Sub SetFrontEndUrlNull()
            Me(Me.tableSettings.FrontEndUrlColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsBackEndUrlNull() As Boolean
            Return Me.IsNull(Me.tableSettings.BackEndUrlColumn)
        End Function

        Public Sub SetBackEndUrlNull()
            Me(Me.tableSettings.BackEndUrlColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsAttachSingleUniqueNull() As Boolean
            Return Me.IsNull(Me.tableSettings.AttachSingleUniqueColumn)
        End Function

        Public Sub SetAttachSingleUniqueNull()
            Me(Me.tableSettings.AttachSingleUniqueColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsArchiveDefaultNull() As Boolean
            Return Me.IsNull(Me.tableSettings.ArchiveDefaultColumn)
        End Function

        Public Sub SetArchiveDefaultNull()
            Me(Me.tableSettings.ArchiveDefaultColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsClickatellUserNull() As Boolean
            Return Me.IsNull(Me.tableSettings.ClickatellUserColumn)
        End Function

        Public Sub SetClickatellUserNull()
            Me(Me.tableSettings.ClickatellUserColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsClickatellPasswordNull() As Boolean
            Return Me.IsNull(Me.tableSettings.ClickatellPasswordColumn)
        End Function

        Public Sub SetClickatellPasswordNull()
            Me(Me.tableSettings.ClickatellPasswordColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsClickatellApiIdNull() As Boolean
            Return Me.IsNull(Me.tableSettings.ClickatellApiIdColumn)
        End Function

        Public Sub SetClickatellApiIdNull()
            Me(Me.tableSettings.ClickatellApiIdColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsClickatellFromNull() As Boolean
            Return Me.IsNull(Me.tableSettings.ClickatellFromColumn)
        End Function

        Public Sub SetClickatellFromNull()
            Me(Me.tableSettings.ClickatellFromColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsClickatellConcatNull() As Boolean
            Return Me.IsNull(Me.tableSettings.ClickatellConcatColumn)
        End Function

        Public Sub SetClickatellConcatNull()
            Me(Me.tableSettings.ClickatellConcatColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsEmailNotificationNull() As Boolean
            Return Me.IsNull(Me.tableSettings.EmailNotificationColumn)
        End Function

        Public Sub SetEmailNotificationNull()
            Me(Me.tableSettings.EmailNotificationColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsEmailFromNull() As Boolean
            Return Me.IsNull(Me.tableSettings.EmailFromColumn)
        End Function

        Public Sub SetEmailFromNull()
            Me(Me.tableSettings.EmailFromColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsEmailToNull() As Boolean
            Return Me.IsNull(Me.tableSettings.EmailToColumn)
        End Function

        Public Sub SetEmailToNull()
            Me(Me.tableSettings.EmailToColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsEmailServerNull() As Boolean
            Return Me.IsNull(Me.tableSettings.EmailServerColumn)
        End Function

        Public Sub SetEmailServerNull()
            Me(Me.tableSettings.EmailServerColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsEmailPortNull() As Boolean
            Return Me.IsNull(Me.tableSettings.EmailPortColumn)
        End Function

        Public Sub SetEmailPortNull()
            Me(Me.tableSettings.EmailPortColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsEmailPasswordNull() As Boolean
            Return Me.IsNull(Me.tableSettings.EmailPasswordColumn)
        End Function

        Public Sub SetEmailPasswordNull()
            Me(Me.tableSettings.EmailPasswordColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsEmailUsernameNull() As Boolean
            Return Me.IsNull(Me.tableSettings.EmailUsernameColumn)
        End Function

        Public Sub SetEmailUsernameNull()
            Me(Me.tableSettings.EmailUsernameColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsEmailSSLNull() As Boolean
            Return Me.IsNull(Me.tableSettings.EmailSSLColumn)
        End Function

        Public Sub SetEmailSSLNull()
            Me(Me.tableSettings.EmailSSLColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsEmailAttachFileNull() As Boolean
            Return Me.IsNull(Me.tableSettings.EmailAttachFileColumn)
        End Function

        Public Sub SetEmailAttachFileNull()
            Me(Me.tableSettings.EmailAttachFileColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsEmailOnlyOnFailureNull() As Boolean
            Return Me.IsNull(Me.tableSettings.EmailOnlyOnFailureColumn)
        End Function

        Public Sub SetEmailOnlyOnFailureNull()
            Me(Me.tableSettings.EmailOnlyOnFailureColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSalesforceUserNull() As Boolean
            Return Me.IsNull(Me.tableSettings.SalesforceUserColumn)
        End Function

        Public Sub SetSalesforceUserNull()
            Me(Me.tableSettings.SalesforceUserColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSalesforcePasswordNull() As Boolean
            Return Me.IsNull(Me.tableSettings.SalesforcePasswordColumn)
        End Function

        Public Sub SetSalesforcePasswordNull()
            Me(Me.tableSettings.SalesforcePasswordColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSalesforceSandboxNull() As Boolean
            Return Me.IsNull(Me.tableSettings.SalesforceSandboxColumn)
        End Function

        Public Sub SetSalesforceSandboxNull()
            Me(Me.tableSettings.SalesforceSandboxColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsEncryptionKeyNull() As Boolean
            Return Me.IsNull(Me.tableSettings.EncryptionKeyColumn)
        End Function

        Public Sub SetEncryptionKeyNull()
            Me(Me.tableSettings.EncryptionKeyColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsMaxNodesHighlightNull() As Boolean
            Return Me.IsNull(Me.tableSettings.MaxNodesHighlightColumn)
        End Function

        Public Sub SetMaxNodesHighlightNull()
            Me(Me.tableSettings.MaxNodesHighlightColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsDispatchUseLocalTimeNull() As Boolean
            Return Me.IsNull(Me.tableSettings.DispatchUseLocalTimeColumn)
        End Function

        Public Sub SetDispatchUseLocalTimeNull()
            Me(Me.tableSettings.DispatchUseLocalTimeColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSubmissionUseLocalTimeNull() As Boolean
            Return Me.IsNull(Me.tableSettings.SubmissionUseLocalTimeColumn)
        End Function

        Public Sub SetSubmissionUseLocalTimeNull()
            Me(Me.tableSettings.SubmissionUseLocalTimeColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsDateFormatNull() As Boolean
            Return Me.IsNull(Me.tableSettings.DateFormatColumn)
        End Function

        Public Sub SetDateFormatNull()
            Me(Me.tableSettings.DateFormatColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsTimeFormatNull() As Boolean
            Return Me.IsNull(Me.tableSettings.TimeFormatColumn)
        End Function

        Public Sub SetTimeFormatNull()
            Me(Me.tableSettings.TimeFormatColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsDateTimeFormatNull() As Boolean
            Return Me.IsNull(Me.tableSettings.DateTimeFormatColumn)
        End Function

        Public Sub SetDateTimeFormatNull()
            Me(Me.tableSettings.DateTimeFormatColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsUpdateDateNull() As Boolean
            Return Me.IsNull(Me.tableSettings.UpdateDateColumn)
        End Function

        Public Sub SetUpdateDateNull()
            Me(Me.tableSettings.UpdateDateColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsLogDaysToKeepNull() As Boolean
            Return Me.IsNull(Me.tableSettings.LogDaysToKeepColumn)
        End Function

        Public Sub SetLogDaysToKeepNull()
            Me(Me.tableSettings.LogDaysToKeepColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsArchiveDaysToKeepNull() As Boolean
            Return Me.IsNull(Me.tableSettings.ArchiveDaysToKeepColumn)
        End Function

        Public Sub SetArchiveDaysToKeepNull()
            Me(Me.tableSettings.ArchiveDaysToKeepColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsUseExcelStyleCalcsNull() As Boolean
            Return Me.IsNull(Me.tableSettings.UseExcelStyleCalcsColumn)
        End Function

        Public Sub SetUseExcelStyleCalcsNull()
            Me(Me.tableSettings.UseExcelStyleCalcsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsNetworkfleetTokenNull() As Boolean
            Return Me.IsNull(Me.tableSettings.NetworkfleetTokenColumn)
        End Function

        Public Sub SetNetworkfleetTokenNull()
            Me(Me.tableSettings.NetworkfleetTokenColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsNetworkfleetRefreshTokenNull() As Boolean
            Return Me.IsNull(Me.tableSettings.NetworkfleetRefreshTokenColumn)
        End Function

        Public Sub SetNetworkfleetRefreshTokenNull()
            Me(Me.tableSettings.NetworkfleetRefreshTokenColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsNetworkfleetTokenExpiresUtcNull() As Boolean
            Return Me.IsNull(Me.tableSettings.NetworkfleetTokenExpiresUtcColumn)
        End Function

        Public Sub SetNetworkfleetTokenExpiresUtcNull()
            Me(Me.tableSettings.NetworkfleetTokenExpiresUtcColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsNetworkfleetUsernameNull() As Boolean
            Return Me.IsNull(Me.tableSettings.NetworkfleetUsernameColumn)
        End Function

        Public Sub SetNetworkfleetUsernameNull()
            Me(Me.tableSettings.NetworkfleetUsernameColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsNetworkfleetPasswordNull() As Boolean
            Return Me.IsNull(Me.tableSettings.NetworkfleetPasswordColumn)
        End Function

        Public Sub SetNetworkfleetPasswordNull()
            Me(Me.tableSettings.NetworkfleetPasswordColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSftpHostNull() As Boolean
            Return Me.IsNull(Me.tableSettings.SftpHostColumn)
        End Function

        Public Sub SetSftpHostNull()
            Me(Me.tableSettings.SftpHostColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSftpPortNull() As Boolean
            Return Me.IsNull(Me.tableSettings.SftpPortColumn)
        End Function

        Public Sub SetSftpPortNull()
            Me(Me.tableSettings.SftpPortColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSftpUsernameNull() As Boolean
            Return Me.IsNull(Me.tableSettings.SftpUsernameColumn)
        End Function

        Public Sub SetSftpUsernameNull()
            Me(Me.tableSettings.SftpUsernameColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSftpPasswordNull() As Boolean
            Return Me.IsNull(Me.tableSettings.SftpPasswordColumn)
        End Function

        Public Sub SetSftpPasswordNull()
            Me(Me.tableSettings.SftpPasswordColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsOffsetSecondsNull() As Boolean
            Return Me.IsNull(Me.tableSettings.OffsetSecondsColumn)
        End Function

        Public Sub SetOffsetSecondsNull()
            Me(Me.tableSettings.OffsetSecondsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsFleetmaticsUsernameNull() As Boolean
            Return Me.IsNull(Me.tableSettings.FleetmaticsUsernameColumn)
        End Function

        Public Sub SetFleetmaticsUsernameNull()
            Me(Me.tableSettings.FleetmaticsUsernameColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsFleetmaticsPasswordNull() As Boolean
            Return Me.IsNull(Me.tableSettings.FleetmaticsPasswordColumn)
        End Function

        Public Sub SetFleetmaticsPasswordNull()
            Me(Me.tableSettings.FleetmaticsPasswordColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsOLEDBVersionNull() As Boolean
            Return Me.IsNull(Me.tableSettings.OLEDBVersionColumn)
        End Function

        Public Sub SetOLEDBVersionNull()
            Me(Me.tableSettings.OLEDBVersionColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSharepointUploadTypeNull() As Boolean
            Return Me.IsNull(Me.tableSettings.SharepointUploadTypeColumn)
        End Function

        Public Sub SetSharepointUploadTypeNull()
            Me(Me.tableSettings.SharepointUploadTypeColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSharepointUsernameNull() As Boolean
            Return Me.IsNull(Me.tableSettings.SharepointUsernameColumn)
        End Function

        Public Sub SetSharepointUsernameNull()
            Me(Me.tableSettings.SharepointUsernameColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSharepointPasswordNull() As Boolean
            Return Me.IsNull(Me.tableSettings.SharepointPasswordColumn)
        End Function

        Public Sub SetSharepointPasswordNull()
            Me(Me.tableSettings.SharepointPasswordColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSharepointAuthorizationTypeNull() As Boolean
            Return Me.IsNull(Me.tableSettings.SharepointAuthorizationTypeColumn)
        End Function

        Public Sub SetSharepointAuthorizationTypeNull()
            Me(Me.tableSettings.SharepointAuthorizationTypeColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSharepointSiteUrlNull() As Boolean
            Return Me.IsNull(Me.tableSettings.SharepointSiteUrlColumn)
        End Function

        Public Sub SetSharepointSiteUrlNull()
            Me(Me.tableSettings.SharepointSiteUrlColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsBackgroundProcessTypeNull() As Boolean
            Return Me.IsNull(Me.tableSettings.BackgroundProcessTypeColumn)
        End Function

        Public Sub SetBackgroundProcessTypeNull()
            Me(Me.tableSettings.BackgroundProcessTypeColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsUIScheduleAccountNull() As Boolean
            Return Me.IsNull(Me.tableSettings.UIScheduleAccountColumn)
        End Function

        Public Sub SetUIScheduleAccountNull()
            Me(Me.tableSettings.UIScheduleAccountColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsBackgroundDownloadNull() As Boolean
            Return Me.IsNull(Me.tableSettings.BackgroundDownloadColumn)
        End Function

        Public Sub SetBackgroundDownloadNull()
            Me(Me.tableSettings.BackgroundDownloadColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsJobMonitorFolderNull() As Boolean
            Return Me.IsNull(Me.tableSettings.JobMonitorFolderColumn)
        End Function

        Public Sub SetJobMonitorFolderNull()
            Me(Me.tableSettings.JobMonitorFolderColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsUniqueFileNameTriesNull() As Boolean
            Return Me.IsNull(Me.tableSettings.UniqueFileNameTriesColumn)
        End Function

        Public Sub SetUniqueFileNameTriesNull()
            Me(Me.tableSettings.UniqueFileNameTriesColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsCalculatedDateFormatNull() As Boolean
            Return Me.IsNull(Me.tableSettings.CalculatedDateFormatColumn)
        End Function

        Public Sub SetCalculatedDateFormatNull()
            Me(Me.tableSettings.CalculatedDateFormatColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsMaxLookupDeleteAttemptsNull() As Boolean
            Return Me.IsNull(Me.tableSettings.MaxLookupDeleteAttemptsColumn)
        End Function

        Public Sub SetMaxLookupDeleteAttemptsNull()
            Me(Me.tableSettings.MaxLookupDeleteAttemptsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsHL7MonitorNull() As Boolean
            Return Me.IsNull(Me.tableSettings.HL7MonitorColumn)
        End Function

        Public Sub SetHL7MonitorNull()
            Me(Me.tableSettings.HL7MonitorColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsHL7MoveToNull() As Boolean
            Return Me.IsNull(Me.tableSettings.HL7MoveToColumn)
        End Function

        Public Sub SetHL7MoveToNull()
            Me(Me.tableSettings.HL7MoveToColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsHL7FileSystemTypeNull() As Boolean
            Return Me.IsNull(Me.tableSettings.HL7FileSystemTypeColumn)
        End Function

        Public Sub SetHL7FileSystemTypeNull()
            Me(Me.tableSettings.HL7FileSystemTypeColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsQBORefreshTokenNull() As Boolean
            Return Me.IsNull(Me.tableSettings.QBORefreshTokenColumn)
        End Function

        Public Sub SetQBORefreshTokenNull()
            Me(Me.tableSettings.QBORefreshTokenColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSqlCmdTimeoutSecondsNull() As Boolean
            Return Me.IsNull(Me.tableSettings.SqlCmdTimeoutSecondsColumn)
        End Function

        Public Sub SetSqlCmdTimeoutSecondsNull()
            Me(Me.tableSettings.SqlCmdTimeoutSecondsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsLanraZoUsernameNull() As Boolean
            Return Me.IsNull(Me.tableSettings.LanraZoUsernameColumn)
        End Function

        Public Sub SetLanraZoUsernameNull()
            Me(Me.tableSettings.LanraZoUsernameColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsLanraZoPasswordNull() As Boolean
            Return Me.IsNull(Me.tableSettings.LanraZoPasswordColumn)
        End Function

        Public Sub SetLanraZoPasswordNull()
            Me(Me.tableSettings.LanraZoPasswordColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsLanraZoSiteUrlNull() As Boolean
            Return Me.IsNull(Me.tableSettings.LanraZoSiteUrlColumn)
        End Function

        Public Sub SetLanraZoSiteUrlNull()
            Me(Me.tableSettings.LanraZoSiteUrlColumn) = Global.System.Convert.DBNull
        End Sub
    End Class

    Public Class SettingsRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As SettingsRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As SettingsRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As SettingsRow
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
