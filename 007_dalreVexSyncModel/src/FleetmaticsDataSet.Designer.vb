<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("FleetmaticsDataSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class FleetmaticsDataSet
    Inherits Global.System.Data.DataSet
    
    Private tableFleetmatics As FleetmaticsDataTable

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
            If (Not (ds.Tables("Fleetmatics")) Is Nothing) Then
                MyBase.Tables.Add(New FleetmaticsDataTable(ds.Tables("Fleetmatics")))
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
    Public ReadOnly Property Fleetmatics() As FleetmaticsDataTable
        Get
            Return Me.tableFleetmatics
        End Get
    End Property

    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As FleetmaticsDataSet = CType(MyBase.Clone,FleetmaticsDataSet)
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
            If (Not (ds.Tables("Fleetmatics")) Is Nothing) Then
                MyBase.Tables.Add(New FleetmaticsDataTable(ds.Tables("Fleetmatics")))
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
        Me.tableFleetmatics = CType(MyBase.Tables("Fleetmatics"),FleetmaticsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFleetmatics) Is Nothing) Then
                Me.tableFleetmatics.InitVars
            End If
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "FleetmaticsDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/FleetmaticsDataSet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableFleetmatics = New FleetmaticsDataTable()
        MyBase.Tables.Add(Me.tableFleetmatics)
    End Sub

    Private Function ShouldSerializeFleetmatics() As Boolean
        Return false
    End Function

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub

    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As FleetmaticsDataSet = New FleetmaticsDataSet()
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

    Partial Public Class FleetmaticsDataTable
        Inherits Global.System.Data.TypedTableBase(Of FleetmaticsRow)
        
        Private columnVehicleField As Global.System.Data.DataColumn

        Private columnGpsTripStartField As Global.System.Data.DataColumn

        Private columnGpsTripStopField As Global.System.Data.DataColumn

        Private columnFleetmaticsVehicleQueryType As Global.System.Data.DataColumn

        Private columnVehicle As Global.System.Data.DataColumn

        Private columnGpsMessages As Global.System.Data.DataColumn

        Private columnGpsTrip As Global.System.Data.DataColumn

        Private columnVehicleStatus As Global.System.Data.DataColumn

        Private columnDriver As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "Fleetmatics"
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

        Public ReadOnly Property VehicleFieldColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVehicleField
            End Get
        End Property

        Public ReadOnly Property GpsTripStartFieldColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGpsTripStartField
            End Get
        End Property

        Public ReadOnly Property GpsTripStopFieldColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGpsTripStopField
            End Get
        End Property

        Public ReadOnly Property FleetmaticsVehicleQueryTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFleetmaticsVehicleQueryType
            End Get
        End Property

        Public ReadOnly Property VehicleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVehicle
            End Get
        End Property

        Public ReadOnly Property GpsMessagesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGpsMessages
            End Get
        End Property

        Public ReadOnly Property GpsTripColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGpsTrip
            End Get
        End Property

        Public ReadOnly Property VehicleStatusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVehicleStatus
            End Get
        End Property

        Public ReadOnly Property DriverColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDriver
            End Get
        End Property

        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As FleetmaticsRow
            Get
                Return CType(Me.Rows(index),FleetmaticsRow)
            End Get
        End Property

        Public Overloads Sub AddFleetmaticsRow(ByVal row As FleetmaticsRow)
            Me.Rows.Add(row)
        End Sub

        Public Overloads Function AddFleetmaticsRow(ByVal VehicleField As String, ByVal GpsTripStartField As String, ByVal GpsTripStopField As String, ByVal FleetmaticsVehicleQueryType As Integer, ByVal Vehicle As Boolean, ByVal GpsMessages As Boolean, ByVal GpsTrip As Boolean, ByVal VehicleStatus As Boolean, ByVal Driver As Boolean) As FleetmaticsRow
            Dim rowFleetmaticsRow As FleetmaticsRow = CType(Me.NewRow,FleetmaticsRow)
            Dim columnValuesArray() As Object = New Object() {VehicleField, GpsTripStartField, GpsTripStopField, FleetmaticsVehicleQueryType, Vehicle, GpsMessages, GpsTrip, VehicleStatus, Driver}
            rowFleetmaticsRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowFleetmaticsRow)
            Return rowFleetmaticsRow
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As FleetmaticsDataTable = CType(MyBase.Clone,FleetmaticsDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New FleetmaticsDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnVehicleField = MyBase.Columns("VehicleField")
            Me.columnGpsTripStartField = MyBase.Columns("GpsTripStartField")
            Me.columnGpsTripStopField = MyBase.Columns("GpsTripStopField")
            Me.columnFleetmaticsVehicleQueryType = MyBase.Columns("FleetmaticsVehicleQueryType")
            Me.columnVehicle = MyBase.Columns("Vehicle")
            Me.columnGpsMessages = MyBase.Columns("GpsMessages")
            Me.columnGpsTrip = MyBase.Columns("GpsTrip")
            Me.columnVehicleStatus = MyBase.Columns("VehicleStatus")
            Me.columnDriver = MyBase.Columns("Driver")
        End Sub

        Private Sub InitClass()
            Me.columnVehicleField = New Global.System.Data.DataColumn("VehicleField", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVehicleField)
            Me.columnGpsTripStartField = New Global.System.Data.DataColumn("GpsTripStartField", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGpsTripStartField)
            Me.columnGpsTripStopField = New Global.System.Data.DataColumn("GpsTripStopField", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGpsTripStopField)
            Me.columnFleetmaticsVehicleQueryType = New Global.System.Data.DataColumn("FleetmaticsVehicleQueryType", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFleetmaticsVehicleQueryType)
            Me.columnVehicle = New Global.System.Data.DataColumn("Vehicle", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVehicle)
            Me.columnGpsMessages = New Global.System.Data.DataColumn("GpsMessages", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGpsMessages)
            Me.columnGpsTrip = New Global.System.Data.DataColumn("GpsTrip", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGpsTrip)
            Me.columnVehicleStatus = New Global.System.Data.DataColumn("VehicleStatus", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVehicleStatus)
            Me.columnDriver = New Global.System.Data.DataColumn("Driver", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDriver)
            Me.columnFleetmaticsVehicleQueryType.DefaultValue = CType(0,Integer)
            Me.columnVehicle.DefaultValue = CType(false,Boolean)
            Me.columnGpsMessages.DefaultValue = CType(false,Boolean)
            Me.columnGpsTrip.DefaultValue = CType(false,Boolean)
            Me.columnVehicleStatus.DefaultValue = CType(false,Boolean)
            Me.columnDriver.DefaultValue = CType(false,Boolean)
        End Sub

        Public Function NewFleetmaticsRow() As FleetmaticsRow
            Return CType(Me.NewRow,FleetmaticsRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New FleetmaticsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(FleetmaticsRow)
        End Function

        Public Sub RemoveFleetmaticsRow(ByVal row As FleetmaticsRow)
            Me.Rows.Remove(row)
        End Sub
    End Class

    Partial Public Class FleetmaticsRow
        Inherits Global.System.Data.DataRow
        
        Private tableFleetmatics As FleetmaticsDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableFleetmatics = CType(Me.Table,FleetmaticsDataTable)
        End Sub

        Public Property VehicleField() As String
            Get
                Try 
                    Return CType(Me(Me.tableFleetmatics.VehicleFieldColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VehicleField' in table 'Fleetmatics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFleetmatics.VehicleFieldColumn) = value
            End Set
        End Property

        Public Property GpsTripStartField() As String
            Get
                Try 
                    Return CType(Me(Me.tableFleetmatics.GpsTripStartFieldColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GpsTripStartField' in table 'Fleetmatics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFleetmatics.GpsTripStartFieldColumn) = value
            End Set
        End Property

        Public Property GpsTripStopField() As String
            Get
                Try 
                    Return CType(Me(Me.tableFleetmatics.GpsTripStopFieldColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GpsTripStopField' in table 'Fleetmatics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFleetmatics.GpsTripStopFieldColumn) = value
            End Set
        End Property

        Public Property FleetmaticsVehicleQueryType() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFleetmatics.FleetmaticsVehicleQueryTypeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FleetmaticsVehicleQueryType' in table 'Fleetmatics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFleetmatics.FleetmaticsVehicleQueryTypeColumn) = value
            End Set
        End Property

        Public Property Vehicle() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableFleetmatics.VehicleColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Vehicle' in table 'Fleetmatics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFleetmatics.VehicleColumn) = value
            End Set
        End Property

        Public Property GpsMessages() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableFleetmatics.GpsMessagesColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GpsMessages' in table 'Fleetmatics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFleetmatics.GpsMessagesColumn) = value
            End Set
        End Property

        Public Property GpsTrip() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableFleetmatics.GpsTripColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GpsTrip' in table 'Fleetmatics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFleetmatics.GpsTripColumn) = value
            End Set
        End Property

        Public Property VehicleStatus() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableFleetmatics.VehicleStatusColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VehicleStatus' in table 'Fleetmatics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFleetmatics.VehicleStatusColumn) = value
            End Set
        End Property

        Public Property Driver() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableFleetmatics.DriverColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Driver' in table 'Fleetmatics' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFleetmatics.DriverColumn) = value
            End Set
        End Property

        Public Function IsVehicleFieldNull() As Boolean
            Return Me.IsNull(Me.tableFleetmatics.VehicleFieldColumn)
        End Function

        Public Sub SetVehicleFieldNull()
            Me(Me.tableFleetmatics.VehicleFieldColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsGpsTripStartFieldNull() As Boolean
            Return Me.IsNull(Me.tableFleetmatics.GpsTripStartFieldColumn)
        End Function

        Public Sub SetGpsTripStartFieldNull()
            Me(Me.tableFleetmatics.GpsTripStartFieldColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsGpsTripStopFieldNull() As Boolean
            Return Me.IsNull(Me.tableFleetmatics.GpsTripStopFieldColumn)
        End Function

        Public Sub SetGpsTripStopFieldNull()
            Me(Me.tableFleetmatics.GpsTripStopFieldColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsFleetmaticsVehicleQueryTypeNull() As Boolean
            Return Me.IsNull(Me.tableFleetmatics.FleetmaticsVehicleQueryTypeColumn)
        End Function

        Public Sub SetFleetmaticsVehicleQueryTypeNull()
            Me(Me.tableFleetmatics.FleetmaticsVehicleQueryTypeColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsVehicleNull() As Boolean
            Return Me.IsNull(Me.tableFleetmatics.VehicleColumn)
        End Function

        Public Sub SetVehicleNull()
            Me(Me.tableFleetmatics.VehicleColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsGpsMessagesNull() As Boolean
            Return Me.IsNull(Me.tableFleetmatics.GpsMessagesColumn)
        End Function

        Public Sub SetGpsMessagesNull()
            Me(Me.tableFleetmatics.GpsMessagesColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsGpsTripNull() As Boolean
            Return Me.IsNull(Me.tableFleetmatics.GpsTripColumn)
        End Function

        Public Sub SetGpsTripNull()
            Me(Me.tableFleetmatics.GpsTripColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsVehicleStatusNull() As Boolean
            Return Me.IsNull(Me.tableFleetmatics.VehicleStatusColumn)
        End Function

        Public Sub SetVehicleStatusNull()
            Me(Me.tableFleetmatics.VehicleStatusColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsDriverNull() As Boolean
            Return Me.IsNull(Me.tableFleetmatics.DriverColumn)
        End Function

        Public Sub SetDriverNull()
            Me(Me.tableFleetmatics.DriverColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
End Class
