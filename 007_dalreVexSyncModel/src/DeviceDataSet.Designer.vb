<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DeviceDataSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class DeviceDataSet
    Inherits Global.System.Data.DataSet
    
    Private tableDevices As DevicesDataTable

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
            If (Not (ds.Tables("Devices")) Is Nothing) Then
                MyBase.Tables.Add(New DevicesDataTable(ds.Tables("Devices")))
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
    Public ReadOnly Property Devices() As DevicesDataTable
        Get
            Return Me.tableDevices
        End Get
    End Property

    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DeviceDataSet = CType(MyBase.Clone,DeviceDataSet)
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
            If (Not (ds.Tables("Devices")) Is Nothing) Then
                MyBase.Tables.Add(New DevicesDataTable(ds.Tables("Devices")))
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
        Me.tableDevices = CType(MyBase.Tables("Devices"),DevicesDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDevices) Is Nothing) Then
                Me.tableDevices.InitVars
            End If
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "DeviceDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DeviceDataSet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableDevices = New DevicesDataTable()
        MyBase.Tables.Add(Me.tableDevices)
    End Sub

    Private Function ShouldSerializeDevices() As Boolean
        Return false
    End Function

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub

    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As DeviceDataSet = New DeviceDataSet()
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

    Partial Public Class DevicesDataTable
        Inherits Global.System.Data.TypedTableBase(Of DevicesRow)
        
        Private columnKey As Global.System.Data.DataColumn

        Private columnMobileNumber As Global.System.Data.DataColumn

        Private columnMobileNickname As Global.System.Data.DataColumn

        Private columnSelected As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "Devices"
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

        Public ReadOnly Property KeyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKey
            End Get
        End Property

        Public ReadOnly Property MobileNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMobileNumber
            End Get
        End Property

        Public ReadOnly Property MobileNicknameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMobileNickname
            End Get
        End Property

        Public ReadOnly Property SelectedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSelected
            End Get
        End Property

        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As DevicesRow
            Get
                Return CType(Me.Rows(index),DevicesRow)
            End Get
        End Property

        Public Overloads Sub AddDevicesRow(ByVal row As DevicesRow)
            Me.Rows.Add(row)
        End Sub

        Public Overloads Function AddDevicesRow(ByVal Key As String, ByVal MobileNumber As String, ByVal MobileNickname As String, ByVal Selected As Boolean) As DevicesRow
            Dim rowDevicesRow As DevicesRow = CType(Me.NewRow,DevicesRow)
            Dim columnValuesArray() As Object = New Object() {Key, MobileNumber, MobileNickname, Selected}
            rowDevicesRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowDevicesRow)
            Return rowDevicesRow
        End Function

        Public Function FindByKey(ByVal Key As String) As DevicesRow
            Return CType(Me.Rows.Find(New Object() {Key}),DevicesRow)
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DevicesDataTable = CType(MyBase.Clone,DevicesDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DevicesDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnKey = MyBase.Columns("Key")
            Me.columnMobileNumber = MyBase.Columns("MobileNumber")
            Me.columnMobileNickname = MyBase.Columns("MobileNickname")
            Me.columnSelected = MyBase.Columns("Selected")
        End Sub

        Private Sub InitClass()
            Me.columnKey = New Global.System.Data.DataColumn("Key", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKey)
            Me.columnMobileNumber = New Global.System.Data.DataColumn("MobileNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMobileNumber)
            Me.columnMobileNickname = New Global.System.Data.DataColumn("MobileNickname", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMobileNickname)
            Me.columnSelected = New Global.System.Data.DataColumn("Selected", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSelected)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("DevicesKey1", New Global.System.Data.DataColumn() {Me.columnKey}, true))
            Me.columnKey.AllowDBNull = false
            Me.columnKey.Unique = true
            Me.columnSelected.DefaultValue = CType(false,Boolean)
        End Sub

        Public Function NewDevicesRow() As DevicesRow
            Return CType(Me.NewRow,DevicesRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DevicesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DevicesRow)
        End Function

        Public Sub RemoveDevicesRow(ByVal row As DevicesRow)
            Me.Rows.Remove(row)
        End Sub
    End Class

    Partial Public Class DevicesRow
        Inherits Global.System.Data.DataRow
        
        Private tableDevices As DevicesDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDevices = CType(Me.Table,DevicesDataTable)
        End Sub

        Public Property Key() As String
            Get
                Return CType(Me(Me.tableDevices.KeyColumn),String)
            End Get
            Set
                Me(Me.tableDevices.KeyColumn) = value
            End Set
        End Property

        Public Property MobileNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tableDevices.MobileNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MobileNumber' in table 'Devices' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDevices.MobileNumberColumn) = value
            End Set
        End Property

        Public Property MobileNickname() As String
            Get
                Try 
                    Return CType(Me(Me.tableDevices.MobileNicknameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MobileNickname' in table 'Devices' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDevices.MobileNicknameColumn) = value
            End Set
        End Property

        Public Property Selected() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableDevices.SelectedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Selected' in table 'Devices' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDevices.SelectedColumn) = value
            End Set
        End Property

        Public Function IsMobileNumberNull() As Boolean
            Return Me.IsNull(Me.tableDevices.MobileNumberColumn)
        End Function

        Public Sub SetMobileNumberNull()
            Me(Me.tableDevices.MobileNumberColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsMobileNicknameNull() As Boolean
            Return Me.IsNull(Me.tableDevices.MobileNicknameColumn)
        End Function

        Public Sub SetMobileNicknameNull()
            Me(Me.tableDevices.MobileNicknameColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSelectedNull() As Boolean
            Return Me.IsNull(Me.tableDevices.SelectedColumn)
        End Function

        Public Sub SetSelectedNull()
            Me(Me.tableDevices.SelectedColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
End Class
