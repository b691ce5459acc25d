<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("SubmissionKeyDataSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class SubmissionKeyDataSet
    Inherits Global.System.Data.DataSet
    
    Private tableSubmissionKey As SubmissionKeyDataTable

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
            If (Not (ds.Tables("SubmissionKey")) Is Nothing) Then
                MyBase.Tables.Add(New SubmissionKeyDataTable(ds.Tables("SubmissionKey")))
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
    Public ReadOnly Property SubmissionKey() As SubmissionKeyDataTable
        Get
            Return Me.tableSubmissionKey
        End Get
    End Property

    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As SubmissionKeyDataSet = CType(MyBase.Clone,SubmissionKeyDataSet)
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
            If (Not (ds.Tables("SubmissionKey")) Is Nothing) Then
                MyBase.Tables.Add(New SubmissionKeyDataTable(ds.Tables("SubmissionKey")))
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
        Me.tableSubmissionKey = CType(MyBase.Tables("SubmissionKey"),SubmissionKeyDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSubmissionKey) Is Nothing) Then
                Me.tableSubmissionKey.InitVars
            End If
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "SubmissionKeyDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/SubmissionKeyDataSet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableSubmissionKey = New SubmissionKeyDataTable()
        MyBase.Tables.Add(Me.tableSubmissionKey)
    End Sub

    Private Function ShouldSerializeSubmissionKey() As Boolean
        Return false
    End Function

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub

    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As SubmissionKeyDataSet = New SubmissionKeyDataSet()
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

    Partial Public Class SubmissionKeyDataTable
        Inherits Global.System.Data.TypedTableBase(Of SubmissionKeyRow)
        
        Private columnSubmissionKey As Global.System.Data.DataColumn

        Private columnRequestEndDate As Global.System.Data.DataColumn

        Private columnIsEdit As Global.System.Data.DataColumn

        Private columnFromArchive As Global.System.Data.DataColumn

        Private columnRecordID As Global.System.Data.DataColumn

        Private columnEditDateString As Global.System.Data.DataColumn

        Private columnIsDelete As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "SubmissionKey"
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

        Public ReadOnly Property SubmissionKeyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSubmissionKey
            End Get
        End Property

        Public ReadOnly Property RequestEndDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRequestEndDate
            End Get
        End Property

        Public ReadOnly Property IsEditColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIsEdit
            End Get
        End Property

        Public ReadOnly Property FromArchiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFromArchive
            End Get
        End Property

        Public ReadOnly Property RecordIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRecordID
            End Get
        End Property

        Public ReadOnly Property EditDateStringColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEditDateString
            End Get
        End Property

        Public ReadOnly Property IsDeleteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIsDelete
            End Get
        End Property

        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As SubmissionKeyRow
            Get
                Return CType(Me.Rows(index),SubmissionKeyRow)
            End Get
        End Property

        Public Overloads Sub AddSubmissionKeyRow(ByVal row As SubmissionKeyRow)
            Me.Rows.Add(row)
        End Sub

        Public Overloads Function AddSubmissionKeyRow(ByVal SubmissionKey As String, ByVal RequestEndDate As Date, ByVal IsEdit As Boolean, ByVal FromArchive As Boolean, ByVal RecordID As String, ByVal EditDateString As String, ByVal IsDelete As Boolean) As SubmissionKeyRow
            Dim rowSubmissionKeyRow As SubmissionKeyRow = CType(Me.NewRow,SubmissionKeyRow)
            Dim columnValuesArray() As Object = New Object() {SubmissionKey, RequestEndDate, IsEdit, FromArchive, RecordID, EditDateString, IsDelete}
            rowSubmissionKeyRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSubmissionKeyRow)
            Return rowSubmissionKeyRow
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SubmissionKeyDataTable = CType(MyBase.Clone,SubmissionKeyDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SubmissionKeyDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnSubmissionKey = MyBase.Columns("SubmissionKey")
            Me.columnRequestEndDate = MyBase.Columns("RequestEndDate")
            Me.columnIsEdit = MyBase.Columns("IsEdit")
            Me.columnFromArchive = MyBase.Columns("FromArchive")
            Me.columnRecordID = MyBase.Columns("RecordID")
            Me.columnEditDateString = MyBase.Columns("EditDateString")
            Me.columnIsDelete = MyBase.Columns("IsDelete")
        End Sub

        Private Sub InitClass()
            Me.columnSubmissionKey = New Global.System.Data.DataColumn("SubmissionKey", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSubmissionKey)
            Me.columnRequestEndDate = New Global.System.Data.DataColumn("RequestEndDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRequestEndDate)
            Me.columnIsEdit = New Global.System.Data.DataColumn("IsEdit", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsEdit)
            Me.columnFromArchive = New Global.System.Data.DataColumn("FromArchive", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFromArchive)
            Me.columnRecordID = New Global.System.Data.DataColumn("RecordID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRecordID)
            Me.columnEditDateString = New Global.System.Data.DataColumn("EditDateString", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEditDateString)
            Me.columnIsDelete = New Global.System.Data.DataColumn("IsDelete", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsDelete)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("SubmissionKeyKey2", New Global.System.Data.DataColumn() {Me.columnSubmissionKey}, false))
            Me.columnIsEdit.DefaultValue = CType(false,Boolean)
            Me.columnFromArchive.DefaultValue = CType(false,Boolean)
            Me.columnIsDelete.DefaultValue = CType(false,Boolean)
        End Sub

        Public Function NewSubmissionKeyRow() As SubmissionKeyRow
            Return CType(Me.NewRow,SubmissionKeyRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SubmissionKeyRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SubmissionKeyRow)
        End Function

        Public Sub RemoveSubmissionKeyRow(ByVal row As SubmissionKeyRow)
            Me.Rows.Remove(row)
        End Sub
    End Class

    Partial Public Class SubmissionKeyRow
        Inherits Global.System.Data.DataRow
        
        Private tableSubmissionKey As SubmissionKeyDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSubmissionKey = CType(Me.Table,SubmissionKeyDataTable)
        End Sub

        Public Property SubmissionKey() As String
            Get
                Try 
                    Return CType(Me(Me.tableSubmissionKey.SubmissionKeyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SubmissionKey' in table 'SubmissionKey' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubmissionKey.SubmissionKeyColumn) = value
            End Set
        End Property

        Public Property RequestEndDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSubmissionKey.RequestEndDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RequestEndDate' in table 'SubmissionKey' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubmissionKey.RequestEndDateColumn) = value
            End Set
        End Property

        Public Property IsEdit() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSubmissionKey.IsEditColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IsEdit' in table 'SubmissionKey' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubmissionKey.IsEditColumn) = value
            End Set
        End Property

        Public Property FromArchive() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSubmissionKey.FromArchiveColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FromArchive' in table 'SubmissionKey' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubmissionKey.FromArchiveColumn) = value
            End Set
        End Property

        Public Property RecordID() As String
            Get
                Try 
                    Return CType(Me(Me.tableSubmissionKey.RecordIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RecordID' in table 'SubmissionKey' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubmissionKey.RecordIDColumn) = value
            End Set
        End Property

        Public Property EditDateString() As String
            Get
                Try 
                    Return CType(Me(Me.tableSubmissionKey.EditDateStringColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EditDateString' in table 'SubmissionKey' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubmissionKey.EditDateStringColumn) = value
            End Set
        End Property

        Public Property IsDelete() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSubmissionKey.IsDeleteColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IsDelete' in table 'SubmissionKey' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSubmissionKey.IsDeleteColumn) = value
            End Set
        End Property

        Public Function IsSubmissionKeyNull() As Boolean
            Return Me.IsNull(Me.tableSubmissionKey.SubmissionKeyColumn)
        End Function

        Public Sub SetSubmissionKeyNull()
            Me(Me.tableSubmissionKey.SubmissionKeyColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsRequestEndDateNull() As Boolean
            Return Me.IsNull(Me.tableSubmissionKey.RequestEndDateColumn)
        End Function

        Public Sub SetRequestEndDateNull()
            Me(Me.tableSubmissionKey.RequestEndDateColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsIsEditNull() As Boolean
            Return Me.IsNull(Me.tableSubmissionKey.IsEditColumn)
        End Function

        Public Sub SetIsEditNull()
            Me(Me.tableSubmissionKey.IsEditColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsFromArchiveNull() As Boolean
            Return Me.IsNull(Me.tableSubmissionKey.FromArchiveColumn)
        End Function

        Public Sub SetFromArchiveNull()
            Me(Me.tableSubmissionKey.FromArchiveColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsRecordIDNull() As Boolean
            Return Me.IsNull(Me.tableSubmissionKey.RecordIDColumn)
        End Function

        Public Sub SetRecordIDNull()
            Me(Me.tableSubmissionKey.RecordIDColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsEditDateStringNull() As Boolean
            Return Me.IsNull(Me.tableSubmissionKey.EditDateStringColumn)
        End Function

        Public Sub SetEditDateStringNull()
            Me(Me.tableSubmissionKey.EditDateStringColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsIsDeleteNull() As Boolean
            Return Me.IsNull(Me.tableSubmissionKey.IsDeleteColumn)
        End Function

        Public Sub SetIsDeleteNull()
            Me(Me.tableSubmissionKey.IsDeleteColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
End Class
