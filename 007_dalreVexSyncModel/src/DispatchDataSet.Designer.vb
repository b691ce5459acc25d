<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DispatchDataSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class DispatchDataSet
    Inherits Global.System.Data.DataSet
    
    Private tableDispatch As DispatchDataTable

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
            If (Not (ds.Tables("Dispatch")) Is Nothing) Then
                MyBase.Tables.Add(New DispatchDataTable(ds.Tables("Dispatch")))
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
    Public ReadOnly Property Dispatch() As DispatchDataTable
        Get
            Return Me.tableDispatch
        End Get
    End Property

    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DispatchDataSet = CType(MyBase.Clone,DispatchDataSet)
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
            If (Not (ds.Tables("Dispatch")) Is Nothing) Then
                MyBase.Tables.Add(New DispatchDataTable(ds.Tables("Dispatch")))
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
        Me.tableDispatch = CType(MyBase.Tables("Dispatch"),DispatchDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDispatch) Is Nothing) Then
                Me.tableDispatch.InitVars
            End If
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "DispatchDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DispatchDataSet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableDispatch = New DispatchDataTable()
        MyBase.Tables.Add(Me.tableDispatch)
    End Sub

    Private Function ShouldSerializeDispatch() As Boolean
        Return false
    End Function

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub

    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As DispatchDataSet = New DispatchDataSet()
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

    Partial Public Class DispatchDataTable
        Inherits Global.System.Data.TypedTableBase(Of DispatchRow)
        
        Private columnDispatchKey As Global.System.Data.DataColumn

        Private columnDispatchStatus As Global.System.Data.DataColumn

        Private columnDispatchStatusName As Global.System.Data.DataColumn

        Private columnDispatchStatusDate As Global.System.Data.DataColumn

        Private columnDispatchActionStatus As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "Dispatch"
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

        Public ReadOnly Property DispatchKeyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDispatchKey
            End Get
        End Property

        Public ReadOnly Property DispatchStatusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDispatchStatus
            End Get
        End Property

        Public ReadOnly Property DispatchStatusNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDispatchStatusName
            End Get
        End Property

        Public ReadOnly Property DispatchStatusDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDispatchStatusDate
            End Get
        End Property

        Public ReadOnly Property DispatchActionStatusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDispatchActionStatus
            End Get
        End Property

        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As DispatchRow
            Get
                Return CType(Me.Rows(index),DispatchRow)
            End Get
        End Property

        Public Overloads Sub AddDispatchRow(ByVal row As DispatchRow)
            Me.Rows.Add(row)
        End Sub

        Public Overloads Function AddDispatchRow(ByVal DispatchKey As String, ByVal DispatchStatus As String, ByVal DispatchStatusName As String, ByVal DispatchStatusDate As Date, ByVal DispatchActionStatus As String) As DispatchRow
            Dim rowDispatchRow As DispatchRow = CType(Me.NewRow,DispatchRow)
            Dim columnValuesArray() As Object = New Object() {DispatchKey, DispatchStatus, DispatchStatusName, DispatchStatusDate, DispatchActionStatus}
            rowDispatchRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowDispatchRow)
            Return rowDispatchRow
        End Function

        Public Function FindByDispatchKey(ByVal DispatchKey As String) As DispatchRow
            Return CType(Me.Rows.Find(New Object() {DispatchKey}),DispatchRow)
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DispatchDataTable = CType(MyBase.Clone,DispatchDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DispatchDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnDispatchKey = MyBase.Columns("DispatchKey")
            Me.columnDispatchStatus = MyBase.Columns("DispatchStatus")
            Me.columnDispatchStatusName = MyBase.Columns("DispatchStatusName")
            Me.columnDispatchStatusDate = MyBase.Columns("DispatchStatusDate")
            Me.columnDispatchActionStatus = MyBase.Columns("DispatchActionStatus")
        End Sub

        Private Sub InitClass()
            Me.columnDispatchKey = New Global.System.Data.DataColumn("DispatchKey", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDispatchKey)
            Me.columnDispatchStatus = New Global.System.Data.DataColumn("DispatchStatus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDispatchStatus)
            Me.columnDispatchStatusName = New Global.System.Data.DataColumn("DispatchStatusName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDispatchStatusName)
            Me.columnDispatchStatusDate = New Global.System.Data.DataColumn("DispatchStatusDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDispatchStatusDate)
            Me.columnDispatchActionStatus = New Global.System.Data.DataColumn("DispatchActionStatus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDispatchActionStatus)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("DispatchKey1", New Global.System.Data.DataColumn() {Me.columnDispatchKey}, true))
            Me.columnDispatchKey.AllowDBNull = false
            Me.columnDispatchKey.Unique = true
        End Sub

        Public Function NewDispatchRow() As DispatchRow
            Return CType(Me.NewRow,DispatchRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DispatchRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DispatchRow)
        End Function

        Public Sub RemoveDispatchRow(ByVal row As DispatchRow)
            Me.Rows.Remove(row)
        End Sub
    End Class

    Partial Public Class DispatchRow
        Inherits Global.System.Data.DataRow
        
        Private tableDispatch As DispatchDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDispatch = CType(Me.Table,DispatchDataTable)
        End Sub

        Public Property DispatchKey() As String
            Get
                Return CType(Me(Me.tableDispatch.DispatchKeyColumn),String)
            End Get
            Set
                Me(Me.tableDispatch.DispatchKeyColumn) = value
            End Set
        End Property

        Public Property DispatchStatus() As String
            Get
                Try 
                    Return CType(Me(Me.tableDispatch.DispatchStatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DispatchStatus' in table 'Dispatch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDispatch.DispatchStatusColumn) = value
            End Set
        End Property

        Public Property DispatchStatusName() As String
            Get
                Try 
                    Return CType(Me(Me.tableDispatch.DispatchStatusNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DispatchStatusName' in table 'Dispatch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDispatch.DispatchStatusNameColumn) = value
            End Set
        End Property

        Public Property DispatchStatusDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableDispatch.DispatchStatusDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DispatchStatusDate' in table 'Dispatch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDispatch.DispatchStatusDateColumn) = value
            End Set
        End Property

        Public Property DispatchActionStatus() As String
            Get
                Try 
                    Return CType(Me(Me.tableDispatch.DispatchActionStatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DispatchActionStatus' in table 'Dispatch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDispatch.DispatchActionStatusColumn) = value
            End Set
        End Property

        Public Function IsDispatchStatusNull() As Boolean
            Return Me.IsNull(Me.tableDispatch.DispatchStatusColumn)
        End Function

        Public Sub SetDispatchStatusNull()
            Me(Me.tableDispatch.DispatchStatusColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsDispatchStatusNameNull() As Boolean
            Return Me.IsNull(Me.tableDispatch.DispatchStatusNameColumn)
        End Function

        Public Sub SetDispatchStatusNameNull()
            Me(Me.tableDispatch.DispatchStatusNameColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsDispatchStatusDateNull() As Boolean
            Return Me.IsNull(Me.tableDispatch.DispatchStatusDateColumn)
        End Function

        Public Sub SetDispatchStatusDateNull()
            Me(Me.tableDispatch.DispatchStatusDateColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsDispatchActionStatusNull() As Boolean
            Return Me.IsNull(Me.tableDispatch.DispatchActionStatusColumn)
        End Function

        Public Sub SetDispatchActionStatusNull()
            Me(Me.tableDispatch.DispatchActionStatusColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
End Class
