' Describes a Sage 100 sales order invoice import as a fixed list of columns, and writes one
' invoice from a DataTable shaped by that list. LoadSchema registers each column with an index
' from 9 to 82, and AddRecord and ValidateTable read cells by those same indexes, so the list and
' the readers must change together. AddRecord first checks the connection and the required cells.
' It then selects or creates a batch, keys the invoice, copies header fields, adds and writes one
' detail line per row, and writes the header last. A failing call on the connection's program
' object is raised as an ApplicationException that carries the object's last error message.
Imports dalreVex.Sync.Utilities
''' <summary>
''' Has only shared members and keeps no instance state; Title is its one field.
''' </summary>
Public Class SG100SOInvoice
    ''' <summary>
    ''' Used as the prefix of every exception message and as the source name in each log call, so
    ''' messages raised here carry a fixed label.
    ''' </summary>
    Private Shared Title As String = "Sage 100 SO Invoice"
    ''' <summary>
    ''' Clears the dataset and rebuilds the column list. The fourth argument of each row is the
    ''' index that AddRecord reads for that column. For example, Batch Email (25, YesOrNo) is later
    ''' written with SetBoolean, and Weight (53, Currency) with SetDecimal.
    ''' </summary>
    Public Shared Sub LoadSchema(ByVal dt As Sync.Model.SchemaDataSet)
        ' Runs first so that a repeated call replaces the list instead of appending a second copy
        ' of every column.
        dt.Clear()
        dt.Schema.AddSchemaRow("", 0, False, 9, False, "Batch", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 10, False, "Invoice Number", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 11, False, "Invoice Type", Sync.Model.SchemaDataSet.FieldType.Text)
        ' Names ending in an asterisk mark the columns ValidateTable insists on: Division Number
        ' (12), Customer Number (13), Line: Item Code (63) and Line: Quantity Ordered (64).
        dt.Schema.AddSchemaRow("", 0, False, 12, False, "Division Number *", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 13, False, "Customer Number *", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 14, False, "Invoice Date", Sync.Model.SchemaDataSet.FieldType.Date)
        dt.Schema.AddSchemaRow("", 0, False, 15, False, "PO Number", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 16, False, "Ship Date", Sync.Model.SchemaDataSet.FieldType.Date)
        dt.Schema.AddSchemaRow("", 0, False, 17, False, "Warehouse", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 18, False, "Tax Schedule", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 19, False, "Ship To Code", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 20, False, "Terms Code", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 21, False, "Ship Via", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 22, False, "FOB", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 23, False, "Confirm To", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 24, False, "Email Address", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 25, False, "Batch Email", Sync.Model.SchemaDataSet.FieldType.YesOrNo)
        dt.Schema.AddSchemaRow("", 0, False, 26, False, "Fax Number", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 27, False, "Batch Fax", Sync.Model.SchemaDataSet.FieldType.YesOrNo)
        dt.Schema.AddSchemaRow("", 0, False, 28, False, "Comment", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 29, False, "Salesperson Division", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 30, False, "Salesperson Code", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 31, False, "Print Invoice", Sync.Model.SchemaDataSet.FieldType.YesOrNo)
        dt.Schema.AddSchemaRow("", 0, False, 32, False, "Bill To Name", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 33, False, "Bill To Address 1", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 34, False, "Bill To Address 2", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 35, False, "Bill To Address 3", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 36, False, "Bill To Zip", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 37, False, "Bill To City", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 38, False, "Bill To State", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 39, False, "Bill To Country", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 40, False, "Ship To Name", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 41, False, "Ship To Address 1", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 42, False, "Ship To Address 2", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 43, False, "Ship To Address 3", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 44, False, "Ship To Zip", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 45, False, "Ship To City", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 46, False, "Ship To State", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 47, False, "Ship To Country", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 48, False, "Residential Address", Sync.Model.SchemaDataSet.FieldType.YesOrNo)
        dt.Schema.AddSchemaRow("", 0, False, 49, False, "Discount Rate", Sync.Model.SchemaDataSet.FieldType.Currency)
        dt.Schema.AddSchemaRow("", 0, False, 50, False, "Discount Amount", Sync.Model.SchemaDataSet.FieldType.Currency)
        dt.Schema.AddSchemaRow("", 0, False, 51, False, "Retention Amount", Sync.Model.SchemaDataSet.FieldType.Currency)
        dt.Schema.AddSchemaRow("", 0, False, 52, False, "Ship Zone", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 53, False, "Weight", Sync.Model.SchemaDataSet.FieldType.Currency)
        dt.Schema.AddSchemaRow("", 0, False, 54, False, "Freight Amount", Sync.Model.SchemaDataSet.FieldType.Currency)
        dt.Schema.AddSchemaRow("", 0, False, 55, False, "Payment Type", Sync.Model.SchemaDataSet.FieldType.Text)
        ' These two are registered as 57 and then 56, out of ordinal order. AddRecord still reads
        ' 56 for the other payment reference and 57 for the check number, so the index decides the
        ' mapping, not the position in this list.
        dt.Schema.AddSchemaRow("", 0, False, 57, False, "Check Payment Reference", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 56, False, "Other Payment Reference", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 58, False, "Payment Amount", Sync.Model.SchemaDataSet.FieldType.Currency)
        dt.Schema.AddSchemaRow("", 0, False, 59, False, "Commission Rate", Sync.Model.SchemaDataSet.FieldType.Currency)
        dt.Schema.AddSchemaRow("", 0, False, 60, False, "Commission Amount", Sync.Model.SchemaDataSet.FieldType.Currency)
        dt.Schema.AddSchemaRow("", 0, False, 61, False, "Job Number", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 62, False, "RMA Number", Sync.Model.SchemaDataSet.FieldType.Text)
        ' Columns whose names start with "Line:" are read from every row of the table, while the
        ' batch, invoice number and header values above come from the first row.
        dt.Schema.AddSchemaRow("", 0, False, 63, False, "Line: Item Code *", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 64, False, "Line: Quantity Ordered *", Sync.Model.SchemaDataSet.FieldType.Currency)
        dt.Schema.AddSchemaRow("", 0, False, 65, False, "Line: Quantity Shipped", Sync.Model.SchemaDataSet.FieldType.Currency)
        dt.Schema.AddSchemaRow("", 0, False, 66, False, "Line: Quantity Back Ordered", Sync.Model.SchemaDataSet.FieldType.Currency)
        dt.Schema.AddSchemaRow("", 0, False, 67, False, "Line: Unit Price", Sync.Model.SchemaDataSet.FieldType.Currency)
        dt.Schema.AddSchemaRow("", 0, False, 68, False, "Line: Extension", Sync.Model.SchemaDataSet.FieldType.Currency)
        dt.Schema.AddSchemaRow("", 0, False, 69, False, "Line: Comment", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 70, False, "Line: Item Description", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 71, False, "Line: Warehouse", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 72, False, "Line: Unit of Measure", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 73, False, "Line: Price Level", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 74, False, "Line: Tax Class", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 75, False, "Line: Discountable", Sync.Model.SchemaDataSet.FieldType.YesOrNo)
        dt.Schema.AddSchemaRow("", 0, False, 76, False, "Line: Discount Percent", Sync.Model.SchemaDataSet.FieldType.Currency)
        dt.Schema.AddSchemaRow("", 0, False, 77, False, "Line: Drop Ship", Sync.Model.SchemaDataSet.FieldType.YesOrNo)
        dt.Schema.AddSchemaRow("", 0, False, 78, False, "Line: Commissionable", Sync.Model.SchemaDataSet.FieldType.YesOrNo)
        dt.Schema.AddSchemaRow("", 0, False, 79, False, "Line: Subject to Exemption", Sync.Model.SchemaDataSet.FieldType.YesOrNo)
        dt.Schema.AddSchemaRow("", 0, False, 80, False, "Line: Unit Cost", Sync.Model.SchemaDataSet.FieldType.Currency)
        dt.Schema.AddSchemaRow("", 0, False, 81, False, "Line: Warranty Code", Sync.Model.SchemaDataSet.FieldType.Text)
        dt.Schema.AddSchemaRow("", 0, False, 82, False, "Line: Expiration Date", Sync.Model.SchemaDataSet.FieldType.Text)
    End Sub

    ''' <summary>
    ''' Treats the whole table as one invoice. The first row supplies the batch, the invoice number
    ''' and the header values, and every row, the first included, becomes a detail line. When the
    ''' connection is down or a required cell is empty, it returns False without touching the
    ''' program object. Errors after that point are thrown, not returned.
    ''' </summary>
    Public Shared Function AddRecord(ByVal Connection As SG100Connection, ByVal dt As DataTable, ByVal JobID As Guid) As Boolean
        ' Preset so that both early Exit Function paths hand back False.
        AddRecord = False
        If Not Connection.IsConnected Then Exit Function
        ' Validation runs before any batch or key is selected, so a table that is missing a
        ' required cell leaves the program object unchanged.
        If Not ValidateTable(dt) Then Exit Function

        ' Every call below works on the one program object, and the steps must keep their order:
        ' batch, key, header fields, each line written, then the header written.
        With Connection.oProgram
            Dim BatchNo As String
            Dim InvoiceNo As String
            'Select a batch if needed
            If .nBatchEnabled = 1 Then
                ' Read only when batches are enabled (nBatchEnabled = 1), and only from the first
                ' row; batch values on other rows are ignored.
                BatchNo = dt(0).Item(9)
                ' An empty cell falls back to the batch this connection last used, so a run of
                ' records goes into the same batch.
                If BatchNo = "" Then
                    BatchNo = Connection.CurrentBatch
                End If

                If BatchNo <> "" Then
                    ' Left-pads with zeros to five characters, so "12" becomes "00012". Right
                    ' keeps only the last five characters, so a longer value such as "1234567"
                    ' becomes "34567".
                    BatchNo = Right("00000" & BatchNo, 5)
                    ' A zero return means the batch could not be selected, and the import stops
                    ' with the program's last error text.
                    If .nSelectBatch(BatchNo) = 0 Then Throw New System.ApplicationException(Title & " nSelectBatch " & BatchNo & " " & .sLastErrorMsg)
                Else
                    ' Reached only when neither the row nor the connection supplies a batch. The
                    ' application title is passed as the user identifier for the new batch, with
                    ' "N" as the second argument.
                    Dim UserID As String = My.Application.Info.Title
                    If .nSelectNewBatch(BatchNo, "N", UserID) = 0 Then Throw New System.ApplicationException(Title & " nSelectBatch " & BatchNo & " " & .sLastErrorMsg)
                End If
                ' Stored on the connection so that the next AddRecord with an empty batch cell
                ' reuses this batch instead of opening another.
                Connection.CurrentBatch = BatchNo
                ' Batch selection is logged only in debug mode, unlike the completion message at
                ' the end, which is always logged.
                If Vars.Inst.Debug Then LogHelper.Log("Batch " & BatchNo & " selected", Title, JobID)
            End If

            ' A supplied invoice number becomes the key, and an empty cell asks the program for
            ' the next number instead.
            InvoiceNo = dt(0).Item(10)
            Dim KeyStatus As Integer
            If InvoiceNo <> "" Then
                ' nSetKeyValue loads the key field and the argument-less nSetKey then applies it,
                ' while the generated branch passes the number straight to nSetKey.
                If .nSetKeyValue("InvoiceNo$", InvoiceNo) = 0 Then Throw New System.ApplicationException(Title & " nSetKeyValue Error " & InvoiceNo & " " & .sLastErrorMsg)
                KeyStatus = .nSetKey
            Else
                If .nGetNextInvoiceNo(InvoiceNo) = 0 Then Throw New System.ApplicationException(Title & " nGetNextInvoiceNo " & InvoiceNo & " " & .sLastErrorMsg)
                KeyStatus = .nSetKey(InvoiceNo)
            End If
            ' Both branches must end with status 2, which the Sage 100 business object interface
            ' uses for a new record. An invoice number that already exists, or any other key
            ' status, stops the import before any field is set.
            If KeyStatus <> 2 Then Throw New System.ApplicationException(Title & " nSetKey Error " & KeyStatus & " " & InvoiceNo & " " & .sLastErrorMsg)

            ' Kept for the completion log, so the message names the invoice whether its number was
            ' supplied or generated.
            Dim Reference As String = InvoiceNo

            ' Each call copies one cell of the first row, found by the index LoadSchema assigned,
            ' into the named header field. The setter matches the column type, such as SetDate for
            ' Invoice Date (14).
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 11, "InvoiceType")
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 12, "ARDivisionNo")
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 13, "CustomerNo")
            SG100Utilities.SetDate(Connection.oProgram, Title, dt(0), 14, "InvoiceDate")
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 15, "CustomerPONo")
            SG100Utilities.SetDate(Connection.oProgram, Title, dt(0), 16, "ShipDate")
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 17, "WarehouseCode")
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 18, "TaxSchedule")
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 19, "ShipToCode")
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 20, "TermsCode")
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 21, "ShipVia")
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 22, "FOB")
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 23, "ConfirmTo")
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 24, "EmailAddress")
            SG100Utilities.SetBoolean(Connection.oProgram, Title, dt(0), 25, "BatchEmail")
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 26, "FaxNo")
            SG100Utilities.SetBoolean(Connection.oProgram, Title, dt(0), 27, "BatchFax")
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 28, "Comment")
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 29, "SalespersonDivisionNo")
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 30, "SalespersonNo")
            SG100Utilities.SetBoolean(Connection.oProgram, Title, dt(0), 31, "PrintInvoice")
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 32, "BillToName")
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 33, "BillToAddress1")
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 34, "BillToAddress2")
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 35, "BillToAddress3")
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 36, "BillToZipCode")
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 37, "BillToCity")
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 38, "BillToState")
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 39, "BillToCountryCode")
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 40, "ShipToName")
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 41, "ShipToAddress1")
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 42, "ShipToAddress2")
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 43, "ShipToAddress3")
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 44, "ShipToZipCode")
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 45, "ShipToCity")
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 46, "ShipToState")
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 47, "ShipToCountryCode")
            SG100Utilities.SetBoolean(Connection.oProgram, Title, dt(0), 48, "ResidentialAddress")
            SG100Utilities.SetDecimal(Connection.oProgram, Title, dt(0), 49, "DiscountRate")
            SG100Utilities.SetDecimal(Connection.oProgram, Title, dt(0), 50, "DiscountAmt")
            SG100Utilities.SetDecimal(Connection.oProgram, Title, dt(0), 51, "RetentionAmt")
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 52, "ShipZone")
            SG100Utilities.SetDecimal(Connection.oProgram, Title, dt(0), 53, "Weight")
            SG100Utilities.SetDecimal(Connection.oProgram, Title, dt(0), 54, "FreightAmt")
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 55, "PaymentType")
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 56, "OtherPaymentTypeRefNo")
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 57, "CheckNoForDeposit")
            SG100Utilities.SetDecimal(Connection.oProgram, Title, dt(0), 58, "DepositAmt")
            SG100Utilities.SetDecimal(Connection.oProgram, Title, dt(0), 59, "CommissionRate")
            SG100Utilities.SetDecimal(Connection.oProgram, Title, dt(0), 60, "CommissionAmt")
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 61, "JobNo")
            SG100Utilities.SetString(Connection.oProgram, Title, dt(0), 62, "RMANo")
            ' Lines
            For Each dr As DataRow In dt.Rows
                ' nAddLine must return 2 before any field can be set on oLines. Any other status
                ' aborts before this row's fields are set.
                Dim nRetVal As Integer = .nAddLine
                If nRetVal <> 2 Then Throw New System.ApplicationException(Title & " nAddLine Error " & nRetVal & " " & .sLastErrorMsg)
                ' Line fields go to oLines rather than the header object and are read from the
                ' current row, so rows may differ in item, quantity and price.
                SG100Utilities.SetString(.oLines, Title, dr, 63, "ItemCode")
                SG100Utilities.SetString(.oLines, Title, dr, 70, "ItemCodeDesc")
                SG100Utilities.SetString(.oLines, Title, dr, 72, "UnitOfMeasure")
                SG100Utilities.SetString(.oLines, Title, dr, 69, "CommentText")
                SG100Utilities.SetString(.oLines, Title, dr, 74, "TaxClass")
                SG100Utilities.SetBoolean(.oLines, Title, dr, 79, "SubjectToExemption")
                SG100Utilities.SetBoolean(.oLines, Title, dr, 78, "Commissionable")
                SG100Utilities.SetDecimal(.oLines, Title, dr, 64, "QuantityOrdered")
                SG100Utilities.SetDecimal(.oLines, Title, dr, 65, "QuantityShipped")
                SG100Utilities.SetDecimal(.oLines, Title, dr, 66, "QuantityBackOrdered")
                SG100Utilities.SetDecimal(.oLines, Title, dr, 67, "UnitPrice")
                SG100Utilities.SetDecimal(.oLines, Title, dr, 68, "ExtensionAmt")
                SG100Utilities.SetDecimal(.oLines, Title, dr, 80, "UnitCost")
                SG100Utilities.SetString(.oLines, Title, dr, 73, "PriceLevel")
                SG100Utilities.SetString(.oLines, Title, dr, 17, "WarehouseCode")
                SG100Utilities.SetBoolean(.oLines, Title, dr, 75, "Discount")
                SG100Utilities.SetDecimal(.oLines, Title, dr, 76, "LineDiscountPercent")
                SG100Utilities.SetBoolean(.oLines, Title, dr, 77, "DropShip")
                SG100Utilities.SetString(.oLines, Title, dr, 81, "WarrantyCode")
                SG100Utilities.SetDate(.oLines, Title, dr, 82, "ExpirationDate")
                ' Each line is written as soon as its fields are set. A zero return throws, so
                ' later rows are not added and the header write is never reached.
                If .oLines.nWrite = 0 Then Throw New System.ApplicationException(Title & " nWriteLine " & .oLines.sLastErrorMsg)
            Next
            'Write Header
            If .nWrite = 0 Then Throw New System.ApplicationException(Title & " nWriteHeader " & .sLastErrorMsg)
            ' Logged after the header write succeeds, using the invoice number captured before any
            ' fields were set.
            LogHelper.Log("SO Invoice " & Reference & " added.", Title, JobID)
        End With
        Return AddRecord
    End Function

    ''' <summary>
    ''' Checks every row, not only the first, for the four columns marked with an asterisk in
    ''' LoadSchema.
    ''' </summary>
    Private Shared Function ValidateTable(ByVal dt As DataTable) As Boolean
        ' Starts as True, so a table with no rows passes. Any row with an empty required cell
        ' returns False at once.
        ValidateTable = True
        For Each row As DataRow In dt.Rows
            ' Or evaluates all four comparisons, and the row fails if any of Division (12),
            ' Customer (13), Item Code (63) or Quantity Ordered (64) equals an empty string.
            If row(12) = "" Or row(13) = "" Or row(63) = "" Or row(64) = "" Then
                Return False
            End If
        Next
    End Function

End Class
