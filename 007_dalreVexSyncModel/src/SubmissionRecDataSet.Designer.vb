<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("SubmissionRecDataSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class SubmissionRecDataSet
    Inherits Global.System.Data.DataSet
    
    Private tableRec As RecDataTable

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
            If (Not (ds.Tables("Rec")) Is Nothing) Then
                MyBase.Tables.Add(New RecDataTable(ds.Tables("Rec")))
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
    Public ReadOnly Property Rec() As RecDataTable
        Get
            Return Me.tableRec
        End Get
    End Property

    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As SubmissionRecDataSet = CType(MyBase.Clone,SubmissionRecDataSet)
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
            If (Not (ds.Tables("Rec")) Is Nothing) Then
                MyBase.Tables.Add(New RecDataTable(ds.Tables("Rec")))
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
        Me.tableRec = CType(MyBase.Tables("Rec"),RecDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRec) Is Nothing) Then
                Me.tableRec.InitVars
            End If
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "SubmissionRecDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/SubmissionRecDataSet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableRec = New RecDataTable()
        MyBase.Tables.Add(Me.tableRec)
    End Sub

    Private Function ShouldSerializeRec() As Boolean
        Return false
    End Function

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub

    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As SubmissionRecDataSet = New SubmissionRecDataSet()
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

    Partial Public Class RecDataTable
        Inherits Global.System.Data.TypedTableBase(Of RecRow)
        
        Private columnJobID As Global.System.Data.DataColumn

        Private columnJobName As Global.System.Data.DataColumn

        Private columnRecDate As Global.System.Data.DataColumn

        Private columnErrorMsg As Global.System.Data.DataColumn

        Private columnRecType As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "Rec"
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

        Public ReadOnly Property RecDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRecDate
            End Get
        End Property

        Public ReadOnly Property ErrorMsgColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnErrorMsg
            End Get
        End Property

        Public ReadOnly Property RecTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRecType
            End Get
        End Property

        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As RecRow
            Get
                Return CType(Me.Rows(index),RecRow)
            End Get
        End Property

        Public Overloads Sub AddRecRow(ByVal row As RecRow)
            Me.Rows.Add(row)
        End Sub

        Public Overloads Function AddRecRow(ByVal JobID As Global.System.Guid, ByVal JobName As String, ByVal RecDate As Date, ByVal ErrorMsg As String, ByVal RecType As Integer) As RecRow
            Dim rowRecRow As RecRow = CType(Me.NewRow,RecRow)
            Dim columnValuesArray() As Object = New Object() {JobID, JobName, RecDate, ErrorMsg, RecType}
            rowRecRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRecRow)
            Return rowRecRow
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RecDataTable = CType(MyBase.Clone,RecDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RecDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnJobID = MyBase.Columns("JobID")
            Me.columnJobName = MyBase.Columns("JobName")
            Me.columnRecDate = MyBase.Columns("RecDate")
            Me.columnErrorMsg = MyBase.Columns("ErrorMsg")
            Me.columnRecType = MyBase.Columns("RecType")
        End Sub

        Private Sub InitClass()
            Me.columnJobID = New Global.System.Data.DataColumn("JobID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJobID)
            Me.columnJobName = New Global.System.Data.DataColumn("JobName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJobName)
            Me.columnRecDate = New Global.System.Data.DataColumn("RecDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRecDate)
            Me.columnErrorMsg = New Global.System.Data.DataColumn("ErrorMsg", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnErrorMsg)
            Me.columnRecType = New Global.System.Data.DataColumn("RecType", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRecType)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("RecKey2", New Global.System.Data.DataColumn() {Me.columnJobID, Me.columnRecDate, Me.columnRecType}, false))
        End Sub

        Public Function NewRecRow() As RecRow
            Return CType(Me.NewRow,RecRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RecRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RecRow)
        End Function

        Public Sub RemoveRecRow(ByVal row As RecRow)
            Me.Rows.Remove(row)
        End Sub
    End Class

    Partial Public Class RecRow
        Inherits Global.System.Data.DataRow
        
        Private tableRec As RecDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRec = CType(Me.Table,RecDataTable)
        End Sub

        Public Property JobID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableRec.JobIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'JobID' in table 'Rec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRec.JobIDColumn) = value
            End Set
        End Property

        Public Property JobName() As String
            Get
                Try 
                    Return CType(Me(Me.tableRec.JobNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'JobName' in table 'Rec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRec.JobNameColumn) = value
            End Set
        End Property

        Public Property RecDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRec.RecDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RecDate' in table 'Rec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRec.RecDateColumn) = value
            End Set
        End Property

        Public Property ErrorMsg() As String
            Get
                Try 
                    Return CType(Me(Me.tableRec.ErrorMsgColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ErrorMsg' in table 'Rec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRec.ErrorMsgColumn) = value
            End Set
        End Property

        Public Property RecType() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableRec.RecTypeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RecType' in table 'Rec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRec.RecTypeColumn) = value
            End Set
        End Property

        Public Function IsJobIDNull() As Boolean
            Return Me.IsNull(Me.tableRec.JobIDColumn)
        End Function

        Public Sub SetJobIDNull()
            Me(Me.tableRec.JobIDColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsJobNameNull() As Boolean
            Return Me.IsNull(Me.tableRec.JobNameColumn)
        End Function

        Public Sub SetJobNameNull()
            Me(Me.tableRec.JobNameColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsRecDateNull() As Boolean
            Return Me.IsNull(Me.tableRec.RecDateColumn)
        End Function

        Public Sub SetRecDateNull()
            Me(Me.tableRec.RecDateColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsErrorMsgNull() As Boolean
            Return Me.IsNull(Me.tableRec.ErrorMsgColumn)
        End Function

        Public Sub SetErrorMsgNull()
            Me(Me.tableRec.ErrorMsgColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsRecTypeNull() As Boolean
            Return Me.IsNull(Me.tableRec.RecTypeColumn)
        End Function

        Public Sub SetRecTypeNull()
            Me(Me.tableRec.RecTypeColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
End Class
