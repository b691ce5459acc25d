<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("NetworkfleetDataSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class NetworkfleetDataSet
    Inherits Global.System.Data.DataSet
    
    Private tableNetworkfleet As NetworkfleetDataTable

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
            If (Not (ds.Tables("Networkfleet")) Is Nothing) Then
                MyBase.Tables.Add(New NetworkfleetDataTable(ds.Tables("Networkfleet")))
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
    Public ReadOnly Property Networkfleet() As NetworkfleetDataTable
        Get
            Return Me.tableNetworkfleet
        End Get
    End Property

    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As NetworkfleetDataSet = CType(MyBase.Clone,NetworkfleetDataSet)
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
            If (Not (ds.Tables("Networkfleet")) Is Nothing) Then
                MyBase.Tables.Add(New NetworkfleetDataTable(ds.Tables("Networkfleet")))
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
        Me.tableNetworkfleet = CType(MyBase.Tables("Networkfleet"),NetworkfleetDataTable)
        If (initTable = true) Then
            If (Not (Me.tableNetworkfleet) Is Nothing) Then
                Me.tableNetworkfleet.InitVars
            End If
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "NetworkfleetDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/NetworkfleetDataSet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableNetworkfleet = New NetworkfleetDataTable()
        MyBase.Tables.Add(Me.tableNetworkfleet)
    End Sub

    Private Function ShouldSerializeNetworkfleet() As Boolean
        Return false
    End Function

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub

    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As NetworkfleetDataSet = New NetworkfleetDataSet()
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

    Partial Public Class NetworkfleetDataTable
        Inherits Global.System.Data.TypedTableBase(Of NetworkfleetRow)
        
        Private columnVehicleField As Global.System.Data.DataColumn

        Private columnVehicleFieldAlias As Global.System.Data.DataColumn

        Private columnGpsTripStartField As Global.System.Data.DataColumn

        Private columnGpsTripStopField As Global.System.Data.DataColumn

        Private columnGpsTrip As Global.System.Data.DataColumn

        Private columnDriver As Global.System.Data.DataColumn

        Private columnAlertsDevice As Global.System.Data.DataColumn

        Private columnAlertsMaintenance As Global.System.Data.DataColumn

        Private columnVehicle As Global.System.Data.DataColumn

        Private columnDiagnostics As Global.System.Data.DataColumn

        Private columnSensor As Global.System.Data.DataColumn

        Private columnDrivingStatistics As Global.System.Data.DataColumn

        Private columnServiceRecords As Global.System.Data.DataColumn

        Private columnHealthBuffer As Global.System.Data.DataColumn

        Private columnInspections As Global.System.Data.DataColumn

        Private columnVehicleAttributes As Global.System.Data.DataColumn

        Private columnLastBuffer As Global.System.Data.DataColumn

        Private columnGpsMessages As Global.System.Data.DataColumn

        Private columnVehicleGroups As Global.System.Data.DataColumn

        Private columnNetworkFleetVehicleQueryType As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "Networkfleet"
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

        Public ReadOnly Property VehicleFieldAliasColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVehicleFieldAlias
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

        Public ReadOnly Property GpsTripColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGpsTrip
            End Get
        End Property

        Public ReadOnly Property DriverColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDriver
            End Get
        End Property

        Public ReadOnly Property AlertsDeviceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAlertsDevice
            End Get
        End Property

        Public ReadOnly Property AlertsMaintenanceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAlertsMaintenance
            End Get
        End Property

        Public ReadOnly Property VehicleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVehicle
            End Get
        End Property

        Public ReadOnly Property DiagnosticsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDiagnostics
            End Get
        End Property

        Public ReadOnly Property SensorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSensor
            End Get
        End Property

        Public ReadOnly Property DrivingStatisticsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDrivingStatistics
            End Get
        End Property

        Public ReadOnly Property ServiceRecordsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnServiceRecords
            End Get
        End Property

        Public ReadOnly Property HealthBufferColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHealthBuffer
            End Get
        End Property

        Public ReadOnly Property InspectionsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInspections
            End Get
        End Property

        Public ReadOnly Property VehicleAttributesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVehicleAttributes
            End Get
        End Property

        Public ReadOnly Property LastBufferColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLastBuffer
            End Get
        End Property

        Public ReadOnly Property GpsMessagesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGpsMessages
            End Get
        End Property

        Public ReadOnly Property VehicleGroupsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVehicleGroups
            End Get
        End Property

        Public ReadOnly Property NetworkFleetVehicleQueryTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNetworkFleetVehicleQueryType
            End Get
        End Property

        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As NetworkfleetRow
            Get
                Return CType(Me.Rows(index),NetworkfleetRow)
            End Get
        End Property

        Public Overloads Sub AddNetworkfleetRow(ByVal row As NetworkfleetRow)
            Me.Rows.Add(row)
        End Sub

        Public Overloads Function AddNetworkfleetRow(ByVal VehicleField As String, ByVal VehicleFieldAlias As String, ByVal GpsTripStartField As String, ByVal GpsTripStopField As String, ByVal GpsTrip As Boolean, ByVal Driver As Boolean, ByVal AlertsDevice As Boolean, ByVal AlertsMaintenance As Boolean, ByVal Vehicle As Boolean, ByVal Diagnostics As Boolean, ByVal Sensor As Boolean, ByVal DrivingStatistics As Boolean, ByVal ServiceRecords As Boolean, ByVal HealthBuffer As Boolean, ByVal Inspections As Boolean, ByVal VehicleAttributes As Boolean, ByVal LastBuffer As Boolean, ByVal GpsMessages As Boolean, ByVal VehicleGroups As Boolean, ByVal NetworkFleetVehicleQueryType As Integer) As NetworkfleetRow
            Dim rowNetworkfleetRow As NetworkfleetRow = CType(Me.NewRow,NetworkfleetRow)
            Dim columnValuesArray() As Object = New Object() {VehicleField, VehicleFieldAlias, GpsTripStartField, GpsTripStopField, GpsTrip, Driver, AlertsDevice, AlertsMaintenance, Vehicle, Diagnostics, Sensor, DrivingStatistics, ServiceRecords, HealthBuffer, Inspections, VehicleAttributes, LastBuffer, GpsMessages, VehicleGroups, NetworkFleetVehicleQueryType}
            rowNetworkfleetRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowNetworkfleetRow)
            Return rowNetworkfleetRow
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As NetworkfleetDataTable = CType(MyBase.Clone,NetworkfleetDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New NetworkfleetDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnVehicleField = MyBase.Columns("VehicleField")
            Me.columnVehicleFieldAlias = MyBase.Columns("VehicleFieldAlias")
            Me.columnGpsTripStartField = MyBase.Columns("GpsTripStartField")
            Me.columnGpsTripStopField = MyBase.Columns("GpsTripStopField")
            Me.columnGpsTrip = MyBase.Columns("GpsTrip")
            Me.columnDriver = MyBase.Columns("Driver")
            Me.columnAlertsDevice = MyBase.Columns("AlertsDevice")
            Me.columnAlertsMaintenance = MyBase.Columns("AlertsMaintenance")
            Me.columnVehicle = MyBase.Columns("Vehicle")
            Me.columnDiagnostics = MyBase.Columns("Diagnostics")
            Me.columnSensor = MyBase.Columns("Sensor")
            Me.columnDrivingStatistics = MyBase.Columns("DrivingStatistics")
            Me.columnServiceRecords = MyBase.Columns("ServiceRecords")
            Me.columnHealthBuffer = MyBase.Columns("HealthBuffer")
            Me.columnInspections = MyBase.Columns("Inspections")
            Me.columnVehicleAttributes = MyBase.Columns("VehicleAttributes")
            Me.columnLastBuffer = MyBase.Columns("LastBuffer")
            Me.columnGpsMessages = MyBase.Columns("GpsMessages")
            Me.columnVehicleGroups = MyBase.Columns("VehicleGroups")
            Me.columnNetworkFleetVehicleQueryType = MyBase.Columns("NetworkFleetVehicleQueryType")
        End Sub

        Private Sub InitClass()
            Me.columnVehicleField = New Global.System.Data.DataColumn("VehicleField", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVehicleField)
            Me.columnVehicleFieldAlias = New Global.System.Data.DataColumn("VehicleFieldAlias", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVehicleFieldAlias)
            Me.columnGpsTripStartField = New Global.System.Data.DataColumn("GpsTripStartField", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGpsTripStartField)
            Me.columnGpsTripStopField = New Global.System.Data.DataColumn("GpsTripStopField", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGpsTripStopField)
            Me.columnGpsTrip = New Global.System.Data.DataColumn("GpsTrip", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGpsTrip)
            Me.columnDriver = New Global.System.Data.DataColumn("Driver", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDriver)
            Me.columnAlertsDevice = New Global.System.Data.DataColumn("AlertsDevice", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAlertsDevice)
            Me.columnAlertsMaintenance = New Global.System.Data.DataColumn("AlertsMaintenance", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAlertsMaintenance)
            Me.columnVehicle = New Global.System.Data.DataColumn("Vehicle", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVehicle)
            Me.columnDiagnostics = New Global.System.Data.DataColumn("Diagnostics", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDiagnostics)
            Me.columnSensor = New Global.System.Data.DataColumn("Sensor", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSensor)
            Me.columnDrivingStatistics = New Global.System.Data.DataColumn("DrivingStatistics", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDrivingStatistics)
            Me.columnServiceRecords = New Global.System.Data.DataColumn("ServiceRecords", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnServiceRecords)
            Me.columnHealthBuffer = New Global.System.Data.DataColumn("HealthBuffer", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHealthBuffer)
            Me.columnInspections = New Global.System.Data.DataColumn("Inspections", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInspections)
            Me.columnVehicleAttributes = New Global.System.Data.DataColumn("VehicleAttributes", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVehicleAttributes)
            Me.columnLastBuffer = New Global.System.Data.DataColumn("LastBuffer", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLastBuffer)
            Me.columnGpsMessages = New Global.System.Data.DataColumn("GpsMessages", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGpsMessages)
            Me.columnVehicleGroups = New Global.System.Data.DataColumn("VehicleGroups", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVehicleGroups)
            Me.columnNetworkFleetVehicleQueryType = New Global.System.Data.DataColumn("NetworkFleetVehicleQueryType", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNetworkFleetVehicleQueryType)
            Me.columnGpsTrip.DefaultValue = CType(false,Boolean)
            Me.columnDriver.DefaultValue = CType(false,Boolean)
            Me.columnAlertsDevice.DefaultValue = CType(false,Boolean)
            Me.columnAlertsMaintenance.DefaultValue = CType(false,Boolean)
            Me.columnVehicle.DefaultValue = CType(false,Boolean)
            Me.columnDiagnostics.DefaultValue = CType(false,Boolean)
            Me.columnSensor.DefaultValue = CType(false,Boolean)
            Me.columnDrivingStatistics.DefaultValue = CType(false,Boolean)
            Me.columnServiceRecords.DefaultValue = CType(false,Boolean)
            Me.columnHealthBuffer.DefaultValue = CType(false,Boolean)
            Me.columnInspections.DefaultValue = CType(false,Boolean)
            Me.columnVehicleAttributes.DefaultValue = CType(false,Boolean)
            Me.columnLastBuffer.DefaultValue = CType(false,Boolean)
            Me.columnGpsMessages.DefaultValue = CType(false,Boolean)
            Me.columnVehicleGroups.DefaultValue = CType(false,Boolean)
            Me.columnNetworkFleetVehicleQueryType.DefaultValue = CType(0,Integer)
        End Sub

        Public Function NewNetworkfleetRow() As NetworkfleetRow
            Return CType(Me.NewRow,NetworkfleetRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New NetworkfleetRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(NetworkfleetRow)
        End Function

        Public Sub RemoveNetworkfleetRow(ByVal row As NetworkfleetRow)
            Me.Rows.Remove(row)
        End Sub
    End Class

    Partial Public Class NetworkfleetRow
        Inherits Global.System.Data.DataRow
        
        Private tableNetworkfleet As NetworkfleetDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableNetworkfleet = CType(Me.Table,NetworkfleetDataTable)
        End Sub

        Public Property VehicleField() As String
            Get
                Try 
                    Return CType(Me(Me.tableNetworkfleet.VehicleFieldColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VehicleField' in table 'Networkfleet' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNetworkfleet.VehicleFieldColumn) = value
            End Set
        End Property

        Public Property VehicleFieldAlias() As String
            Get
                Try 
                    Return CType(Me(Me.tableNetworkfleet.VehicleFieldAliasColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VehicleFieldAlias' in table 'Networkfleet' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNetworkfleet.VehicleFieldAliasColumn) = value
            End Set
        End Property

        Public Property GpsTripStartField() As String
            Get
                Try 
                    Return CType(Me(Me.tableNetworkfleet.GpsTripStartFieldColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GpsTripStartField' in table 'Networkfleet' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNetworkfleet.GpsTripStartFieldColumn) = value
            End Set
        End Property

        Public Property GpsTripStopField() As String
            Get
                Try 
                    Return CType(Me(Me.tableNetworkfleet.GpsTripStopFieldColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GpsTripStopField' in table 'Networkfleet' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNetworkfleet.GpsTripStopFieldColumn) = value
            End Set
        End Property

        Public Property GpsTrip() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableNetworkfleet.GpsTripColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GpsTrip' in table 'Networkfleet' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNetworkfleet.GpsTripColumn) = value
            End Set
        End Property

        Public Property Driver() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableNetworkfleet.DriverColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Driver' in table 'Networkfleet' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNetworkfleet.DriverColumn) = value
            End Set
        End Property

        Public Property AlertsDevice() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableNetworkfleet.AlertsDeviceColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AlertsDevice' in table 'Networkfleet' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNetworkfleet.AlertsDeviceColumn) = value
            End Set
        End Property

        Public Property AlertsMaintenance() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableNetworkfleet.AlertsMaintenanceColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AlertsMaintenance' in table 'Networkfleet' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNetworkfleet.AlertsMaintenanceColumn) = value
            End Set
        End Property

        Public Property Vehicle() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableNetworkfleet.VehicleColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Vehicle' in table 'Networkfleet' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNetworkfleet.VehicleColumn) = value
            End Set
        End Property

        Public Property Diagnostics() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableNetworkfleet.DiagnosticsColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Diagnostics' in table 'Networkfleet' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNetworkfleet.DiagnosticsColumn) = value
            End Set
        End Property

        Public Property Sensor() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableNetworkfleet.SensorColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sensor' in table 'Networkfleet' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNetworkfleet.SensorColumn) = value
            End Set
        End Property

        Public Property DrivingStatistics() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableNetworkfleet.DrivingStatisticsColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DrivingStatistics' in table 'Networkfleet' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNetworkfleet.DrivingStatisticsColumn) = value
            End Set
        End Property

        Public Property ServiceRecords() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableNetworkfleet.ServiceRecordsColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ServiceRecords' in table 'Networkfleet' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNetworkfleet.ServiceRecordsColumn) = value
            End Set
        End Property

        Public Property HealthBuffer() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableNetworkfleet.HealthBufferColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HealthBuffer' in table 'Networkfleet' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNetworkfleet.HealthBufferColumn) = value
            End Set
        End Property

        Public Property Inspections() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableNetworkfleet.InspectionsColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Inspections' in table 'Networkfleet' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNetworkfleet.InspectionsColumn) = value
            End Set
        End Property

        Public Property VehicleAttributes() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableNetworkfleet.VehicleAttributesColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VehicleAttributes' in table 'Networkfleet' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNetworkfleet.VehicleAttributesColumn) = value
            End Set
        End Property

        Public Property LastBuffer() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableNetworkfleet.LastBufferColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LastBuffer' in table 'Networkfleet' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNetworkfleet.LastBufferColumn) = value
            End Set
        End Property

        Public Property GpsMessages() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableNetworkfleet.GpsMessagesColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GpsMessages' in table 'Networkfleet' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNetworkfleet.GpsMessagesColumn) = value
            End Set
        End Property

        Public Property VehicleGroups() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableNetworkfleet.VehicleGroupsColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VehicleGroups' in table 'Networkfleet' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNetworkfleet.VehicleGroupsColumn) = value
            End Set
        End Property

        Public Property NetworkFleetVehicleQueryType() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableNetworkfleet.NetworkFleetVehicleQueryTypeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NetworkFleetVehicleQueryType' in table 'Networkfleet' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableNetworkfleet.NetworkFleetVehicleQueryTypeColumn) = value
            End Set
        End Property

        Public Function IsVehicleFieldNull() As Boolean
            Return Me.IsNull(Me.tableNetworkfleet.VehicleFieldColumn)
        End Function

        Public Sub SetVehicleFieldNull()
            Me(Me.tableNetworkfleet.VehicleFieldColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsVehicleFieldAliasNull() As Boolean
            Return Me.IsNull(Me.tableNetworkfleet.VehicleFieldAliasColumn)
        End Function

        Public Sub SetVehicleFieldAliasNull()
            Me(Me.tableNetworkfleet.VehicleFieldAliasColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsGpsTripStartFieldNull() As Boolean
            Return Me.IsNull(Me.tableNetworkfleet.GpsTripStartFieldColumn)
        End Function

        Public Sub SetGpsTripStartFieldNull()
            Me(Me.tableNetworkfleet.GpsTripStartFieldColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsGpsTripStopFieldNull() As Boolean
            Return Me.IsNull(Me.tableNetworkfleet.GpsTripStopFieldColumn)
        End Function

        Public Sub SetGpsTripStopFieldNull()
            Me(Me.tableNetworkfleet.GpsTripStopFieldColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsGpsTripNull() As Boolean
            Return Me.IsNull(Me.tableNetworkfleet.GpsTripColumn)
        End Function

        Public Sub SetGpsTripNull()
            Me(Me.tableNetworkfleet.GpsTripColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsDriverNull() As Boolean
            Return Me.IsNull(Me.tableNetworkfleet.DriverColumn)
        End Function

        Public Sub SetDriverNull()
            Me(Me.tableNetworkfleet.DriverColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsAlertsDeviceNull() As Boolean
            Return Me.IsNull(Me.tableNetworkfleet.AlertsDeviceColumn)
        End Function

        Public Sub SetAlertsDeviceNull()
            Me(Me.tableNetworkfleet.AlertsDeviceColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsAlertsMaintenanceNull() As Boolean
            Return Me.IsNull(Me.tableNetworkfleet.AlertsMaintenanceColumn)
        End Function

        Public Sub SetAlertsMaintenanceNull()
            Me(Me.tableNetworkfleet.AlertsMaintenanceColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsVehicleNull() As Boolean
            Return Me.IsNull(Me.tableNetworkfleet.VehicleColumn)
        End Function

        Public Sub SetVehicleNull()
            Me(Me.tableNetworkfleet.VehicleColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsDiagnosticsNull() As Boolean
            Return Me.IsNull(Me.tableNetworkfleet.DiagnosticsColumn)
        End Function

        Public Sub SetDiagnosticsNull()
            Me(Me.tableNetworkfleet.DiagnosticsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSensorNull() As Boolean
            Return Me.IsNull(Me.tableNetworkfleet.SensorColumn)
        End Function

        Public Sub SetSensorNull()
            Me(Me.tableNetworkfleet.SensorColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsDrivingStatisticsNull() As Boolean
            Return Me.IsNull(Me.tableNetworkfleet.DrivingStatisticsColumn)
        End Function

        Public Sub SetDrivingStatisticsNull()
            Me(Me.tableNetworkfleet.DrivingStatisticsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsServiceRecordsNull() As Boolean
            Return Me.IsNull(Me.tableNetworkfleet.ServiceRecordsColumn)
        End Function

        Public Sub SetServiceRecordsNull()
            Me(Me.tableNetworkfleet.ServiceRecordsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsHealthBufferNull() As Boolean
            Return Me.IsNull(Me.tableNetworkfleet.HealthBufferColumn)
        End Function

        Public Sub SetHealthBufferNull()
            Me(Me.tableNetworkfleet.HealthBufferColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsInspectionsNull() As Boolean
            Return Me.IsNull(Me.tableNetworkfleet.InspectionsColumn)
        End Function

        Public Sub SetInspectionsNull()
            Me(Me.tableNetworkfleet.InspectionsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsVehicleAttributesNull() As Boolean
            Return Me.IsNull(Me.tableNetworkfleet.VehicleAttributesColumn)
        End Function

        Public Sub SetVehicleAttributesNull()
            Me(Me.tableNetworkfleet.VehicleAttributesColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsLastBufferNull() As Boolean
            Return Me.IsNull(Me.tableNetworkfleet.LastBufferColumn)
        End Function

        Public Sub SetLastBufferNull()
            Me(Me.tableNetworkfleet.LastBufferColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsGpsMessagesNull() As Boolean
            Return Me.IsNull(Me.tableNetworkfleet.GpsMessagesColumn)
        End Function

        Public Sub SetGpsMessagesNull()
            Me(Me.tableNetworkfleet.GpsMessagesColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsVehicleGroupsNull() As Boolean
            Return Me.IsNull(Me.tableNetworkfleet.VehicleGroupsColumn)
        End Function

        Public Sub SetVehicleGroupsNull()
            Me(Me.tableNetworkfleet.VehicleGroupsColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsNetworkFleetVehicleQueryTypeNull() As Boolean
            Return Me.IsNull(Me.tableNetworkfleet.NetworkFleetVehicleQueryTypeColumn)
        End Function

        Public Sub SetNetworkFleetVehicleQueryTypeNull()
            Me(Me.tableNetworkfleet.NetworkFleetVehicleQueryTypeColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
End Class
