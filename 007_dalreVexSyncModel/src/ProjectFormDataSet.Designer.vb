<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("ProjectFormDataSet"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class ProjectFormDataSet
    Inherits Global.System.Data.DataSet
    
    Private tableProjectForm As ProjectFormDataTable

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
            If (Not (ds.Tables("ProjectForm")) Is Nothing) Then
                MyBase.Tables.Add(New ProjectFormDataTable(ds.Tables("ProjectForm")))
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
    Public ReadOnly Property ProjectForm() As ProjectFormDataTable
        Get
            Return Me.tableProjectForm
        End Get
    End Property

    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As ProjectFormDataSet = CType(MyBase.Clone,ProjectFormDataSet)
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
            If (Not (ds.Tables("ProjectForm")) Is Nothing) Then
                MyBase.Tables.Add(New ProjectFormDataTable(ds.Tables("ProjectForm")))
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
        Me.tableProjectForm = CType(MyBase.Tables("ProjectForm"),ProjectFormDataTable)
        If (initTable = true) Then
            If (Not (Me.tableProjectForm) Is Nothing) Then
                Me.tableProjectForm.InitVars
            End If
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "ProjectFormDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/ProjectFormDataSet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableProjectForm = New ProjectFormDataTable()
        MyBase.Tables.Add(Me.tableProjectForm)
    End Sub

    Private Function ShouldSerializeProjectForm() As Boolean
        Return false
    End Function

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub

    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As ProjectFormDataSet = New ProjectFormDataSet()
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

    Partial Public Class ProjectFormDataTable
        Inherits Global.System.Data.TypedTableBase(Of ProjectFormRow)
        
        Private columnProjectKey As Global.System.Data.DataColumn

        Private columnProjectName As Global.System.Data.DataColumn

        Private columnFormKey As Global.System.Data.DataColumn

        Private columnFormName As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "ProjectForm"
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

        Public ReadOnly Property ProjectKeyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectKey
            End Get
        End Property

        Public ReadOnly Property ProjectNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectName
            End Get
        End Property

        Public ReadOnly Property FormKeyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFormKey
            End Get
        End Property

        Public ReadOnly Property FormNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFormName
            End Get
        End Property

        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As ProjectFormRow
            Get
                Return CType(Me.Rows(index),ProjectFormRow)
            End Get
        End Property

        Public Overloads Sub AddProjectFormRow(ByVal row As ProjectFormRow)
            Me.Rows.Add(row)
        End Sub

        Public Overloads Function AddProjectFormRow(ByVal ProjectKey As String, ByVal ProjectName As String, ByVal FormKey As String, ByVal FormName As String) As ProjectFormRow
            Dim rowProjectFormRow As ProjectFormRow = CType(Me.NewRow,ProjectFormRow)
            Dim columnValuesArray() As Object = New Object() {ProjectKey, ProjectName, FormKey, FormName}
            rowProjectFormRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowProjectFormRow)
            Return rowProjectFormRow
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ProjectFormDataTable = CType(MyBase.Clone,ProjectFormDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ProjectFormDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnProjectKey = MyBase.Columns("ProjectKey")
            Me.columnProjectName = MyBase.Columns("ProjectName")
            Me.columnFormKey = MyBase.Columns("FormKey")
            Me.columnFormName = MyBase.Columns("FormName")
        End Sub

        Private Sub InitClass()
            Me.columnProjectKey = New Global.System.Data.DataColumn("ProjectKey", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectKey)
            Me.columnProjectName = New Global.System.Data.DataColumn("ProjectName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectName)
            Me.columnFormKey = New Global.System.Data.DataColumn("FormKey", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFormKey)
            Me.columnFormName = New Global.System.Data.DataColumn("FormName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFormName)
        End Sub

        Public Function NewProjectFormRow() As ProjectFormRow
            Return CType(Me.NewRow,ProjectFormRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ProjectFormRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ProjectFormRow)
        End Function

        Public Sub RemoveProjectFormRow(ByVal row As ProjectFormRow)
            Me.Rows.Remove(row)
        End Sub
    End Class

    Partial Public Class ProjectFormRow
        Inherits Global.System.Data.DataRow
        
        Private tableProjectForm As ProjectFormDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableProjectForm = CType(Me.Table,ProjectFormDataTable)
        End Sub

        Public Property ProjectKey() As String
            Get
                Try 
                    Return CType(Me(Me.tableProjectForm.ProjectKeyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectKey' in table 'ProjectForm' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProjectForm.ProjectKeyColumn) = value
            End Set
        End Property

        Public Property ProjectName() As String
            Get
                Try 
                    Return CType(Me(Me.tableProjectForm.ProjectNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectName' in table 'ProjectForm' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProjectForm.ProjectNameColumn) = value
            End Set
        End Property

        Public Property FormKey() As String
            Get
                Try 
                    Return CType(Me(Me.tableProjectForm.FormKeyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FormKey' in table 'ProjectForm' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProjectForm.FormKeyColumn) = value
            End Set
        End Property

        Public Property FormName() As String
            Get
                Try 
                    Return CType(Me(Me.tableProjectForm.FormNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FormName' in table 'ProjectForm' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProjectForm.FormNameColumn) = value
            End Set
        End Property

        Public Function IsProjectKeyNull() As Boolean
            Return Me.IsNull(Me.tableProjectForm.ProjectKeyColumn)
        End Function

        Public Sub SetProjectKeyNull()
            Me(Me.tableProjectForm.ProjectKeyColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsProjectNameNull() As Boolean
            Return Me.IsNull(Me.tableProjectForm.ProjectNameColumn)
        End Function

        Public Sub SetProjectNameNull()
            Me(Me.tableProjectForm.ProjectNameColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsFormKeyNull() As Boolean
            Return Me.IsNull(Me.tableProjectForm.FormKeyColumn)
        End Function

        Public Sub SetFormKeyNull()
            Me(Me.tableProjectForm.FormKeyColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsFormNameNull() As Boolean
            Return Me.IsNull(Me.tableProjectForm.FormNameColumn)
        End Function

        Public Sub SetFormNameNull()
            Me(Me.tableProjectForm.FormNameColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
End Class
