<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("ErrorDataSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class ErrorDataSet
    Inherits Global.System.Data.DataSet
    
    Private tableErrorTable As ErrorTableDataTable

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
            If (Not (ds.Tables("ErrorTable")) Is Nothing) Then
                MyBase.Tables.Add(New ErrorTableDataTable(ds.Tables("ErrorTable")))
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
    Public ReadOnly Property ErrorTable() As ErrorTableDataTable
        Get
            Return Me.tableErrorTable
        End Get
    End Property

    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As ErrorDataSet = CType(MyBase.Clone,ErrorDataSet)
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
            If (Not (ds.Tables("ErrorTable")) Is Nothing) Then
                MyBase.Tables.Add(New ErrorTableDataTable(ds.Tables("ErrorTable")))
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
        Me.tableErrorTable = CType(MyBase.Tables("ErrorTable"),ErrorTableDataTable)
        If (initTable = true) Then
            If (Not (Me.tableErrorTable) Is Nothing) Then
                Me.tableErrorTable.InitVars
            End If
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "ErrorDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/ErrorDataSet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableErrorTable = New ErrorTableDataTable()
        MyBase.Tables.Add(Me.tableErrorTable)
    End Sub

    Private Function ShouldSerializeErrorTable() As Boolean
        Return false
    End Function

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub

    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As ErrorDataSet = New ErrorDataSet()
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

    Partial Public Class ErrorTableDataTable
        Inherits Global.System.Data.TypedTableBase(Of ErrorTableRow)
        
        Private columnErrorDate As Global.System.Data.DataColumn

        Private columnErrorText As Global.System.Data.DataColumn

        Private columnDataPath As Global.System.Data.DataColumn

        Private columnSelectColumn As Global.System.Data.DataColumn

        Private columnExportCompleted As Global.System.Data.DataColumn

        Private columnIsEdit As Global.System.Data.DataColumn

        Private columnGpsIndex As Global.System.Data.DataColumn

        Private columnIsDelete As Global.System.Data.DataColumn

        Private columnErrorTextShort As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "ErrorTable"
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

        Public ReadOnly Property ErrorDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnErrorDate
            End Get
        End Property

        Public ReadOnly Property ErrorTextColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnErrorText
            End Get
        End Property

        Public ReadOnly Property DataPathColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataPath
            End Get
        End Property

        Public ReadOnly Property SelectColumnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSelectColumn
            End Get
        End Property

        Public ReadOnly Property ExportCompletedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExportCompleted
            End Get
        End Property

        Public ReadOnly Property IsEditColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIsEdit
            End Get
        End Property

        Public ReadOnly Property GpsIndexColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGpsIndex
            End Get
        End Property

        Public ReadOnly Property IsDeleteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIsDelete
            End Get
        End Property

        Public ReadOnly Property ErrorTextShortColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnErrorTextShort
            End Get
        End Property

        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As ErrorTableRow
            Get
                Return CType(Me.Rows(index),ErrorTableRow)
            End Get
        End Property

        Public Overloads Sub AddErrorTableRow(ByVal row As ErrorTableRow)
            Me.Rows.Add(row)
        End Sub

        Public Overloads Function AddErrorTableRow(ByVal ErrorDate As Date, ByVal ErrorText As String, ByVal DataPath As String, ByVal SelectColumn As Boolean, ByVal ExportCompleted As Boolean, ByVal IsEdit As Boolean, ByVal GpsIndex As Integer, ByVal IsDelete As Boolean) As ErrorTableRow
            Dim rowErrorTableRow As ErrorTableRow = CType(Me.NewRow,ErrorTableRow)
            Dim columnValuesArray() As Object = New Object() {ErrorDate, ErrorText, DataPath, SelectColumn, ExportCompleted, IsEdit, GpsIndex, IsDelete, Nothing}
            rowErrorTableRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowErrorTableRow)
            Return rowErrorTableRow
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ErrorTableDataTable = CType(MyBase.Clone,ErrorTableDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ErrorTableDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnErrorDate = MyBase.Columns("ErrorDate")
            Me.columnErrorText = MyBase.Columns("ErrorText")
            Me.columnDataPath = MyBase.Columns("DataPath")
            Me.columnSelectColumn = MyBase.Columns("SelectColumn")
            Me.columnExportCompleted = MyBase.Columns("ExportCompleted")
            Me.columnIsEdit = MyBase.Columns("IsEdit")
            Me.columnGpsIndex = MyBase.Columns("GpsIndex")
            Me.columnIsDelete = MyBase.Columns("IsDelete")
            Me.columnErrorTextShort = MyBase.Columns("ErrorTextShort")
        End Sub

        Private Sub InitClass()
            Me.columnErrorDate = New Global.System.Data.DataColumn("ErrorDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnErrorDate)
            Me.columnErrorText = New Global.System.Data.DataColumn("ErrorText", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnErrorText)
            Me.columnDataPath = New Global.System.Data.DataColumn("DataPath", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataPath)
            Me.columnSelectColumn = New Global.System.Data.DataColumn("SelectColumn", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSelectColumn)
            Me.columnExportCompleted = New Global.System.Data.DataColumn("ExportCompleted", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExportCompleted)
            Me.columnIsEdit = New Global.System.Data.DataColumn("IsEdit", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsEdit)
            Me.columnGpsIndex = New Global.System.Data.DataColumn("GpsIndex", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGpsIndex)
            Me.columnIsDelete = New Global.System.Data.DataColumn("IsDelete", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsDelete)
            Me.columnErrorTextShort = New Global.System.Data.DataColumn("ErrorTextShort", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnErrorTextShort)
            Me.columnSelectColumn.DefaultValue = CType(false,Boolean)
            Me.columnExportCompleted.DefaultValue = CType(false,Boolean)
            Me.columnErrorTextShort.Expression = "SUBSTRING(ErrorText, 1, 200)"
            Me.columnErrorTextShort.ReadOnly = true
        End Sub

        Public Function NewErrorTableRow() As ErrorTableRow
            Return CType(Me.NewRow,ErrorTableRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ErrorTableRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ErrorTableRow)
        End Function

        Public Sub RemoveErrorTableRow(ByVal row As ErrorTableRow)
            Me.Rows.Remove(row)
        End Sub
    End Class

    Partial Public Class ErrorTableRow
        Inherits Global.System.Data.DataRow
        
        Private tableErrorTable As ErrorTableDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableErrorTable = CType(Me.Table,ErrorTableDataTable)
        End Sub

        Public Property ErrorDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableErrorTable.ErrorDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ErrorDate' in table 'ErrorTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableErrorTable.ErrorDateColumn) = value
            End Set
        End Property

        Public Property ErrorText() As String
            Get
                Try 
                    Return CType(Me(Me.tableErrorTable.ErrorTextColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ErrorText' in table 'ErrorTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableErrorTable.ErrorTextColumn) = value
            End Set
        End Property

        Public Property DataPath() As String
            Get
                Try 
                    Return CType(Me(Me.tableErrorTable.DataPathColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DataPath' in table 'ErrorTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableErrorTable.DataPathColumn) = value
            End Set
        End Property

        Public Property SelectColumn() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableErrorTable.SelectColumnColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SelectColumn' in table 'ErrorTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableErrorTable.SelectColumnColumn) = value
            End Set
        End Property

        Public Property ExportCompleted() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableErrorTable.ExportCompletedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ExportCompleted' in table 'ErrorTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableErrorTable.ExportCompletedColumn) = value
            End Set
        End Property

        Public Property IsEdit() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableErrorTable.IsEditColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IsEdit' in table 'ErrorTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableErrorTable.IsEditColumn) = value
            End Set
        End Property

        Public Property GpsIndex() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableErrorTable.GpsIndexColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GpsIndex' in table 'ErrorTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableErrorTable.GpsIndexColumn) = value
            End Set
        End Property

        Public Property IsDelete() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableErrorTable.IsDeleteColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'IsDelete' in table 'ErrorTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableErrorTable.IsDeleteColumn) = value
            End Set
        End Property

        Public Property ErrorTextShort() As String
            Get
                Try 
                    Return CType(Me(Me.tableErrorTable.ErrorTextShortColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ErrorTextShort' in table 'ErrorTable' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableErrorTable.ErrorTextShortColumn) = value
            End Set
        End Property

        Public Function IsErrorDateNull() As Boolean
            Return Me.IsNull(Me.tableErrorTable.ErrorDateColumn)
        End Function

        Public Sub SetErrorDateNull()
            Me(Me.tableErrorTable.ErrorDateColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsErrorTextNull() As Boolean
            Return Me.IsNull(Me.tableErrorTable.ErrorTextColumn)
        End Function

        Public Sub SetErrorTextNull()
            Me(Me.tableErrorTable.ErrorTextColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsDataPathNull() As Boolean
            Return Me.IsNull(Me.tableErrorTable.DataPathColumn)
        End Function

        Public Sub SetDataPathNull()
            Me(Me.tableErrorTable.DataPathColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsSelectColumnNull() As Boolean
            Return Me.IsNull(Me.tableErrorTable.SelectColumnColumn)
        End Function

        Public Sub SetSelectColumnNull()
            Me(Me.tableErrorTable.SelectColumnColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsExportCompletedNull() As Boolean
            Return Me.IsNull(Me.tableErrorTable.ExportCompletedColumn)
        End Function

        Public Sub SetExportCompletedNull()
            Me(Me.tableErrorTable.ExportCompletedColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsIsEditNull() As Boolean
            Return Me.IsNull(Me.tableErrorTable.IsEditColumn)
        End Function

        Public Sub SetIsEditNull()
            Me(Me.tableErrorTable.IsEditColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsGpsIndexNull() As Boolean
            Return Me.IsNull(Me.tableErrorTable.GpsIndexColumn)
        End Function

        Public Sub SetGpsIndexNull()
            Me(Me.tableErrorTable.GpsIndexColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsIsDeleteNull() As Boolean
            Return Me.IsNull(Me.tableErrorTable.IsDeleteColumn)
        End Function

        Public Sub SetIsDeleteNull()
            Me(Me.tableErrorTable.IsDeleteColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsErrorTextShortNull() As Boolean
            Return Me.IsNull(Me.tableErrorTable.ErrorTextShortColumn)
        End Function

        Public Sub SetErrorTextShortNull()
            Me(Me.tableErrorTable.ErrorTextShortColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
End Class
