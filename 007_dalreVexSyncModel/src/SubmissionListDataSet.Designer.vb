<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("SubmissionListDataSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class SubmissionListDataSet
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
        Dim cln As SubmissionListDataSet = CType(MyBase.Clone,SubmissionListDataSet)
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
        Me.DataSetName = "SubmissionListDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/SubmissionListDataSet.xsd"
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
        Dim ds As SubmissionListDataSet = New SubmissionListDataSet()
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
        
        Private columnId As Global.System.Data.DataColumn

        Private columnKey As Global.System.Data.DataColumn

        Private columnDt As Global.System.Data.DataColumn

        Private columnRcd As Global.System.Data.DataColumn

        Private columnOut As Global.System.Data.DataColumn

        Private columnErr As Global.System.Data.DataColumn

        Private columnName As Global.System.Data.DataColumn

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

        Public ReadOnly Property IdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnId
            End Get
        End Property

        Public ReadOnly Property KeyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKey
            End Get
        End Property

        Public ReadOnly Property DtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDt
            End Get
        End Property

        Public ReadOnly Property RcdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRcd
            End Get
        End Property

        Public ReadOnly Property OutColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOut
            End Get
        End Property

        Public ReadOnly Property ErrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnErr
            End Get
        End Property

        Public ReadOnly Property NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnName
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

        Public Overloads Function AddRecRow(ByVal Id As String, ByVal Key As String, ByVal Dt As Date, ByVal Rcd As Date, ByVal Out As Integer, ByVal Err As Integer, ByVal Name As String) As RecRow
            Dim rowRecRow As RecRow = CType(Me.NewRow,RecRow)
            Dim columnValuesArray() As Object = New Object() {Id, Key, Dt, Rcd, Out, Err, Name}
            rowRecRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRecRow)
            Return rowRecRow
        End Function

        Public Function FindById(ByVal Id As String) As RecRow
            Return CType(Me.Rows.Find(New Object() {Id}),RecRow)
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
            Me.columnId = MyBase.Columns("Id")
            Me.columnKey = MyBase.Columns("Key")
            Me.columnDt = MyBase.Columns("Dt")
            Me.columnRcd = MyBase.Columns("Rcd")
            Me.columnOut = MyBase.Columns("Out")
            Me.columnErr = MyBase.Columns("Err")
            Me.columnName = MyBase.Columns("Name")
        End Sub

        Private Sub InitClass()
            Me.columnId = New Global.System.Data.DataColumn("Id", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId)
            Me.columnKey = New Global.System.Data.DataColumn("Key", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKey)
            Me.columnDt = New Global.System.Data.DataColumn("Dt", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDt)
            Me.columnRcd = New Global.System.Data.DataColumn("Rcd", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRcd)
            Me.columnOut = New Global.System.Data.DataColumn("Out", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOut)
            Me.columnErr = New Global.System.Data.DataColumn("Err", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnErr)
            Me.columnName = New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnName)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("RecKey1", New Global.System.Data.DataColumn() {Me.columnId}, true))
            Me.columnId.AllowDBNull = false
            Me.columnId.Unique = true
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

        Public Property Id() As String
            Get
                Return CType(Me(Me.tableRec.IdColumn),String)
            End Get
            Set
                Me(Me.tableRec.IdColumn) = value
            End Set
        End Property

        Public Property Key() As String
            Get
                Try 
                    Return CType(Me(Me.tableRec.KeyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Key' in table 'Rec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRec.KeyColumn) = value
            End Set
        End Property

        Public Property Dt() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRec.DtColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Dt' in table 'Rec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRec.DtColumn) = value
            End Set
        End Property

        Public Property Rcd() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRec.RcdColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Rcd' in table 'Rec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRec.RcdColumn) = value
            End Set
        End Property

        Public Property Out() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableRec.OutColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Out' in table 'Rec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRec.OutColumn) = value
            End Set
        End Property

        Public Property Err() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableRec.ErrColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Err' in table 'Rec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRec.ErrColumn) = value
            End Set
        End Property

        Public Property Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableRec.NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Name' in table 'Rec' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRec.NameColumn) = value
            End Set
        End Property

        Public Function IsKeyNull() As Boolean
            Return Me.IsNull(Me.tableRec.KeyColumn)
        End Function

        Public Sub SetKeyNull()
            Me(Me.tableRec.KeyColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsDtNull() As Boolean
            Return Me.IsNull(Me.tableRec.DtColumn)
        End Function

        Public Sub SetDtNull()
            Me(Me.tableRec.DtColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsRcdNull() As Boolean
            Return Me.IsNull(Me.tableRec.RcdColumn)
        End Function

        Public Sub SetRcdNull()
            Me(Me.tableRec.RcdColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsOutNull() As Boolean
            Return Me.IsNull(Me.tableRec.OutColumn)
        End Function

        Public Sub SetOutNull()
            Me(Me.tableRec.OutColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsErrNull() As Boolean
            Return Me.IsNull(Me.tableRec.ErrColumn)
        End Function

        Public Sub SetErrNull()
            Me(Me.tableRec.ErrColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsNameNull() As Boolean
            Return Me.IsNull(Me.tableRec.NameColumn)
        End Function

        Public Sub SetNameNull()
            Me(Me.tableRec.NameColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
End Class
