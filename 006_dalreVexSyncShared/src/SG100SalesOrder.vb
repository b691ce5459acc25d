' Maps a flat table of sales order data onto the Sage 100 sales order business object held by an
' SG100Connection. LoadSchema fills a SchemaDataSet with one row per column: the column index and
' caption that AddRecord and ValidateTable later read by position. AddRecord first checks the
' table with ValidateTable. It then opens a header key from either an explicit or a newly issued
' order number and copies the header columns from the first row. Next it adds one order line per
' table row and writes each line, then writes the header and logs the order number. Each failure
' the business object reports becomes an ApplicationException tagged with Title.
Imports dalreVex.Sync.Model

Public Class SG100SalesOrder

    ''' <summary>
    ''' Prefixes every exception message raised in AddRecord and is passed to each SG100Utilities
    ''' setter and to the log call.
    ''' </summary>
    Private Shared Title As String = "Sage 100 Sales Order"

    ''' <summary>
    ''' Clears the passed dataset first, so a second call replaces the rows rather than appending to
    ''' them. The fourth argument of each row is the column index that AddRecord reads, from 9 to
    ''' 81. Captions ending in an asterisk mark exactly the four columns ValidateTable requires (12,
    ''' 13, 62 and 64). Captions starting with "Line:" are read from every row, and the rest are
    ''' read only from the first row.
    ''' </summary>
    Public Shared Sub LoadSchema(dt As SchemaDataSet)
        dt.Clear()

        dt.Schema.AddSchemaRow("", 0, False, 9, False, "Order Number", 4)
        dt.Schema.AddSchemaRow("", 0, False, 10, False, "Order Date", 3)
        dt.Schema.AddSchemaRow("", 0, False, 11, False, "Order Type", 4)
        dt.Schema.AddSchemaRow("", 0, False, 12, False, "Division Number *", 4)
        dt.Schema.AddSchemaRow("", 0, False, 13, False, "Customer Number *", 4)
        dt.Schema.AddSchemaRow("", 0, False, 14, False, "Customer PO", 4)
        dt.Schema.AddSchemaRow("", 0, False, 15, False, "Expire Date", 3)
        dt.Schema.AddSchemaRow("", 0, False, 16, False, "Warehouse", 4)
        dt.Schema.AddSchemaRow("", 0, False, 17, False, "Tax Schedule", 4)
        dt.Schema.AddSchemaRow("", 0, False, 18, False, "Tax Exempt Number", 4)
        dt.Schema.AddSchemaRow("", 0, False, 19, False, "Terms Code", 4)
        ' Index 40 is listed here, between Terms Code and Ship Via, but AddRecord sets it later,
        ' just before Ship To Name, so schema order and index order differ.
        dt.Schema.AddSchemaRow("", 0, False, 40, False, "Ship To Code", 4)
        dt.Schema.AddSchemaRow("", 0, False, 20, False, "Ship Via", 4)
        dt.Schema.AddSchemaRow("", 0, False, 21, False, "FOB", 4)
        dt.Schema.AddSchemaRow("", 0, False, 22, False, "Confirm To", 4)
        dt.Schema.AddSchemaRow("", 0, False, 23, False, "Email Address", 4)
        dt.Schema.AddSchemaRow("", 0, False, 24, False, "Batch Email", 0)
        dt.Schema.AddSchemaRow("", 0, False, 25, False, "Fax Number", 4)
        dt.Schema.AddSchemaRow("", 0, False, 26, False, "Batch Fax", 0)
        dt.Schema.AddSchemaRow("", 0, False, 27, False, "Comment", 4)
        dt.Schema.AddSchemaRow("", 0, False, 28, False, "Salesperson Division", 4)
        dt.Schema.AddSchemaRow("", 0, False, 29, False, "Salesperson Code", 4)
        dt.Schema.AddSchemaRow("", 0, False, 30, False, "Print Order", 0)
        dt.Schema.AddSchemaRow("", 0, False, 31, False, "Print Pick Sheets", 0)
        dt.Schema.AddSchemaRow("", 0, False, 32, False, "Bill To Name", 4)
        dt.Schema.AddSchemaRow("", 0, False, 33, False, "Bill To Address 1", 4)
        dt.Schema.AddSchemaRow("", 0, False, 34, False, "Bill To Address 2", 4)
        dt.Schema.AddSchemaRow("", 0, False, 35, False, "Bill To Address 3", 4)
        dt.Schema.AddSchemaRow("", 0, False, 36, False, "Bill To Address Zip", 4)
        dt.Schema.AddSchemaRow("", 0, False, 37, False, "Bill To City", 4)
        dt.Schema.AddSchemaRow("", 0, False, 38, False, "Bill To State", 4)
        dt.Schema.AddSchemaRow("", 0, False, 39, False, "Bill To Country", 4)
        dt.Schema.AddSchemaRow("", 0, False, 41, False, "Ship To Name", 4)
        dt.Schema.AddSchemaRow("", 0, False, 42, False, "Ship To Address 1", 4)
        dt.Schema.AddSchemaRow("", 0, False, 43, False, "Ship To Address 2", 4)
        dt.Schema.AddSchemaRow("", 0, False, 44, False, "Ship To Address 3", 4)
        dt.Schema.AddSchemaRow("", 0, False, 45, False, "Ship To Zip", 4)
        dt.Schema.AddSchemaRow("", 0, False, 46, False, "Ship To City", 4)
        dt.Schema.AddSchemaRow("", 0, False, 47, False, "Ship To State", 4)
        dt.Schema.AddSchemaRow("", 0, False, 48, False, "Ship To Country", 4)
        dt.Schema.AddSchemaRow("", 0, False, 49, False, "Residential Address", 0)
        dt.Schema.AddSchemaRow("", 0, False, 50, False, "Discount Rate", 4)
        dt.Schema.AddSchemaRow("", 0, False, 51, False, "Discount Amount", 4)
        dt.Schema.AddSchemaRow("", 0, False, 52, False, "Ship Zone", 4)
        dt.Schema.AddSchemaRow("", 0, False, 53, False, "Ship Weight", 4)
        dt.Schema.AddSchemaRow("", 0, False, 54, False, "Freight Amount", 4)
        dt.Schema.AddSchemaRow("", 0, False, 55, False, "Payment Type", 4)
        ' Listed before index 56, but the mapping still follows the index: 57 feeds
        ' CheckNoForDeposit and 56 feeds OtherPaymentTypeRefNo.
        dt.Schema.AddSchemaRow("", 0, False, 57, False, "Check Payment Reference", 4)
        dt.Schema.AddSchemaRow("", 0, False, 56, False, "Other Payment Reference", 4)
        dt.Schema.AddSchemaRow("", 0, False, 58, False, "Payment Amount", 4)
        dt.Schema.AddSchemaRow("", 0, False, 59, False, "Commission Rate", 4)
        dt.Schema.AddSchemaRow("", 0, False, 60, False, "RMA Number", 4)
        dt.Schema.AddSchemaRow("", 0, False, 61, False, "Job Number", 4)
        dt.Schema.AddSchemaRow("", 0, False, 62, False, "Line: Item Code *", 4)
        dt.Schema.AddSchemaRow("", 0, False, 63, False, "Line: Item Description", 4)
        dt.Schema.AddSchemaRow("", 0, False, 64, False, "Line: Quantity Ordered *", 2)
        dt.Schema.AddSchemaRow("", 0, False, 65, False, "Line: Quantity Shipped", 2)
        dt.Schema.AddSchemaRow("", 0, False, 66, False, "Line: Quantity Back Ordered", 2)
        dt.Schema.AddSchemaRow("", 0, False, 67, False, "Line: Unit Price", 2)
        dt.Schema.AddSchemaRow("", 0, False, 68, False, "Line: Extension", 2)
        dt.Schema.AddSchemaRow("", 0, False, 69, False, "Line: Unit Cost", 2)
        dt.Schema.AddSchemaRow("", 0, False, 70, False, "Line: Comment", 4)
        dt.Schema.AddSchemaRow("", 0, False, 71, False, "Line: Warehouse", 4)
        dt.Schema.AddSchemaRow("", 0, False, 72, False, "Line: Unit of Measure", 4)
        dt.Schema.AddSchemaRow("", 0, False, 73, False, "Line: Price Level", 4)
        dt.Schema.AddSchemaRow("", 0, False, 74, False, "Line: Tax Class", 4)
        dt.Schema.AddSchemaRow("", 0, False, 75, False, "Line: Discountable", 0)
        dt.Schema.AddSchemaRow("", 0, False, 76, False, "Line: Discount Percent", 2)
        dt.Schema.AddSchemaRow("", 0, False, 77, False, "Line: Drop Ship", 0)
        dt.Schema.AddSchemaRow("", 0, False, 78, False, "Line: Commissionable", 0)
        dt.Schema.AddSchemaRow("", 0, False, 79, False, "Line: Subject To Exempt", 0)
        dt.Schema.AddSchemaRow("", 0, False, 80, False, "Line: Warranty Code", 4)
        dt.Schema.AddSchemaRow("", 0, False, 81, False, "Line: Promise Date", 3)
    End Sub

    ''' <summary>
    ''' Does nothing when the connection is down or ValidateTable rejects the table. The result is
    ''' set to False below and nothing changes it, so business object failures reach the caller only
    ''' as ApplicationException, and success shows only in the log entry.
    ''' </summary>
    Public Shared Function AddRecord(Connection As SG100Connection, dt As DataTable, JobID As Guid) As Boolean
        AddRecord = False

        If (Connection.IsConnected AndAlso ValidateTable(dt)) Then

            Dim oProgram = Connection.oProgram
            Dim nKey As Integer

            ' Header values, including the order number in column 9, come only from row 0; header
            ' columns on later rows are ignored.
            Dim sSalesOrderNo As String = dt(0)(9)
            If sSalesOrderNo <> "" Then
                ' Left-pads to seven characters: "123" becomes "0000123". Right keeps the last
                ' seven, so a longer value such as "12345678" becomes "2345678".
                sSalesOrderNo = Right("0000000" & sSalesOrderNo, 7)
                ' A result of 0 means the key value was refused; otherwise nSetKey is called with
                ' no argument to use the value just set.
                Dim nResult = oProgram.nSetKeyValue("SalesOrderNo$", sSalesOrderNo)
                If (nResult = 0) Then
                    Throw New ApplicationException(Title & " nSetKeyValue Error " & sSalesOrderNo & " " & oProgram.sLastErrorMsg)
                End If
                nKey = oProgram.nSetKey
            Else
                ' With a blank order number, the object is asked for the next number, and that
                ' same variable is then passed to nSetKey and used in the log.
                Dim nResult = oProgram.nGetNextSalesOrderNo(sSalesOrderNo)
                If (nResult = 0) Then
                    Throw New ApplicationException(Title & " nGetNextSalesOrderNo " & sSalesOrderNo & " " & oProgram.sLastErrorMsg)
                End If
                nKey = oProgram.nSetKey(sSalesOrderNo)
            End If
            ' Holds the order number actually keyed, padded or issued, for the log message at the
            ' end.
            Dim sSalesOrderNo_New = sSalesOrderNo

            ' Both branches must get 2 back from nSetKey. Any other result aborts before any field
            ' is set, and that result goes into the message with the order number and the object's
            ' last error text.
            If (nKey <> 2) Then
                Throw New ApplicationException(Title & " nSetKey Error " & CStr(nKey) & " " & sSalesOrderNo & " " & oProgram.sLastErrorMsg)
            End If

            ' Each helper receives the target object, Title, the source row, the column index and
            ' the business object field name. SetDate is used for columns 10 and 15, SetBoolean
            ' for the flag columns, SetDecimal for rates and amounts, and SetString for the rest.
            SG100Utilities.SetDate(oProgram, Title, dt(0), 10, "OrderDate")
            SG100Utilities.SetString(oProgram, Title, dt(0), 11, "OrderType")
            SG100Utilities.SetString(oProgram, Title, dt(0), 12, "ARDivisionNo")
            SG100Utilities.SetString(oProgram, Title, dt(0), 13, "CustomerNo")
            SG100Utilities.SetString(oProgram, Title, dt(0), 14, "CustomerPONo")
            SG100Utilities.SetDate(oProgram, Title, dt(0), 15, "ShipExpireDate")
            SG100Utilities.SetString(oProgram, Title, dt(0), 16, "WarehouseCode")
            SG100Utilities.SetString(oProgram, Title, dt(0), 17, "TaxSchedule")
            SG100Utilities.SetString(oProgram, Title, dt(0), 18, "TaxExemptNo")
            SG100Utilities.SetString(oProgram, Title, dt(0), 19, "TermsCode")
            SG100Utilities.SetString(oProgram, Title, dt(0), 20, "ShipVia")
            SG100Utilities.SetString(oProgram, Title, dt(0), 21, "FOB")
            SG100Utilities.SetString(oProgram, Title, dt(0), 22, "ConfirmTo")
            SG100Utilities.SetString(oProgram, Title, dt(0), 23, "EmailAddress")
            SG100Utilities.SetBoolean(oProgram, Title, dt(0), 24, "BatchEmail")
            SG100Utilities.SetString(oProgram, Title, dt(0), 25, "FaxNo")
            SG100Utilities.SetBoolean(oProgram, Title, dt(0), 26, "BatchFax")
            SG100Utilities.SetString(oProgram, Title, dt(0), 27, "Comment")
            SG100Utilities.SetString(oProgram, Title, dt(0), 28, "SalespersonDivisionNo")
            SG100Utilities.SetString(oProgram, Title, dt(0), 29, "SalespersonNo")
            SG100Utilities.SetBoolean(oProgram, Title, dt(0), 30, "PrintSalesOrders")
            SG100Utilities.SetBoolean(oProgram, Title, dt(0), 31, "PrintPickingSheets")
            SG100Utilities.SetString(oProgram, Title, dt(0), 32, "BillToName")
            SG100Utilities.SetString(oProgram, Title, dt(0), 33, "BillToAddress1")
            SG100Utilities.SetString(oProgram, Title, dt(0), 34, "BillToAddress2")
            SG100Utilities.SetString(oProgram, Title, dt(0), 35, "BillToAddress3")
            SG100Utilities.SetString(oProgram, Title, dt(0), 36, "BillToZipCode")
            SG100Utilities.SetString(oProgram, Title, dt(0), 37, "BillToCity")
            SG100Utilities.SetString(oProgram, Title, dt(0), 38, "BillToState")
            SG100Utilities.SetString(oProgram, Title, dt(0), 39, "BillToCountryCode")
            ' Ship To Code is set before the other ship-to fields, after all bill-to fields.
            SG100Utilities.SetString(oProgram, Title, dt(0), 40, "ShipToCode")
            SG100Utilities.SetString(oProgram, Title, dt(0), 41, "ShipToName")
            SG100Utilities.SetString(oProgram, Title, dt(0), 42, "ShipToAddress1")
            SG100Utilities.SetString(oProgram, Title, dt(0), 43, "ShipToAddress2")
            SG100Utilities.SetString(oProgram, Title, dt(0), 44, "ShipToAddress3")
            SG100Utilities.SetString(oProgram, Title, dt(0), 45, "ShipToZipCode")
            SG100Utilities.SetString(oProgram, Title, dt(0), 46, "ShipToCity")
            SG100Utilities.SetString(oProgram, Title, dt(0), 47, "ShipToState")
            SG100Utilities.SetString(oProgram, Title, dt(0), 48, "ShipToCountryCode")
            SG100Utilities.SetBoolean(oProgram, Title, dt(0), 49, "ResidentialAddress")
            SG100Utilities.SetDecimal(oProgram, Title, dt(0), 50, "DiscountRate")
            SG100Utilities.SetDecimal(oProgram, Title, dt(0), 51, "DiscountAmt")
            SG100Utilities.SetString(oProgram, Title, dt(0), 52, "ShipZone")
            SG100Utilities.SetDecimal(oProgram, Title, dt(0), 53, "Weight")
            SG100Utilities.SetDecimal(oProgram, Title, dt(0), 54, "FreightAmt")
            SG100Utilities.SetString(oProgram, Title, dt(0), 55, "PaymentType")
            ' Column 56 maps to OtherPaymentTypeRefNo and 57 to CheckNoForDeposit, matching the
            ' schema captions even though the schema lists them in the opposite order.
            SG100Utilities.SetString(oProgram, Title, dt(0), 56, "OtherPaymentTypeRefNo")
            SG100Utilities.SetString(oProgram, Title, dt(0), 57, "CheckNoForDeposit")
            SG100Utilities.SetDecimal(oProgram, Title, dt(0), 58, "DepositAmt")
            SG100Utilities.SetDecimal(oProgram, Title, dt(0), 59, "CommissionRate")
            SG100Utilities.SetString(oProgram, Title, dt(0), 60, "RMANo")
            SG100Utilities.SetString(oProgram, Title, dt(0), 61, "JobNo")

            ' Every row becomes one order line, including row 0, which also supplies the header; a
            ' three-row table yields three lines. As with nSetKey, nAddLine must return 2 or the
            ' add stops.
            For Each Row As DataRow In dt.Rows
                nKey = oProgram.nAddLine
                If (nKey <> 2) Then
                    Throw New ApplicationException(Title & " nAddLine Error " & CStr(nKey) & " " & oProgram.sLastErrorMsg)
                End If
                ' Line fields go to oProgram.oLines, the line object, using the same helper calls
                ' as the header but reading from the current row.
                SG100Utilities.SetString(oProgram.oLines, Title, Row, 62, "ItemCode")
                SG100Utilities.SetString(oProgram.oLines, Title, Row, 63, "ItemCodeDesc")
                SG100Utilities.SetDecimal(oProgram.oLines, Title, Row, 64, "QuantityOrdered")
                SG100Utilities.SetDecimal(oProgram.oLines, Title, Row, 65, "QuantityShipped")
                SG100Utilities.SetDecimal(oProgram.oLines, Title, Row, 66, "QuantityBackOrdered")
                SG100Utilities.SetDecimal(oProgram.oLines, Title, Row, 67, "UnitPrice")
                SG100Utilities.SetDecimal(oProgram.oLines, Title, Row, 68, "ExtensionAmt")
                SG100Utilities.SetDecimal(oProgram.oLines, Title, Row, 69, "UnitCost")
                SG100Utilities.SetString(oProgram.oLines, Title, Row, 70, "CommentText")
                SG100Utilities.SetString(oProgram.oLines, Title, Row, 71, "WarehouseCode")
                SG100Utilities.SetString(oProgram.oLines, Title, Row, 72, "UnitOfMeasure")
                SG100Utilities.SetString(oProgram.oLines, Title, Row, 73, "PriceLevel")
                SG100Utilities.SetString(oProgram.oLines, Title, Row, 74, "TaxClass")
                SG100Utilities.SetBoolean(oProgram.oLines, Title, Row, 75, "Discount")
                SG100Utilities.SetDecimal(oProgram.oLines, Title, Row, 76, "LineDiscountPercent")
                SG100Utilities.SetBoolean(oProgram.oLines, Title, Row, 77, "DropShip")
                SG100Utilities.SetBoolean(oProgram.oLines, Title, Row, 78, "Commissionable")
                SG100Utilities.SetBoolean(oProgram.oLines, Title, Row, 79, "SubjectToExemption")
                SG100Utilities.SetString(oProgram.oLines, Title, Row, 80, "WarrantyCode")
                SG100Utilities.SetDate(oProgram.oLines, Title, Row, 81, "PromiseDate")
                ' Each line is written right after its fields are set and before the next
                ' nAddLine. A 0 from nWrite throws with the line object's own error text, which
                ' leaves the header unwritten by this method.
                If (oProgram.oLines.nWrite = 0) Then
                    Throw New ApplicationException(Title & " nWriteLine " & oProgram.oLines.sLastErrorMsg)
                End If
            Next

            ' The header is written only after every line has been written; a 0 result throws with
            ' the header object's error text.
            If (oProgram.nWrite = 0) Then
                Throw New ApplicationException(Title & " nWriteHeader " & oProgram.sLastErrorMsg)
            End If

            ' Logged at Information level under the job's JobID.
            LogHelper.Log("Sales Order " & sSalesOrderNo_New & " added.", Title, JobID, TraceEventType.Information)
        End If
    End Function

    ''' <summary>
    ''' Returns True unless some row holds "" in column 12, 13, 62 or 64, matching the asterisked
    ''' schema captions. A table with no rows passes. The check stops at the first failing row, and
    ''' because it uses Or rather than OrElse, all four comparisons are evaluated for each row.
    ''' </summary>
    Private Shared Function ValidateTable(dt As DataTable) As Boolean
        ValidateTable = True
        For Each Row As DataRow In dt.Rows
            If (Row(12) = "" Or Row(13) = "" Or Row(62) = "" Or Row(64) = "") Then
                ValidateTable = False
                Exit Function
            End If
        Next Row
    End Function

End Class
