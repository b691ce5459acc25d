<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("AccountsDataSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class AccountsDataSet
    Inherits Global.System.Data.DataSet
    
    Private tableAccount As AccountDataTable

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
            If (Not (ds.Tables("Account")) Is Nothing) Then
                MyBase.Tables.Add(New AccountDataTable(ds.Tables("Account")))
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
    Public ReadOnly Property Account() As AccountDataTable
        Get
            Return Me.tableAccount
        End Get
    End Property

    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As AccountsDataSet = CType(MyBase.Clone,AccountsDataSet)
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
            If (Not (ds.Tables("Account")) Is Nothing) Then
                MyBase.Tables.Add(New AccountDataTable(ds.Tables("Account")))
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
        Me.tableAccount = CType(MyBase.Tables("Account"),AccountDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAccount) Is Nothing) Then
                Me.tableAccount.InitVars
            End If
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "AccountsDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/AccountsDataSet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableAccount = New AccountDataTable()
        MyBase.Tables.Add(Me.tableAccount)
    End Sub

    Private Function ShouldSerializeAccount() As Boolean
        Return false
    End Function

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub

    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As AccountsDataSet = New AccountsDataSet()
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

    Partial Public Class AccountDataTable
        Inherits Global.System.Data.TypedTableBase(Of AccountRow)
        
        Private columnAccountID As Global.System.Data.DataColumn

        Private columnAccountName As Global.System.Data.DataColumn

        Private columnPreviousAccountName As Global.System.Data.DataColumn

        Private columnAccountPaidStatus As Global.System.Data.DataColumn

        Private columnAccountStatus As Global.System.Data.DataColumn

        Private columnSeatUse As Global.System.Data.DataColumn

        Private columnSeatExpireDate As Global.System.Data.DataColumn

        Private columnSeatFeatures As Global.System.Data.DataColumn

        Private columnSeatMessage As Global.System.Data.DataColumn

        Private columnDevices As Global.System.Data.DataColumn

        Private columnSubmissionJobs As Global.System.Data.DataColumn

        Private columnSubmissionRecords As Global.System.Data.DataColumn

        Private columnSubmissionRuns As Global.System.Data.DataColumn

        Private columnSubmissionErrors As Global.System.Data.DataColumn

        Private columnLookupJobs As Global.System.Data.DataColumn

        Private columnLookupRecords As Global.System.Data.DataColumn

        Private columnLookupRuns As Global.System.Data.DataColumn

        Private columnLookupErrors As Global.System.Data.DataColumn

        Private columnDispatchJobs As Global.System.Data.DataColumn

        Private columnDispatchRecords As Global.System.Data.DataColumn

        Private columnDispatchRuns As Global.System.Data.DataColumn

        Private columnDispatchErrors As Global.System.Data.DataColumn

        Private columnGpsJobs As Global.System.Data.DataColumn

        Private columnGpsRecords As Global.System.Data.DataColumn

        Private columnGpsRuns As Global.System.Data.DataColumn

        Private columnGpsErrors As Global.System.Data.DataColumn

        Private columnTextBytes As Global.System.Data.DataColumn

        Private columnAttachmentBytes As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "Account"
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

        Public ReadOnly Property AccountIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccountID
            End Get
        End Property

        Public ReadOnly Property AccountNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccountName
            End Get
        End Property

        Public ReadOnly Property PreviousAccountNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPreviousAccountName
            End Get
        End Property

        Public ReadOnly Property AccountPaidStatusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccountPaidStatus
            End Get
        End Property

        Public ReadOnly Property AccountStatusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccountStatus
            End Get
        End Property

        Public ReadOnly Property SeatUseColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSeatUse
            End Get
        End Property

        Public ReadOnly Property SeatExpireDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSeatExpireDate
            End Get
        End Property

        Public ReadOnly Property SeatFeaturesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSeatFeatures
            End Get
        End Property

        Public ReadOnly Property SeatMessageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSeatMessage
            End Get
        End Property

        Public ReadOnly Property DevicesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDevices
            End Get
        End Property

        Public ReadOnly Property SubmissionJobsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSubmissionJobs
            End Get
        End Property

        Public ReadOnly Property SubmissionRecordsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSubmissionRecords
            End Get
        End Property

        Public ReadOnly Property SubmissionRunsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSubmissionRuns
            End Get
        End Property

        Public ReadOnly Property SubmissionErrorsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSubmissionErrors
            End Get
        End Property

        Public ReadOnly Property LookupJobsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLookupJobs
            End Get
        End Property

        Public ReadOnly Property LookupRecordsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLookupRecords
            End Get
        End Property

        Public ReadOnly Property LookupRunsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLookupRuns
            End Get
        End Property

        Public ReadOnly Property LookupErrorsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLookupErrors
            End Get
        End Property

        Public ReadOnly Property DispatchJobsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDispatchJobs
            End Get
        End Property

        Public ReadOnly Property DispatchRecordsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDispatchRecords
            End Get
        End Property

        Public ReadOnly Property DispatchRunsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDispatchRuns
            End Get
        End Property

        Public ReadOnly Property DispatchErrorsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDispatchErrors
            End Get
        End Property

        Public ReadOnly Property GpsJobsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGpsJobs
            End Get
        End Property

        Public ReadOnly Property GpsRecordsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGpsRecords
            End Get
        End Property

        Public ReadOnly Property GpsRunsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGpsRuns
            End Get
        End Property

        Public ReadOnly Property GpsErrorsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGpsErrors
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

        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As AccountRow
            Get
                Return CType(Me.Rows(index),AccountRow)
            End Get
        End Property

        Public Overloads Sub AddAccountRow(ByVal row As AccountRow)
            Me.Rows.Add(row)
        End Sub

        Public Function FindByAccountID(ByVal AccountID As String) As AccountRow
            Return CType(Me.Rows.Find(New Object() {AccountID}),AccountRow)
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As AccountDataTable = CType(MyBase.Clone,AccountDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New AccountDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnAccountID = MyBase.Columns("AccountID")
            Me.columnAccountName = MyBase.Columns("AccountName")
            Me.columnPreviousAccountName = MyBase.Columns("PreviousAccountName")
            Me.columnAccountPaidStatus = MyBase.Columns("AccountPaidStatus")
            Me.columnAccountStatus = MyBase.Columns("AccountStatus")
            Me.columnSeatUse = MyBase.Columns("SeatUse")
            Me.columnSeatExpireDate = MyBase.Columns("SeatExpireDate")
            Me.columnSeatFeatures = MyBase.Columns("SeatFeatures")
            Me.columnSeatMessage = MyBase.Columns("SeatMessage")
            Me.columnDevices = MyBase.Columns("Devices")
            Me.columnSubmissionJobs = MyBase.Columns("SubmissionJobs")
            Me.columnSubmissionRecords = MyBase.Columns("SubmissionRecords")
            Me.columnSubmissionRuns = MyBase.Columns("SubmissionRuns")
            Me.columnSubmissionErrors = MyBase.Columns("SubmissionErrors")
            Me.columnLookupJobs = MyBase.Columns("LookupJobs")
            Me.columnLookupRecords = MyBase.Columns("LookupRecords")
            Me.columnLookupRuns = MyBase.Columns("LookupRuns")
            Me.columnLookupErrors = MyBase.Columns("LookupErrors")
            Me.columnDispatchJobs = MyBase.Columns("DispatchJobs")
            Me.columnDispatchRecords = MyBase.Columns("DispatchRecords")
            Me.columnDispatchRuns = MyBase.Columns("DispatchRuns")
            Me.columnDispatchErrors = MyBase.Columns("DispatchErrors")
            Me.columnGpsJobs = MyBase.Columns("GpsJobs")
            Me.columnGpsRecords = MyBase.Columns("GpsRecords")
            Me.columnGpsRuns = MyBase.Columns("GpsRuns")
            Me.columnGpsErrors = MyBase.Columns("GpsErrors")
            Me.columnTextBytes = MyBase.Columns("TextBytes")
            Me.columnAttachmentBytes = MyBase.Columns("AttachmentBytes")
        End Sub

        Private Sub InitClass()
            Me.columnAccountID = New Global.System.Data.DataColumn("AccountID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccountID)
            Me.columnAccountName = New Global.System.Data.DataColumn("AccountName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccountName)
            Me.columnPreviousAccountName = New Global.System.Data.DataColumn("PreviousAccountName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPreviousAccountName)
            Me.columnAccountPaidStatus = New Global.System.Data.DataColumn("AccountPaidStatus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccountPaidStatus)
            Me.columnAccountStatus = New Global.System.Data.DataColumn("AccountStatus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccountStatus)
            Me.columnSeatUse = New Global.System.Data.DataColumn("SeatUse", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSeatUse)
            Me.columnSeatExpireDate = New Global.System.Data.DataColumn("SeatExpireDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSeatExpireDate)
            Me.columnSeatFeatures = New Global.System.Data.DataColumn("SeatFeatures", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSeatFeatures)
            Me.columnSeatMessage = New Global.System.Data.DataColumn("SeatMessage", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSeatMessage)
            Me.columnDevices = New Global.System.Data.DataColumn("Devices", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDevices)
            Me.columnSubmissionJobs = New Global.System.Data.DataColumn("SubmissionJobs", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSubmissionJobs)
            Me.columnSubmissionRecords = New Global.System.Data.DataColumn("SubmissionRecords", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSubmissionRecords)
            Me.columnSubmissionRuns = New Global.System.Data.DataColumn("SubmissionRuns", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSubmissionRuns)
            Me.columnSubmissionErrors = New Global.System.Data.DataColumn("SubmissionErrors", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSubmissionErrors)
            Me.columnLookupJobs = New Global.System.Data.DataColumn("LookupJobs", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLookupJobs)
            Me.columnLookupRecords = New Global.System.Data.DataColumn("LookupRecords", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLookupRecords)
            Me.columnLookupRuns = New Global.System.Data.DataColumn("LookupRuns", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLookupRuns)
            Me.columnLookupErrors = New Global.System.Data.DataColumn("LookupErrors", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLookupErrors)
            Me.columnDispatchJobs = New Global.System.Data.DataColumn("DispatchJobs", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDispatchJobs)
            Me.columnDispatchRecords = New Global.System.Data.DataColumn("DispatchRecords", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDispatchRecords)
            Me.columnDispatchRuns = New Global.System.Data.DataColumn("DispatchRuns", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDispatchRuns)
            Me.columnDispatchErrors = New Global.System.Data.DataColumn("DispatchErrors", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDispatchErrors)
            Me.columnGpsJobs = New Global.System.Data.DataColumn("GpsJobs", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGpsJobs)
            Me.columnGpsRecords = New Global.System.Data.DataColumn("GpsRecords", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGpsRecords)
            Me.columnGpsRuns = New Global.System.Data.DataColumn("GpsRuns", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGpsRuns)
            Me.columnGpsErrors = New Global.System.Data.DataColumn("GpsErrors", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGpsErrors)
            Me.columnTextBytes = New Global.System.Data.DataColumn("TextBytes", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTextBytes)
            Me.columnAttachmentBytes = New Global.System.Data.DataColumn("AttachmentBytes", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAttachmentBytes)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("AccountKey1", New Global.System.Data.DataColumn() {Me.columnAccountID}, true))
            Me.columnAccountID.AllowDBNull = false
            Me.columnAccountID.Unique = true
            Me.columnSubmissionJobs.DefaultValue = CType(0,Integer)
            Me.columnSubmissionRecords.DefaultValue = CType(0,Integer)
            Me.columnSubmissionRuns.DefaultValue = CType(0,Integer)
            Me.columnSubmissionErrors.DefaultValue = CType(0,Integer)
            Me.columnLookupJobs.DefaultValue = CType(0,Integer)
            Me.columnLookupRecords.DefaultValue = CType(0,Integer)
            Me.columnLookupRuns.DefaultValue = CType(0,Integer)
            Me.columnLookupErrors.DefaultValue = CType(0,Integer)
            Me.columnDispatchJobs.DefaultValue = CType(0,Integer)
            Me.columnDispatchRecords.DefaultValue = CType(0,Integer)
            Me.columnDispatchRuns.DefaultValue = CType(0,Integer)
            Me.columnDispatchErrors.DefaultValue = CType(0,Integer)
            Me.columnGpsJobs.DefaultValue = CType(0,Integer)
            Me.columnGpsRecords.DefaultValue = CType(0,Integer)
            Me.columnGpsRuns.DefaultValue = CType(0,Integer)
            Me.columnGpsErrors.DefaultValue = CType(0,Integer)
            Me.columnTextBytes.DefaultValue = CType(0,Double)
            Me.columnAttachmentBytes.DefaultValue = CType(0,Double)
        End Sub

        Public Function NewAccountRow() As AccountRow
            Return CType(Me.NewRow,AccountRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New AccountRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(AccountRow)
        End Function

        Public Sub RemoveAccountRow(ByVal row As AccountRow)
            Me.Rows.Remove(row)
        End Sub
    End Class

    Partial Public Class AccountRow
        Inherits Global.System.Data.DataRow
        
        Private tableAccount As AccountDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAccount = CType(Me.Table,AccountDataTable)
        End Sub

        Public Property AccountID() As String
            Get
                Return CType(Me(Me.tableAccount.AccountIDColumn),String)
            End Get
            Set
                Me(Me.tableAccount.AccountIDColumn) = value
            End Set
        End Property

        Public Property AccountName() As String
            Get
                Try 
                    Return CType(Me(Me.tableAccount.AccountNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AccountName' in table 'Account' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccount.AccountNameColumn) = value
            End Set
        End Property

        Public Property PreviousAccountName() As String
            Get
                Try 
                    Return CType(Me(Me.tableAccount.PreviousAccountNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PreviousAccountName' in table 'Account' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccount.PreviousAccountNameColumn) = value
            End Set
        End Property

        Public Property AccountPaidStatus() As String
            Get
                Try 
                    Return CType(Me(Me.tableAccount.AccountPaidStatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AccountPaidStatus' in table 'Account' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccount.AccountPaidStatusColumn) = value
            End Set
        End Property

        Public Property AccountStatus() As String
            Get
                Try 
                    Return CType(Me(Me.tableAccount.AccountStatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AccountStatus' in table 'Account' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccount.AccountStatusColumn) = value
            End Set
        End Property

        Public Property SeatUse() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableAccount.SeatUseColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SeatUse' in table 'Account' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccount.SeatUseColumn) = value
            End Set
        End Property

        Public Property SeatExpireDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableAccount.SeatExpireDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SeatExpireDate' in table 'Account' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccount.SeatExpireDateColumn) = value
            End Set
        End Property

        Public Property SeatFeatures() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAccount.SeatFeaturesColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SeatFeatures' in table 'Account' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccount.SeatFeaturesColumn) = value
            End Set
        End Property

        Public Property SeatMessage() As String
            Get
                Try 
                    Return CType(Me(Me.tableAccount.SeatMessageColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SeatMessage' in table 'Account' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccount.SeatMessageColumn) = value
            End Set
        End Property

        Public Property Devices() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAccount.DevicesColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Devices' in table 'Account' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccount.DevicesColumn) = value
            End Set
        End Property

        Public Property SubmissionJobs() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAccount.SubmissionJobsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SubmissionJobs' in table 'Account' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccount.SubmissionJobsColumn) = value
            End Set
        End Property

        Public Property SubmissionRecords() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAccount.SubmissionRecordsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SubmissionRecords' in table 'Account' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccount.SubmissionRecordsColumn) = value
            End Set
        End Property

        Public Property SubmissionRuns() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAccount.SubmissionRunsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SubmissionRuns' in table 'Account' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccount.SubmissionRunsColumn) = value
            End Set
        End Property

        Public Property SubmissionErrors() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAccount.SubmissionErrorsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SubmissionErrors' in table 'Account' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccount.SubmissionErrorsColumn) = value
            End Set
        End Property

        Public Property LookupJobs() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAccount.LookupJobsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LookupJobs' in table 'Account' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccount.LookupJobsColumn) = value
            End Set
        End Property

        Public Property LookupRecords() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAccount.LookupRecordsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LookupRecords' in table 'Account' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccount.LookupRecordsColumn) = value
            End Set
        End Property

        Public Property LookupRuns() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAccount.LookupRunsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LookupRuns' in table 'Account' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccount.LookupRunsColumn) = value
            End Set
        End Property

        Public Property LookupErrors() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAccount.LookupErrorsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LookupErrors' in table 'Account' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccount.LookupErrorsColumn) = value
            End Set
        End Property

        Public Property DispatchJobs() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAccount.DispatchJobsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DispatchJobs' in table 'Account' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccount.DispatchJobsColumn) = value
            End Set
        End Property

        Public Property DispatchRecords() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAccount.DispatchRecordsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DispatchRecords' in table 'Account' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccount.DispatchRecordsColumn) = value
            End Set
        End Property

        Public Property DispatchRuns() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAccount.DispatchRunsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DispatchRuns' in table 'Account' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccount.DispatchRunsColumn) = value
            End Set
        End Property

        Public Property DispatchErrors() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAccount.DispatchErrorsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DispatchErrors' in table 'Account' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccount.DispatchErrorsColumn) = value
            End Set
        End Property

        Public Property GpsJobs() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAccount.GpsJobsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GpsJobs' in table 'Account' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccount.GpsJobsColumn) = value
            End Set
        End Property

        Public Property GpsRecords() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAccount.GpsRecordsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GpsRecords' in table 'Account' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccount.GpsRecordsColumn) = value
            End Set
        End Property

        Public Property GpsRuns() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAccount.GpsRunsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GpsRuns' in table 'Account' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccount.GpsRunsColumn) = value
            End Set
        End Property

        Public Property GpsErrors() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAccount.GpsErrorsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GpsErrors' in table 'Account' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccount.GpsErrorsColumn) = value
            End Set
        End Property

        Public Property TextBytes() As Double
            Get
                Try 
                    Return CType(Me(Me.tableAccount.TextBytesColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TextBytes' in table 'Account' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccount.TextBytesColumn) = value
            End Set
        End Property

        Public Property AttachmentBytes() As Double
            Get
                Try 
                    Return CType(Me(Me.tableAccount.AttachmentBytesColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AttachmentBytes' in table 'Account' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccount.AttachmentBytesColumn) = value
            End Set
        End Property

        Public Function IsAccountNameNull() As Boolean
            Return Me.IsNull(Me.tableAccount.AccountNameColumn)
        End Function

        Public Sub SetAccountNameNull()
            Me(Me.tableAccount.AccountNameColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsPreviousAccountNameNull() As Boolean
            Return Me.IsNull(Me.tableAccount.PreviousAccountNameColumn)
        End Function

        Public Sub SetPreviousAccountNameNull()
            Me(Me.tableAccount.PreviousAccountNameColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsAccountPaidStatusNull() As Boolean
            Return Me.IsNull(Me.tableAccount.AccountPaidStatusColumn)
        End Function

        Public Sub SetAccountPaidStatusNull()
            Me(Me.tableAccount.AccountPaidStatusColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsAccountStatusNull() As Boolean
            Return Me.IsNull(Me.tableAccount.AccountStatusColumn)
        End Function

        Public Sub SetAccountStatusNull()
            Me(Me.tableAccount.AccountStatusColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSeatUseNull() As Boolean
            Return Me.IsNull(Me.tableAccount.SeatUseColumn)
        End Function

        Public Sub SetSeatUseNull()
            Me(Me.tableAccount.SeatUseColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSeatExpireDateNull() As Boolean
            Return Me.IsNull(Me.tableAccount.SeatExpireDateColumn)
        End Function

        Public Sub SetSeatExpireDateNull()
            Me(Me.tableAccount.SeatExpireDateColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSeatFeaturesNull() As Boolean
            Return Me.IsNull(Me.tableAccount.SeatFeaturesColumn)
        End Function

        Public Sub SetSeatFeaturesNull()
            Me(Me.tableAccount.SeatFeaturesColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSeatMessageNull() As Boolean
            Return Me.IsNull(Me.tableAccount.SeatMessageColumn)
        End Function

        Public Sub SetSeatMessageNull()
            Me(Me.tableAccount.SeatMessageColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsDevicesNull() As Boolean
            Return Me.IsNull(Me.tableAccount.DevicesColumn)
        End Function

        Public Sub SetDevicesNull()
            Me(Me.tableAccount.DevicesColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSubmissionJobsNull() As Boolean
            Return Me.IsNull(Me.tableAccount.SubmissionJobsColumn)
        End Function

        Public Sub SetSubmissionJobsNull()
            Me(Me.tableAccount.SubmissionJobsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSubmissionRecordsNull() As Boolean
            Return Me.IsNull(Me.tableAccount.SubmissionRecordsColumn)
        End Function

        Public Sub SetSubmissionRecordsNull()
            Me(Me.tableAccount.SubmissionRecordsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSubmissionRunsNull() As Boolean
            Return Me.IsNull(Me.tableAccount.SubmissionRunsColumn)
        End Function

        Public Sub SetSubmissionRunsNull()
            Me(Me.tableAccount.SubmissionRunsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSubmissionErrorsNull() As Boolean
            Return Me.IsNull(Me.tableAccount.SubmissionErrorsColumn)
        End Function

        Public Sub SetSubmissionErrorsNull()
            Me(Me.tableAccount.SubmissionErrorsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsLookupJobsNull() As Boolean
            Return Me.IsNull(Me.tableAccount.LookupJobsColumn)
        End Function

        Public Sub SetLookupJobsNull()
            Me(Me.tableAccount.LookupJobsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsLookupRecordsNull() As Boolean
            Return Me.IsNull(Me.tableAccount.LookupRecordsColumn)
        End Function

        Public Sub SetLookupRecordsNull()
            Me(Me.tableAccount.LookupRecordsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsLookupRunsNull() As Boolean
            Return Me.IsNull(Me.tableAccount.LookupRunsColumn)
        End Function

        Public Sub SetLookupRunsNull()
            Me(Me.tableAccount.LookupRunsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsLookupErrorsNull() As Boolean
            Return Me.IsNull(Me.tableAccount.LookupErrorsColumn)
        End Function

        Public Sub SetLookupErrorsNull()
            Me(Me.tableAccount.LookupErrorsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsDispatchJobsNull() As Boolean
            Return Me.IsNull(Me.tableAccount.DispatchJobsColumn)
        End Function

        Public Sub SetDispatchJobsNull()
            Me(Me.tableAccount.DispatchJobsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsDispatchRecordsNull() As Boolean
            Return Me.IsNull(Me.tableAccount.DispatchRecordsColumn)
        End Function

        Public Sub SetDispatchRecordsNull()
            Me(Me.tableAccount.DispatchRecordsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsDispatchRunsNull() As Boolean
            Return Me.IsNull(Me.tableAccount.DispatchRunsColumn)
        End Function

        Public Sub SetDispatchRunsNull()
            Me(Me.tableAccount.DispatchRunsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsDispatchErrorsNull() As Boolean
            Return Me.IsNull(Me.tableAccount.DispatchErrorsColumn)
        End Function

        Public Sub SetDispatchErrorsNull()
            Me(Me.tableAccount.DispatchErrorsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsGpsJobsNull() As Boolean
            Return Me.IsNull(Me.tableAccount.GpsJobsColumn)
        End Function

        Public Sub SetGpsJobsNull()
            Me(Me.tableAccount.GpsJobsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsGpsRecordsNull() As Boolean
            Return Me.IsNull(Me.tableAccount.GpsRecordsColumn)
        End Function

        Public Sub SetGpsRecordsNull()
            Me(Me.tableAccount.GpsRecordsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsGpsRunsNull() As Boolean
            Return Me.IsNull(Me.tableAccount.GpsRunsColumn)
        End Function

        Public Sub SetGpsRunsNull()
            Me(Me.tableAccount.GpsRunsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsGpsErrorsNull() As Boolean
            Return Me.IsNull(Me.tableAccount.GpsErrorsColumn)
        End Function

        Public Sub SetGpsErrorsNull()
            Me(Me.tableAccount.GpsErrorsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsTextBytesNull() As Boolean
            Return Me.IsNull(Me.tableAccount.TextBytesColumn)
        End Function

        Public Sub SetTextBytesNull()
            Me(Me.tableAccount.TextBytesColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsAttachmentBytesNull() As Boolean
            Return Me.IsNull(Me.tableAccount.AttachmentBytesColumn)
        End Function

        Public Sub SetAttachmentBytesNull()
            Me(Me.tableAccount.AttachmentBytesColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
End Class
