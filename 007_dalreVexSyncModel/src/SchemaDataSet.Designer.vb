<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("SchemaDataSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class SchemaDataSet
    Inherits Global.System.Data.DataSet
    
    Private tableSchema As SchemaDataTable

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
            If (Not (ds.Tables("Schema")) Is Nothing) Then
                MyBase.Tables.Add(New SchemaDataTable(ds.Tables("Schema")))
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
    Public ReadOnly Property Schema() As SchemaDataTable
        Get
            Return Me.tableSchema
        End Get
    End Property

    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As SchemaDataSet = CType(MyBase.Clone,SchemaDataSet)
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
            If (Not (ds.Tables("Schema")) Is Nothing) Then
                MyBase.Tables.Add(New SchemaDataTable(ds.Tables("Schema")))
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
        Me.tableSchema = CType(MyBase.Tables("Schema"),SchemaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSchema) Is Nothing) Then
                Me.tableSchema.InitVars
            End If
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "SchemaDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/SchemaDataSet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableSchema = New SchemaDataTable()
        MyBase.Tables.Add(Me.tableSchema)
    End Sub

    Private Function ShouldSerializeSchema() As Boolean
        Return false
    End Function

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub

    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As SchemaDataSet = New SchemaDataSet()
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

    '''<summary>Field kinds passed as the Schema DataType (values of SchemaHelper.DataTypes).</summary>
    Public Enum FieldType
        Text = 4
        Currency = 2
        [Date] = 3
        YesOrNo = 0
    End Enum
    
    '''<summary>String kinds passed as the Schema DataType (values of SchemaHelper.DataTypes).</summary>
    Public Enum StringType
        ShortText = 4
        Number = 2
        [Date] = 3
        Yes_No = 0
    End Enum
    
    '''<summary>Column kinds passed as the Schema DataType (values of SchemaHelper.DataTypes).</summary>
    Public Enum DATA_TYPE
        [CHAR] = 4
        NUMERIC = 2
        DATETIME = 3
        BIT = 0
    End Enum

    Partial Public Class SchemaDataTable
        Inherits Global.System.Data.TypedTableBase(Of SchemaRow)
        
        Private columnValue As Global.System.Data.DataColumn

        Private columnLength As Global.System.Data.DataColumn

        Private columnLeftJustified As Global.System.Data.DataColumn

        Private _columnColumn As Global.System.Data.DataColumn

        Private columnCalculated As Global.System.Data.DataColumn

        Private columnColumnName As Global.System.Data.DataColumn

        Private columnDataType As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "Schema"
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

        Public ReadOnly Property ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValue
            End Get
        End Property

        Public ReadOnly Property LengthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLength
            End Get
        End Property

        Public ReadOnly Property LeftJustifiedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLeftJustified
            End Get
        End Property

        Public ReadOnly Property ColumnColumn() As Global.System.Data.DataColumn
            Get
                Return Me._columnColumn
            End Get
        End Property

        Public ReadOnly Property CalculatedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCalculated
            End Get
        End Property

        Public ReadOnly Property ColumnNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumnName
            End Get
        End Property

        Public ReadOnly Property DataTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataType
            End Get
        End Property

        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As SchemaRow
            Get
                Return CType(Me.Rows(index),SchemaRow)
            End Get
        End Property

        Public Overloads Sub AddSchemaRow(ByVal row As SchemaRow)
            Me.Rows.Add(row)
        End Sub

        Public Overloads Function AddSchemaRow(ByVal Value As String, ByVal Length As Integer, ByVal LeftJustified As Boolean, ByVal Column As Integer, ByVal Calculated As Boolean, ByVal ColumnName As String, ByVal DataType As Integer) As SchemaRow
            Dim rowSchemaRow As SchemaRow = CType(Me.NewRow,SchemaRow)
            Dim columnValuesArray() As Object = New Object() {Value, Length, LeftJustified, Column, Calculated, ColumnName, DataType}
            rowSchemaRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSchemaRow)
            Return rowSchemaRow
        End Function

        Public Function FindByColumn(ByVal Column As Integer) As SchemaRow
            Return CType(Me.Rows.Find(New Object() {Column}),SchemaRow)
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SchemaDataTable = CType(MyBase.Clone,SchemaDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SchemaDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnValue = MyBase.Columns("Value")
            Me.columnLength = MyBase.Columns("Length")
            Me.columnLeftJustified = MyBase.Columns("LeftJustified")
            Me._columnColumn = MyBase.Columns("Column")
            Me.columnCalculated = MyBase.Columns("Calculated")
            Me.columnColumnName = MyBase.Columns("ColumnName")
            Me.columnDataType = MyBase.Columns("DataType")
        End Sub

        Private Sub InitClass()
            Me.columnValue = New Global.System.Data.DataColumn("Value", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValue)
            Me.columnLength = New Global.System.Data.DataColumn("Length", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLength)
            Me.columnLeftJustified = New Global.System.Data.DataColumn("LeftJustified", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLeftJustified)
            Me._columnColumn = New Global.System.Data.DataColumn("Column", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._columnColumn)
            Me.columnCalculated = New Global.System.Data.DataColumn("Calculated", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCalculated)
            Me.columnColumnName = New Global.System.Data.DataColumn("ColumnName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumnName)
            Me.columnDataType = New Global.System.Data.DataColumn("DataType", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataType)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("SchemaKey1", New Global.System.Data.DataColumn() {Me._columnColumn}, true))
            Me.columnLength.DefaultValue = CType(0,Integer)
            Me.columnLeftJustified.DefaultValue = CType(false,Boolean)
            Me._columnColumn.AllowDBNull = false
            Me._columnColumn.Unique = true
            Me.columnCalculated.DefaultValue = CType(false,Boolean)
            Me.columnDataType.DefaultValue = CType(4,Integer)
        End Sub

        Public Function NewSchemaRow() As SchemaRow
            Return CType(Me.NewRow,SchemaRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SchemaRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SchemaRow)
        End Function

        Public Sub RemoveSchemaRow(ByVal row As SchemaRow)
            Me.Rows.Remove(row)
        End Sub
    End Class

    Partial Public Class SchemaRow
        Inherits Global.System.Data.DataRow
        
        Private tableSchema As SchemaDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSchema = CType(Me.Table,SchemaDataTable)
        End Sub

        Public Property Value() As String
            Get
                Try 
                    Return CType(Me(Me.tableSchema.ValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Value' in table 'Schema' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSchema.ValueColumn) = value
            End Set
        End Property

        Public Property Length() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSchema.LengthColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Length' in table 'Schema' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSchema.LengthColumn) = value
            End Set
        End Property

        Public Property LeftJustified() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSchema.LeftJustifiedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LeftJustified' in table 'Schema' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSchema.LeftJustifiedColumn) = value
            End Set
        End Property

        Public Property Column() As Integer
            Get
                Return CType(Me(Me.tableSchema.ColumnColumn),Integer)
            End Get
            Set
                Me(Me.tableSchema.ColumnColumn) = value
            End Set
        End Property

        Public Property Calculated() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSchema.CalculatedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Calculated' in table 'Schema' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSchema.CalculatedColumn) = value
            End Set
        End Property

        Public Property ColumnName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSchema.ColumnNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ColumnName' in table 'Schema' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSchema.ColumnNameColumn) = value
            End Set
        End Property

        Public Property DataType() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSchema.DataTypeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataType' in table 'Schema' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSchema.DataTypeColumn) = value
            End Set
        End Property

        Public Function IsValueNull() As Boolean
            Return Me.IsNull(Me.tableSchema.ValueColumn)
        End Function

        Public Sub SetValueNull()
            Me(Me.tableSchema.ValueColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsLengthNull() As Boolean
            Return Me.IsNull(Me.tableSchema.LengthColumn)
        End Function

        Public Sub SetLengthNull()
            Me(Me.tableSchema.LengthColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsLeftJustifiedNull() As Boolean
            Return Me.IsNull(Me.tableSchema.LeftJustifiedColumn)
        End Function

        Public Sub SetLeftJustifiedNull()
            Me(Me.tableSchema.LeftJustifiedColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsCalculatedNull() As Boolean
            Return Me.IsNull(Me.tableSchema.CalculatedColumn)
        End Function

        Public Sub SetCalculatedNull()
            Me(Me.tableSchema.CalculatedColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsColumnNameNull() As Boolean
            Return Me.IsNull(Me.tableSchema.ColumnNameColumn)
        End Function

        Public Sub SetColumnNameNull()
            Me(Me.tableSchema.ColumnNameColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsDataTypeNull() As Boolean
            Return Me.IsNull(Me.tableSchema.DataTypeColumn)
        End Function

        Public Sub SetDataTypeNull()
            Me(Me.tableSchema.DataTypeColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
End Class
