<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("JobListDataSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class JobListDataSet
    Inherits Global.System.Data.DataSet
    
    Private tableJobList As JobListDataTable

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
            If (Not (ds.Tables("JobList")) Is Nothing) Then
                MyBase.Tables.Add(New JobListDataTable(ds.Tables("JobList")))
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
    Public ReadOnly Property JobList() As JobListDataTable
        Get
            Return Me.tableJobList
        End Get
    End Property

    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As JobListDataSet = CType(MyBase.Clone,JobListDataSet)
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
            If (Not (ds.Tables("JobList")) Is Nothing) Then
                MyBase.Tables.Add(New JobListDataTable(ds.Tables("JobList")))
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
        Me.tableJobList = CType(MyBase.Tables("JobList"),JobListDataTable)
        If (initTable = true) Then
            If (Not (Me.tableJobList) Is Nothing) Then
                Me.tableJobList.InitVars
            End If
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "JobListDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/JobListDataSet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableJobList = New JobListDataTable()
        MyBase.Tables.Add(Me.tableJobList)
    End Sub

    Private Function ShouldSerializeJobList() As Boolean
        Return false
    End Function

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub

    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As JobListDataSet = New JobListDataSet()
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

    Partial Public Class JobListDataTable
        Inherits Global.System.Data.TypedTableBase(Of JobListRow)
        
        Private columnJobID As Global.System.Data.DataColumn

        Private columnJobName As Global.System.Data.DataColumn

        Private columnJobType As Global.System.Data.DataColumn

        Private columnRunCount As Global.System.Data.DataColumn

        Private columnSubmissionCount As Global.System.Data.DataColumn

        Private columnJobStatus As Global.System.Data.DataColumn

        Private columnJobStatusMessage As Global.System.Data.DataColumn

        Private columnCreateDate As Global.System.Data.DataColumn

        Private columnChainToJobID As Global.System.Data.DataColumn

        Private columnChainGroupOrder As Global.System.Data.DataColumn

        Private columnChainFromJobName As Global.System.Data.DataColumn

        Private columnLastRunDate As Global.System.Data.DataColumn

        Private columnNextRunDate As Global.System.Data.DataColumn

        Private columnAccountName As Global.System.Data.DataColumn

        Private columnErrorCount As Global.System.Data.DataColumn

        Private columnChainGroup As Global.System.Data.DataColumn

        Private columnChainToJobName As Global.System.Data.DataColumn

        Private columnSelect As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "JobList"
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

        Public ReadOnly Property JobIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJobID
            End Get
        End Property

        Public ReadOnly Property JobNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJobName
            End Get
        End Property

        Public ReadOnly Property JobTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJobType
            End Get
        End Property

        Public ReadOnly Property RunCountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRunCount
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

        Public ReadOnly Property ChainToJobIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnChainToJobID
            End Get
        End Property

        Public ReadOnly Property ChainGroupOrderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnChainGroupOrder
            End Get
        End Property

        Public ReadOnly Property ChainFromJobNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnChainFromJobName
            End Get
        End Property

        Public ReadOnly Property LastRunDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLastRunDate
            End Get
        End Property

        Public ReadOnly Property NextRunDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNextRunDate
            End Get
        End Property

        Public ReadOnly Property AccountNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccountName
            End Get
        End Property

        Public ReadOnly Property ErrorCountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnErrorCount
            End Get
        End Property

        Public ReadOnly Property ChainGroupColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnChainGroup
            End Get
        End Property

        Public ReadOnly Property ChainToJobNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnChainToJobName
            End Get
        End Property

        Public ReadOnly Property SelectColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSelect
            End Get
        End Property

        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As JobListRow
            Get
                Return CType(Me.Rows(index),JobListRow)
            End Get
        End Property

        Public Overloads Sub AddJobListRow(ByVal row As JobListRow)
            Me.Rows.Add(row)
        End Sub

        Public Function FindByJobID(ByVal JobID As Global.System.Guid) As JobListRow
            Return CType(Me.Rows.Find(New Object() {JobID}),JobListRow)
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As JobListDataTable = CType(MyBase.Clone,JobListDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New JobListDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnJobID = MyBase.Columns("JobID")
            Me.columnJobName = MyBase.Columns("JobName")
            Me.columnJobType = MyBase.Columns("JobType")
            Me.columnRunCount = MyBase.Columns("RunCount")
            Me.columnSubmissionCount = MyBase.Columns("SubmissionCount")
            Me.columnJobStatus = MyBase.Columns("JobStatus")
            Me.columnJobStatusMessage = MyBase.Columns("JobStatusMessage")
            Me.columnCreateDate = MyBase.Columns("CreateDate")
            Me.columnChainToJobID = MyBase.Columns("ChainToJobID")
            Me.columnChainGroupOrder = MyBase.Columns("ChainGroupOrder")
            Me.columnChainFromJobName = MyBase.Columns("ChainFromJobName")
            Me.columnLastRunDate = MyBase.Columns("LastRunDate")
            Me.columnNextRunDate = MyBase.Columns("NextRunDate")
            Me.columnAccountName = MyBase.Columns("AccountName")
            Me.columnErrorCount = MyBase.Columns("ErrorCount")
            Me.columnChainGroup = MyBase.Columns("ChainGroup")
            Me.columnChainToJobName = MyBase.Columns("ChainToJobName")
            Me.columnSelect = MyBase.Columns("Select")
        End Sub

        Private Sub InitClass()
            Me.columnJobID = New Global.System.Data.DataColumn("JobID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJobID)
            Me.columnJobName = New Global.System.Data.DataColumn("JobName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJobName)
            Me.columnJobType = New Global.System.Data.DataColumn("JobType", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJobType)
            Me.columnRunCount = New Global.System.Data.DataColumn("RunCount", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRunCount)
            Me.columnSubmissionCount = New Global.System.Data.DataColumn("SubmissionCount", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSubmissionCount)
            Me.columnJobStatus = New Global.System.Data.DataColumn("JobStatus", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJobStatus)
            Me.columnJobStatusMessage = New Global.System.Data.DataColumn("JobStatusMessage", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJobStatusMessage)
            Me.columnCreateDate = New Global.System.Data.DataColumn("CreateDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCreateDate)
            Me.columnChainToJobID = New Global.System.Data.DataColumn("ChainToJobID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnChainToJobID)
            Me.columnChainGroupOrder = New Global.System.Data.DataColumn("ChainGroupOrder", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnChainGroupOrder)
            Me.columnChainFromJobName = New Global.System.Data.DataColumn("ChainFromJobName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnChainFromJobName)
            Me.columnLastRunDate = New Global.System.Data.DataColumn("LastRunDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLastRunDate)
            Me.columnNextRunDate = New Global.System.Data.DataColumn("NextRunDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNextRunDate)
            Me.columnAccountName = New Global.System.Data.DataColumn("AccountName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccountName)
            Me.columnErrorCount = New Global.System.Data.DataColumn("ErrorCount", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnErrorCount)
            Me.columnChainGroup = New Global.System.Data.DataColumn("ChainGroup", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnChainGroup)
            Me.columnChainToJobName = New Global.System.Data.DataColumn("ChainToJobName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnChainToJobName)
            Me.columnSelect = New Global.System.Data.DataColumn("Select", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSelect)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("JobListKey1", New Global.System.Data.DataColumn() {Me.columnJobID}, true))
            Me.columnJobID.AllowDBNull = false
            Me.columnJobID.Unique = true
            Me.columnChainGroup.DefaultValue = CType(0,Integer)
            Me.columnSelect.DefaultValue = CType(false,Boolean)
        End Sub

        Public Function NewJobListRow() As JobListRow
            Return CType(Me.NewRow,JobListRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New JobListRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(JobListRow)
        End Function

        Public Sub RemoveJobListRow(ByVal row As JobListRow)
            Me.Rows.Remove(row)
        End Sub
    End Class

    Partial Public Class JobListRow
        Inherits Global.System.Data.DataRow
        
        Private tableJobList As JobListDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableJobList = CType(Me.Table,JobListDataTable)
        End Sub

        Public Property JobID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableJobList.JobIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableJobList.JobIDColumn) = value
            End Set
        End Property

        Public Property JobName() As String
            Get
                Try 
                    Return CType(Me(Me.tableJobList.JobNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'JobName' in table 'JobList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJobList.JobNameColumn) = value
            End Set
        End Property

        Public Property JobType() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableJobList.JobTypeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'JobType' in table 'JobList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJobList.JobTypeColumn) = value
            End Set
        End Property

        Public Property RunCount() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableJobList.RunCountColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RunCount' in table 'JobList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJobList.RunCountColumn) = value
            End Set
        End Property

        Public Property SubmissionCount() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableJobList.SubmissionCountColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SubmissionCount' in table 'JobList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJobList.SubmissionCountColumn) = value
            End Set
        End Property

        Public Property JobStatus() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableJobList.JobStatusColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'JobStatus' in table 'JobList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJobList.JobStatusColumn) = value
            End Set
        End Property

        Public Property JobStatusMessage() As String
            Get
                Try 
                    Return CType(Me(Me.tableJobList.JobStatusMessageColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'JobStatusMessage' in table 'JobList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJobList.JobStatusMessageColumn) = value
            End Set
        End Property

        Public Property CreateDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableJobList.CreateDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CreateDate' in table 'JobList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJobList.CreateDateColumn) = value
            End Set
        End Property

        Public Property ChainToJobID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableJobList.ChainToJobIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ChainToJobID' in table 'JobList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJobList.ChainToJobIDColumn) = value
            End Set
        End Property

        Public Property ChainGroupOrder() As String
            Get
                Try 
                    Return CType(Me(Me.tableJobList.ChainGroupOrderColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ChainGroupOrder' in table 'JobList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJobList.ChainGroupOrderColumn) = value
            End Set
        End Property

        Public Property ChainFromJobName() As String
            Get
                Try 
                    Return CType(Me(Me.tableJobList.ChainFromJobNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ChainFromJobName' in table 'JobList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJobList.ChainFromJobNameColumn) = value
            End Set
        End Property

        Public Property LastRunDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableJobList.LastRunDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LastRunDate' in table 'JobList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJobList.LastRunDateColumn) = value
            End Set
        End Property

        Public Property NextRunDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableJobList.NextRunDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NextRunDate' in table 'JobList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJobList.NextRunDateColumn) = value
            End Set
        End Property

        Public Property AccountName() As String
            Get
                Try 
                    Return CType(Me(Me.tableJobList.AccountNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AccountName' in table 'JobList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJobList.AccountNameColumn) = value
            End Set
        End Property

        Public Property ErrorCount() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableJobList.ErrorCountColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ErrorCount' in table 'JobList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJobList.ErrorCountColumn) = value
            End Set
        End Property

        Public Property ChainGroup() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableJobList.ChainGroupColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ChainGroup' in table 'JobList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJobList.ChainGroupColumn) = value
            End Set
        End Property

        Public Property ChainToJobName() As String
            Get
                Try 
                    Return CType(Me(Me.tableJobList.ChainToJobNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ChainToJobName' in table 'JobList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJobList.ChainToJobNameColumn) = value
            End Set
        End Property

        Public Property [Select]() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJobList.SelectColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Select' in table 'JobList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJobList.SelectColumn) = value
            End Set
        End Property

        Public Function IsJobNameNull() As Boolean
            Return Me.IsNull(Me.tableJobList.JobNameColumn)
        End Function

        Public Sub SetJobNameNull()
            Me(Me.tableJobList.JobNameColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsJobTypeNull() As Boolean
            Return Me.IsNull(Me.tableJobList.JobTypeColumn)
        End Function

        Public Sub SetJobTypeNull()
            Me(Me.tableJobList.JobTypeColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsRunCountNull() As Boolean
            Return Me.IsNull(Me.tableJobList.RunCountColumn)
        End Function

        Public Sub SetRunCountNull()
            Me(Me.tableJobList.RunCountColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSubmissionCountNull() As Boolean
            Return Me.IsNull(Me.tableJobList.SubmissionCountColumn)
        End Function

        Public Sub SetSubmissionCountNull()
            Me(Me.tableJobList.SubmissionCountColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsJobStatusNull() As Boolean
            Return Me.IsNull(Me.tableJobList.JobStatusColumn)
        End Function

        Public Sub SetJobStatusNull()
            Me(Me.tableJobList.JobStatusColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsJobStatusMessageNull() As Boolean
            Return Me.IsNull(Me.tableJobList.JobStatusMessageColumn)
        End Function

        Public Sub SetJobStatusMessageNull()
            Me(Me.tableJobList.JobStatusMessageColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsCreateDateNull() As Boolean
            Return Me.IsNull(Me.tableJobList.CreateDateColumn)
        End Function

        Public Sub SetCreateDateNull()
            Me(Me.tableJobList.CreateDateColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsChainToJobIDNull() As Boolean
            Return Me.IsNull(Me.tableJobList.ChainToJobIDColumn)
        End Function

        Public Sub SetChainToJobIDNull()
            Me(Me.tableJobList.ChainToJobIDColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsChainGroupOrderNull() As Boolean
            Return Me.IsNull(Me.tableJobList.ChainGroupOrderColumn)
        End Function

        Public Sub SetChainGroupOrderNull()
            Me(Me.tableJobList.ChainGroupOrderColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsChainFromJobNameNull() As Boolean
            Return Me.IsNull(Me.tableJobList.ChainFromJobNameColumn)
        End Function

        Public Sub SetChainFromJobNameNull()
            Me(Me.tableJobList.ChainFromJobNameColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsLastRunDateNull() As Boolean
            Return Me.IsNull(Me.tableJobList.LastRunDateColumn)
        End Function

        Public Sub SetLastRunDateNull()
            Me(Me.tableJobList.LastRunDateColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsNextRunDateNull() As Boolean
            Return Me.IsNull(Me.tableJobList.NextRunDateColumn)
        End Function

        Public Sub SetNextRunDateNull()
            Me(Me.tableJobList.NextRunDateColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsAccountNameNull() As Boolean
            Return Me.IsNull(Me.tableJobList.AccountNameColumn)
        End Function

        Public Sub SetAccountNameNull()
            Me(Me.tableJobList.AccountNameColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsErrorCountNull() As Boolean
            Return Me.IsNull(Me.tableJobList.ErrorCountColumn)
        End Function

        Public Sub SetErrorCountNull()
            Me(Me.tableJobList.ErrorCountColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsChainGroupNull() As Boolean
            Return Me.IsNull(Me.tableJobList.ChainGroupColumn)
        End Function

        Public Sub SetChainGroupNull()
            Me(Me.tableJobList.ChainGroupColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsChainToJobNameNull() As Boolean
            Return Me.IsNull(Me.tableJobList.ChainToJobNameColumn)
        End Function

        Public Sub SetChainToJobNameNull()
            Me(Me.tableJobList.ChainToJobNameColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSelectNull() As Boolean
            Return Me.IsNull(Me.tableJobList.SelectColumn)
        End Function

        Public Sub SetSelectNull()
            Me(Me.tableJobList.SelectColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
End Class
