' Builds field schemas and outbound records for sync targets. Each LoadSchema method clears a
' SchemaDataSet and refills it with field rows, each carrying a position number, a display name
' and a value type. SFObject collects name/value pairs as XML elements and wraps them in a
' one-element SFService.sObject array. SG100ARInvoice reads one invoice from a DataTable by the
' same column positions its schema declares. It takes header fields from the first row and one
' line item from every row, then writes them through the connection's dispatch object.
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Model

Public Class ServiceCEOUtilities

    ''' <summary>
    ''' Clearing first means repeated calls replace the field list instead of appending duplicates.
    ''' Positions run from 9 to 17 and follow the order the rows are added in.
    ''' </summary>
    Public Shared Sub LoadSchema(ByRef dt As SchemaDataSet)
        dt.Clear()
        dt.Schema.AddSchemaRow("", 0, False, 9, False, "Job Number *", SchemaDataSet.StringType.ShortText)
        dt.Schema.AddSchemaRow("", 0, False, 10, False, "Summary", SchemaDataSet.StringType.ShortText)
        dt.Schema.AddSchemaRow("", 0, False, 11, False, "Substatus ‡", SchemaDataSet.StringType.ShortText)
        dt.Schema.AddSchemaRow("", 0, False, 12, False, "Work Order Notes", SchemaDataSet.StringType.ShortText)
        dt.Schema.AddSchemaRow("", 0, False, 13, False, "Private Notes", SchemaDataSet.StringType.ShortText)
        dt.Schema.AddSchemaRow("", 0, False, 14, False, "Invoice Notes", SchemaDataSet.StringType.ShortText)
        dt.Schema.AddSchemaRow("", 0, False, 15, False, "Add Work Order Notes", SchemaDataSet.StringType.ShortText)
        dt.Schema.AddSchemaRow("", 0, False, 16, False, "Add Private Notes", SchemaDataSet.StringType.ShortText)
        dt.Schema.AddSchemaRow("", 0, False, 17, False, "Add Invoice Notes", SchemaDataSet.StringType.ShortText)
    End Sub

End Class
''' <summary>
''' Accumulates the fields of a single record, keeping the record's type name and Id apart from the
''' ordinary fields.
''' </summary>
Public Class SFObject

    ''' <summary>
    ''' Holds one XmlElement per ordinary field, in the order Add was called; the Id is never stored
    ''' here.
    ''' </summary>
    Private _Elements() As Xml.XmlElement
    Private _FieldCount As Integer
    Private _Table As String
    Private _Doc As Xml.XmlDocument
    ''' <summary>
    ''' An empty string means no Id was supplied, so GetSObject leaves the sObject's Id unset.
    ''' </summary>
    Private _Id As String

    Sub New(ByVal Table As String)
        _Table = Table
        ' Starts with one slot that holds Nothing; the first Add refills slot 0 instead of adding
        ' a second slot, and ToString skips the slot while it is still Nothing.
        ReDim _Elements(0)
        _Doc = New Xml.XmlDocument
        _FieldCount = 0
        _Id = ""
    End Sub

    ''' <summary>
    ''' A field named "Id" only sets _Id, and a later "Id" overwrites it; every other name becomes a
    ''' new element, so repeated names give repeated elements. Value must not be Nothing, because
    ''' ToString is called on it.
    ''' </summary>
    Public Sub Add(ByVal Name As String, ByVal Value As Object)
        If Name = "Id" Then
            _Id = CStr(Value)
            Exit Sub
        End If
        ' Grows the array to exactly _FieldCount + 1 slots, e.g. from 2 to 3 when the third field
        ' arrives, keeping the earlier elements.
        ReDim Preserve _Elements(_FieldCount)
        ' The element is created by _Doc, which owns it, but it is never inserted into the
        ' document tree; it only travels inside the array.
        _Elements(_FieldCount) = _Doc.CreateElement(Name)
        _Elements(_FieldCount).InnerText = Value.ToString
        _FieldCount += 1
    End Sub

    ''' <summary>
    ''' The sObject receives the _Elements array itself as its Any content, so fields added
    ''' afterwards are not reflected in an object already built.
    ''' </summary>
    Private Function GetSObject() As SFService.sObject
        Dim SObject As New SFService.sObject
        If _Id <> "" Then
            SObject.Id = _Id
        End If
        SObject.type = _Table
        SObject.Any = _Elements
        Return SObject
    End Function

    ''' <summary>
    ''' Returns the record as a single-element array, the form an array-taking service call expects.
    ''' </summary>
    Public Function GetSObjectArray() As SFService.sObject()
        Dim arr(0) As SFService.sObject
        arr(0) = GetSObject()
        Return arr
    End Function

    ''' <summary>
    ''' Example: type "Account", Add("Id","7"), Add("Name","A") gives "Type=Account Id=7 Name=A ",
    ''' always ending with a trailing space.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim Str As String

        Str = "Type=" & _Table & " "
        If _Id <> "" Then
            Str &= "Id=" & _Id & " "
        End If
        For Each XE As Xml.XmlElement In _Elements
            If XE IsNot Nothing Then
                Str &= XE.Name & "=" & XE.InnerText & " "
            End If
        Next
        Return Str
    End Function

    Public ReadOnly Property FieldCount() As Integer
        Get
            Return _FieldCount
        End Get
    End Property

End Class
''' <summary>
''' Turns DataTable rows into invoice header and line records through the connection's dispatch
''' object.
''' </summary>
Public Class SG100ARInvoice

    ''' <summary>
    ''' Prefixes every exception message and serves as the log source, so failures can be traced to
    ''' this class.
    ''' </summary>
    Private Shared Title As String = "Sage 100 AR Invoice"

    ''' <summary>
    ''' Position numbers here are the column indexes that AddRecord and ValidateTable read. Names
    ''' ending in "*" mark the columns ValidateTable requires: 12, 13, 31 and 37.
    ''' </summary>
    Public Shared Sub LoadSchema(dt As SchemaDataSet)

        dt.Clear()
        dt.Schema.AddSchemaRow("", 0, False, 9, False, "Batch", SchemaDataSet.StringType.ShortText)
        dt.Schema.AddSchemaRow("", 0, False, 10, False, "Invoice Number", SchemaDataSet.StringType.ShortText)
        dt.Schema.AddSchemaRow("", 0, False, 11, False, "Invoice Type", SchemaDataSet.StringType.ShortText)
        dt.Schema.AddSchemaRow("", 0, False, 12, False, "Division Number *", SchemaDataSet.StringType.ShortText)
        dt.Schema.AddSchemaRow("", 0, False, 13, False, "Customer Number *", SchemaDataSet.StringType.ShortText)
        dt.Schema.AddSchemaRow("", 0, False, 14, False, "PO Number", SchemaDataSet.StringType.ShortText)
        dt.Schema.AddSchemaRow("", 0, False, 15, False, "Invoice Date", SchemaDataSet.StringType.Date)
        dt.Schema.AddSchemaRow("", 0, False, 16, False, "Comment", SchemaDataSet.StringType.ShortText)
        dt.Schema.AddSchemaRow("", 0, False, 17, False, "Tax Schedule", SchemaDataSet.StringType.ShortText)
        dt.Schema.AddSchemaRow("", 0, False, 18, False, "Terms Code", SchemaDataSet.StringType.ShortText)
        dt.Schema.AddSchemaRow("", 0, False, 19, False, "Ship Method", SchemaDataSet.StringType.ShortText)
        dt.Schema.AddSchemaRow("", 0, False, 20, False, "Salesperson Division", SchemaDataSet.StringType.ShortText)
        dt.Schema.AddSchemaRow("", 0, False, 21, False, "Salesperson Code", SchemaDataSet.StringType.ShortText)
        dt.Schema.AddSchemaRow("", 0, False, 22, False, "Print Invoice", SchemaDataSet.StringType.Yes_No)
        dt.Schema.AddSchemaRow("", 0, False, 23, False, "Fax Number", SchemaDataSet.StringType.ShortText)
        dt.Schema.AddSchemaRow("", 0, False, 24, False, "Batch Fax", SchemaDataSet.StringType.Yes_No)
        dt.Schema.AddSchemaRow("", 0, False, 25, False, "Email", SchemaDataSet.StringType.ShortText)
        dt.Schema.AddSchemaRow("", 0, False, 26, False, "Job Number", SchemaDataSet.StringType.ShortText)
        dt.Schema.AddSchemaRow("", 0, False, 27, False, "Freight Amount", SchemaDataSet.StringType.Number)
        dt.Schema.AddSchemaRow("", 0, False, 28, False, "Commission Rate", SchemaDataSet.StringType.Number)
        dt.Schema.AddSchemaRow("", 0, False, 29, False, "Commission Amount", SchemaDataSet.StringType.Number)
        dt.Schema.AddSchemaRow("", 0, False, 30, False, "Retention Amount", SchemaDataSet.StringType.Number)

        ' Columns 31 to 41 belong to line items and are read from every row, while columns 9 to 30
        ' are read only from the first row.
        dt.Schema.AddSchemaRow("", 0, False, 31, False, "Line: Item Code *", SchemaDataSet.StringType.ShortText)
        dt.Schema.AddSchemaRow("", 0, False, 32, False, "Line: Item Code Description", SchemaDataSet.StringType.ShortText)
        dt.Schema.AddSchemaRow("", 0, False, 33, False, "Line: Unit of Measure", SchemaDataSet.StringType.ShortText)
        dt.Schema.AddSchemaRow("", 0, False, 34, False, "Line: Subject To Exemption", SchemaDataSet.StringType.Yes_No)
        dt.Schema.AddSchemaRow("", 0, False, 35, False, "Line: Commissionable", SchemaDataSet.StringType.Yes_No)
        dt.Schema.AddSchemaRow("", 0, False, 36, False, "Line: Comment", SchemaDataSet.StringType.ShortText)
        dt.Schema.AddSchemaRow("", 0, False, 37, False, "Line: Quantity *", SchemaDataSet.StringType.Number)
        dt.Schema.AddSchemaRow("", 0, False, 38, False, "Line: Price", SchemaDataSet.StringType.Number)
        dt.Schema.AddSchemaRow("", 0, False, 39, False, "Line: Extension", SchemaDataSet.StringType.Number)
        dt.Schema.AddSchemaRow("", 0, False, 40, False, "Line: Cost", SchemaDataSet.StringType.Number)
        dt.Schema.AddSchemaRow("", 0, False, 41, False, "Line: Tax Class", SchemaDataSet.StringType.ShortText)


    End Sub

    ''' <summary>
    ''' Does nothing unless the connection is open and every row passes ValidateTable. Each dispatch
    ''' failure raises an ApplicationException carrying the call name and sLastErrorMsg, so the
    ''' header and its lines are written only if every earlier step succeeded.
    ''' </summary>
    Public Shared Function AddRecord(Connection As SG100Connection, dt As DataTable, JobID As Guid) As Boolean

        Dim Success As Boolean = False
        If Connection.IsConnected AndAlso ValidateTable(dt) Then
            Dim oProgram As ProvideX.PvxDispatch = Connection.oProgram
            Dim Batch, Invoice, Key As String
            Dim Rval As Integer

            ' Batch handling runs only when batches are enabled. A blank batch column falls back
            ' to the batch this connection last selected, so consecutive invoices share one batch.
            If oProgram.nBatchEnabled() = 1 Then
                Batch = dt(0).Item(9)
                If Batch = "" Then Batch = Connection.CurrentBatch
                If Batch <> "" Then
                    ' Left-pads to five characters and keeps the rightmost five: "42" becomes
                    ' "00042", and "123456" becomes "23456".
                    Batch = Right("00000" & Batch, 5)
                    If oProgram.nSelectBatch(Batch) = 0 Then
                        Throw New ApplicationException(Title & " " & "nSelectBatch" & " " & Batch & " " & oProgram.sLastErrorMsg)
                    End If
                Else
                    Dim AppName As String = My.Application.Info.Title
                    ' With no batch known, a new batch is requested with "N" and the application
                    ' title; the code then stores whatever Batch holds after the call.
                    If oProgram.nSelectNewBatch(Batch, "N", AppName) = 0 Then
                        Throw New ApplicationException(Title & " " & "nSelectBatch" & " " & Batch & " " & oProgram.sLastErrorMsg)
                    End If
                End If
                ' Remembering the batch here lets the next AddRecord on the same connection reuse
                ' it instead of opening another.
                Connection.CurrentBatch = Batch
                If Vars.Inst.Debug Then
                    LogHelper.Log("Batch " & Batch & " selected", Title, JobID, TraceEventType.Information)
                End If
            End If

            Dim InvoiceType As String = dt(0).Item(11)
            Dim InvType As String

            ' A blank invoice type defaults to "IN".
            If InvoiceType <> "" Then
                InvType = InvoiceType
            Else
                InvType = "IN"
            End If

            'Invoice 
            Invoice = dt(0).Item(10)
            ' A blank invoice number is replaced by the next available one, which the code expects
            ' the call to place in Invoice before the key is built.
            If Invoice = "" Then
                'Get the next available invoice number
                If oProgram.nGetNextInvoiceNo(Invoice) = 0 Then
                    Throw New ApplicationException(Title & " " & "nGetNextInvoiceNo" & " " & Invoice & " " & oProgram.sLastErrorMsg)
                End If
            End If
            ' The key joins the number and type, e.g. "0001234" and "IN" give "0001234IN". nSetKey
            ' must return exactly 2; any other value stops the invoice before header fields are
            ' set.
            Key = Invoice & InvType
            Rval = oProgram.nSetKey(Key)
            If Rval <> 2 Then
                Throw New ApplicationException(Title & " " & "nSetKey Error" & " " & Rval & " " & Key & " " & oProgram.sLastErrorMsg)
            End If

            'ARDivisionNo
            SG100Utilities.SetString(oProgram, Title, dt(0), 12, "ARDivisionNo")

            'CustomerNo
            SG100Utilities.SetString(oProgram, Title, dt(0), 13, "CustomerNo")

            'Invoice Date
            SG100Utilities.SetDate(oProgram, Title, dt(0), 15, "InvoiceDate")

            'PO Number
            SG100Utilities.SetString(oProgram, Title, dt(0), 14, "CustomerPONo")

            'Comment
            SG100Utilities.SetString(oProgram, Title, dt(0), 16, "Comment")

            'Tax Schedule
            SG100Utilities.SetString(oProgram, Title, dt(0), 17, "TaxSchedule")

            'Terms Code
            SG100Utilities.SetString(oProgram, Title, dt(0), 18, "TermsCode")

            'Ship Method
            SG100Utilities.SetString(oProgram, Title, dt(0), 19, "ShipMethod")

            'Salesperson Division
            SG100Utilities.SetString(oProgram, Title, dt(0), 20, "SalespersonDivisionNo")

            'Salesperson No
            SG100Utilities.SetString(oProgram, Title, dt(0), 21, "SalespersonNo")

            'Print Invoice
            SG100Utilities.SetBoolean(oProgram, Title, dt(0), 22, "PrintInvoice")

            'FaxNo
            SG100Utilities.SetString(oProgram, Title, dt(0), 23, "FaxNo")

            'Batch Fax
            SG100Utilities.SetBoolean(oProgram, Title, dt(0), 24, "BatchFax")

            'Email
            SG100Utilities.SetString(oProgram, Title, dt(0), 25, "EmailAddress")

            'Job Number
            SG100Utilities.SetString(oProgram, Title, dt(0), 26, "JobNo")

            'Freight Amount
            SG100Utilities.SetDecimal(oProgram, Title, dt(0), 27, "FreightAmt")

            'Commission Rate
            SG100Utilities.SetDecimal(oProgram, Title, dt(0), 28, "CommissionRate")

            'Commission Amount
            SG100Utilities.SetDecimal(oProgram, Title, dt(0), 29, "CommissionAmt")

            'Retention Amount
            SG100Utilities.SetDecimal(oProgram, Title, dt(0), 30, "RetentionAmt")

            'Lines
            For Each DR As DataRow In dt.Rows
                ' Row 0 supplies both the header and the first line, so an N-row table yields N
                ' lines. Each line must be opened with a return of 2 before its fields are set.
                Rval = oProgram.nAddLine()
                If Rval <> 2 Then
                    Throw New ApplicationException(Title & " " & "nAddLine Error" & " " & Rval & " " & oProgram.sLastErrorMsg)
                End If

                'ItemCode
                SG100Utilities.SetString(oProgram.oLines, Title, DR, 31, "ItemCode")

                'ItemCodeDesc
                SG100Utilities.SetString(oProgram.oLines, Title, DR, 32, "ItemCodeDesc")

                'UnitOfMeasure
                SG100Utilities.SetString(oProgram.oLines, Title, DR, 33, "UnitOfMeasure")

                'CommentText
                SG100Utilities.SetString(oProgram.oLines, Title, DR, 36, "CommentText")

                'Tax Class
                SG100Utilities.SetString(oProgram.oLines, Title, DR, 41, "TaxClass")

                'SubjectToExemption
                SG100Utilities.SetBoolean(oProgram.oLines, Title, DR, 34, "SubjectToExemption")

                'Commissionable
                SG100Utilities.SetBoolean(oProgram.oLines, Title, DR, 35, "Commissionable")

                'Quantity
                SG100Utilities.SetDecimal(oProgram.oLines, Title, DR, 37, "Quantity")

                'Price
                SG100Utilities.SetDecimal(oProgram.oLines, Title, DR, 38, "Price")

                'ExtensionAmt
                SG100Utilities.SetDecimal(oProgram.oLines, Title, DR, 39, "ExtensionAmt")

                'Cost
                SG100Utilities.SetDecimal(oProgram.oLines, Title, DR, 40, "Cost")

                ' Each line is written before the next nAddLine, so a failure part-way leaves the
                ' earlier lines already written.
                If oProgram.oLines.nWrite() = 0 Then
                    Throw New ApplicationException(Title & " " & "nWriteLine" & " " & oProgram.oLines.sLastErrorMsg)
                End If
            Next

            ' The header is written last, after all lines, and only then is the invoice logged as
            ' added.
            If oProgram.nWrite() = 0 Then
                Throw New ApplicationException(Title & " " & "nWriteHeader" & " " & oProgram.sLastErrorMsg)
            End If

            LogHelper.Log("AR Invoice " & Key & " added.", Title, JobID, TraceEventType.Information)
        End If

        Return Success

    End Function

    ''' <summary>
    ''' Checks every row, not just the first, because the required line columns must be filled on
    ''' each line.
    ''' </summary>
    Private Shared Function ValidateTable(ByVal dt As DataTable) As Boolean

        Dim Success As Boolean = True

        For Each DR As DataRow In dt.Rows
            ' Rejects the whole table as soon as any row lacks division, customer, item code or
            ' quantity; a table with no rows returns True.
            If DR(12) = "" Or DR(13) = "" Or DR(31) = "" Or DR(37) = "" Then
                Success = False
                Exit For
            End If
        Next

        Return Success

    End Function

End Class
