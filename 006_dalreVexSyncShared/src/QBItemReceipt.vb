' Builds one QuickBooks item receipt from a table of exported rows, sends it through the QBFC
' request set, and declares the column layout those rows must follow. LoadSchema registers columns
' 9 to 41, and AddRecord reads the same positions. Header fields and the trailing comment come
' from the first row only, while every row may add an expense line, an item line, or both. The
' connection must be open and ValidateTable must pass before a request is built. Each failure,
' including a missing or unexpected response, is raised as an ApplicationException, and a
' successful add is logged and counted on the supplied JobResult.
Imports dalreVex.Sync.Utilities
Imports QBFC13Lib

Public Class QBItemReceipt
    ''' <summary>
    ''' Rebuilds the schema so that each row's fourth argument is the table column index AddRecord
    ''' reads. Labels marked ‡ are resolved either as a list ID or a full name. Labels marked * are
    ''' the ones ValidateTable checks: Vendor on every row, and Expense Account or Item on each row.
    ''' </summary>
    Public Shared Sub LoadSchema(ByVal dt As Model.SchemaDataSet)
        ' Clearing first makes repeated loads replace the column rows instead of appending a
        ' second copy.
        dt.Clear()

        ' The final argument follows the value kind: 3 on Date, 2 on the rate, amounts, quantity
        ' and cost, 0 on the yes/no columns, and 4 on text and reference columns.
        dt.Schema.AddSchemaRow("", 0, False, 9, False, "Vendor ‡*", 4)
        dt.Schema.AddSchemaRow("", 0, False, 10, False, "AP Account ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 11, False, "Date", 3)
        dt.Schema.AddSchemaRow("", 0, False, 12, False, "Reference Number", 4)
        dt.Schema.AddSchemaRow("", 0, False, 13, False, "Memo", 4)
        dt.Schema.AddSchemaRow("", 0, False, 14, False, "Is Tax Included", 0)
        dt.Schema.AddSchemaRow("", 0, False, 15, False, "Sales Tax Code ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 16, False, "Exchange Rate", 2)
        dt.Schema.AddSchemaRow("", 0, False, 17, False, "Expense: Account ‡*", 4)
        dt.Schema.AddSchemaRow("", 0, False, 18, False, "Expense: Amount", 2)
        dt.Schema.AddSchemaRow("", 0, False, 19, False, "Expense: Memo", 4)
        dt.Schema.AddSchemaRow("", 0, False, 20, False, "Expense: Customer ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 21, False, "Expense: Class ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 22, False, "Expense: Sales Tax Code ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 23, False, "Billable", 0)
        dt.Schema.AddSchemaRow("", 0, False, 24, False, "Expense: Sales Rep ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 25, False, "Item: Item ‡*", 4)
        dt.Schema.AddSchemaRow("", 0, False, 26, False, "Inventory Site ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 27, False, "Inventory Site Location ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 28, False, "Serial Number", 4)
        dt.Schema.AddSchemaRow("", 0, False, 29, False, "Lot Number", 4)
        dt.Schema.AddSchemaRow("", 0, False, 30, False, "Item: Description", 4)
        dt.Schema.AddSchemaRow("", 0, False, 31, False, "Item: Quantity", 2)
        dt.Schema.AddSchemaRow("", 0, False, 32, False, "Item: Unit Of Measure", 4)
        dt.Schema.AddSchemaRow("", 0, False, 33, False, "Item: Cost", 2)
        dt.Schema.AddSchemaRow("", 0, False, 34, False, "Item: Amount", 2)
        dt.Schema.AddSchemaRow("", 0, False, 35, False, "Item: Customer ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 36, False, "Item: Class ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 37, False, "Item: Sales Tax Code ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 38, False, "Item: Billable", 0)
        dt.Schema.AddSchemaRow("", 0, False, 39, False, "Item: Override Account ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 40, False, "Item: Sales Rep ‡", 4)
        ' Read from the first row only and turned into one description-only item line after all
        ' row lines.
        dt.Schema.AddSchemaRow("", 0, False, 41, False, "Comment", 4)
    End Sub

    ''' <summary>
    ''' Every failure path throws instead of returning. On success, the receipt holds the header
    ''' from row 0 plus the lines from all rows in table order.
    ''' </summary>
    Public Shared Function AddRecord(ByRef Connection As QBConnection, ByVal dt As DataTable, _
        ByVal JobID As Guid, ByRef JobResult As JobResult) As Boolean
        ' Each numeric field overwrites dblTemp through TryParse before using it, so no value
        ' leaks from one field to the next.
        Dim strTemp As String, dblTemp As Double

        If (Connection.IsConnected) Then
            If (ValidateTable(dt)) Then
                Dim MsgSetRequest As IMsgSetRequest = Connection.GetMsgSetRequest()
                ' Clearing the set means the request sent below carries only this item receipt
                ' add.
                MsgSetRequest.ClearRequests()

                ' All header fields below read only dt(0); values in the same columns of later
                ' rows are ignored.
                Dim ItemReceiptAdd As IItemReceiptAdd = MsgSetRequest.AppendItemReceiptAddRq()
                'Vendor *
                strTemp = CStr(dt(0).Item(9))
                ' No empty check is needed here because ValidateTable has already rejected any row
                ' with an empty vendor. IsListID decides whether the text is sent as a list ID or
                ' as a full name.
                If (QBUtilities.IsListID(strTemp)) Then
                    ItemReceiptAdd.VendorRef.ListID.SetValue(strTemp)
                Else
                    ItemReceiptAdd.VendorRef.FullName.SetValue(strTemp)
                End If

                'AP Account
                strTemp = CStr(dt(0).Item(10))
                ' Optional references are left unset when their cell is empty.
                If (strTemp <> "") Then
                    If (QBUtilities.IsListID(strTemp)) Then
                        ItemReceiptAdd.APAccountRef.ListID.SetValue(strTemp)
                    Else
                        ItemReceiptAdd.APAccountRef.FullName.SetValue(strTemp)
                    End If
                End If

                'Date
                strTemp = CStr(dt(0).Item(11))
                If (strTemp <> "") Then
                    Dim dtmTemp As DateTime
                    ' TryParse follows the current culture. A date that does not parse is silently
                    ' left unset rather than failing the export.
                    If (DateTime.TryParse(strTemp, dtmTemp)) Then
                        ItemReceiptAdd.TxnDate.SetValue(dtmTemp)
                    End If
                End If

                'Reference Number
                strTemp = CStr(dt(0).Item(12))
                If (strTemp <> "") Then
                    ' Reference numbers are cut to 20 characters, so "ABCDEFGHIJKLMNOPQRSTUVWXY"
                    ' (25 characters) is sent as "ABCDEFGHIJKLMNOPQRST".
                    ItemReceiptAdd.RefNumber.SetValue(Left(strTemp, 20))
                End If

                'Memo
                strTemp = CStr(dt(0).Item(13))
                If (strTemp <> "") Then
                    ' Memos are cut to 4095 characters; the same limit is applied to line memos
                    ' and descriptions below.
                    ItemReceiptAdd.Memo.SetValue(Left(strTemp, 4095))
                End If

                'Is Tax Included
                strTemp = CStr(dt(0).Item(14))
                If (strTemp <> "") Then
                    ' The value is first normalised by ParseBoolean. It is only set when the
                    ' result parses as a Boolean; otherwise the field stays unset.
                    strTemp = QBUtilities.ParseBoolean(strTemp)
                    Dim blnTemp As Boolean
                    If (Boolean.TryParse(strTemp, blnTemp)) Then
                        ItemReceiptAdd.IsTaxIncluded.SetValue(blnTemp)
                    End If
                End If

                'Sales Tax Code ‡
                strTemp = CStr(dt(0).Item(15))
                If (strTemp <> "") Then
                    If (QBUtilities.IsListID(strTemp)) Then
                        ItemReceiptAdd.SalesTaxCodeRef.ListID.SetValue(strTemp)
                    Else
                        ItemReceiptAdd.SalesTaxCodeRef.FullName.SetValue(strTemp)
                    End If
                End If

                'Exchange Rate
                strTemp = CStr(dt(0).Item(16))
                If (strTemp <> "") Then
                    If (Double.TryParse(strTemp, dblTemp)) Then
                        ' The rate passes through Single, keeping about seven significant digits,
                        ' so 1.23456789 is sent as roughly 1.234568.
                        ItemReceiptAdd.ExchangeRate.SetValue(CSng(dblTemp))
                    End If
                End If

                'ExpenseLineAdd
                For Each dr As DataRow In dt.Rows
                    'Account
                    strTemp = CStr(dr(17))
                    ' Each row is handled independently. A non-empty account appends an expense
                    ' line, and the same row can still append an item line further down.
                    If (strTemp <> "") Then
                        Dim ExpenseLineAdd As IExpenseLineAdd = ItemReceiptAdd.ExpenseLineAddList.Append()
                        If (QBUtilities.IsListID(strTemp)) Then
                            ExpenseLineAdd.AccountRef.ListID.SetValue(strTemp)
                        Else
                            ExpenseLineAdd.AccountRef.FullName.SetValue(strTemp)
                        End If

                        'Amount
                        strTemp = CStr(dr(18))
                        If (strTemp <> "") Then
                            ' An amount that fails to parse leaves the line's amount unset, but
                            ' the line itself is still added.
                            If (Double.TryParse(strTemp, dblTemp)) Then
                                ExpenseLineAdd.Amount.SetValue(dblTemp)
                            End If
                        End If

                        'Memo
                        strTemp = CStr(dr(19))
                        If (strTemp <> "") Then
                            ExpenseLineAdd.Memo.SetValue(Left(strTemp, 4095))
                        End If

                        'Customer ‡
                        strTemp = CStr(dr(20))
                        If (strTemp <> "") Then
                            If (QBUtilities.IsListID(strTemp)) Then
                                ExpenseLineAdd.CustomerRef.ListID.SetValue(strTemp)
                            Else
                                ExpenseLineAdd.CustomerRef.FullName.SetValue(strTemp)
                            End If
                        End If

                        'Class ‡
                        strTemp = CStr(dr(21))
                        If (strTemp <> "") Then
                            If (QBUtilities.IsListID(strTemp)) Then
                                ExpenseLineAdd.ClassRef.ListID.SetValue(strTemp)
                            Else
                                ExpenseLineAdd.ClassRef.FullName.SetValue(strTemp)
                            End If
                        End If

                        'Sales Tax Code ‡
                        strTemp = CStr(dr(22))
                        If (strTemp <> "") Then
                            If (QBUtilities.IsListID(strTemp)) Then
                                ExpenseLineAdd.SalesTaxCodeRef.ListID.SetValue(strTemp)
                            Else
                                ExpenseLineAdd.SalesTaxCodeRef.FullName.SetValue(strTemp)
                            End If
                        End If

                        'Billable
                        strTemp = CStr(dr(23))
                        If (strTemp <> "") Then
                            strTemp = QBUtilities.ParseBoolean(strTemp)
                            Dim blnTemp As Boolean
                            ' Any non-empty value that does not end up as True marks the line not
                            ' billable, so "no" and an unparsable value both give bsNotBillable.
                            ' An empty cell leaves the status unset.
                            If (Boolean.TryParse(strTemp, blnTemp) AndAlso blnTemp) Then
                                ExpenseLineAdd.BillableStatus.SetValue(ENBillableStatus.bsBillable)
                            Else
                                ExpenseLineAdd.BillableStatus.SetValue(ENBillableStatus.bsNotBillable)
                            End If
                        End If

                        'Sales Rep ‡
                        strTemp = CStr(dr(24))
                        If (strTemp <> "") Then
                            If (QBUtilities.IsListID(strTemp)) Then
                                ExpenseLineAdd.SalesRepRef.ListID.SetValue(strTemp)
                            Else
                                ExpenseLineAdd.SalesRepRef.FullName.SetValue(strTemp)
                            End If
                        End If
                    End If

                    'ItemLineAdd
                    strTemp = CStr(dr(25))
                    ' The item line is independent of the expense line above. It is added whenever
                    ' the item column is non-empty.
                    If (strTemp <> "") Then
                        Dim ItemLineAdd As IItemLineAdd = ItemReceiptAdd.ORItemLineAddList.Append().ItemLineAdd
                        ' "comment" matches in any case, such as "Comment" or "COMMENT". Such a
                        ' row yields a description-only line taken from column 30, and its other
                        ' item columns are ignored.
                        If (strTemp.ToLower() = "comment") Then
                            'Comments
                            strTemp = CStr(dr(30))
                            ' Unsetting the item reference, quantity and amount leaves the line
                            ' carrying only its description text.
                            ItemLineAdd.ItemRef.ListID.Unset()
                            ItemLineAdd.ItemRef.FullName.Unset()
                            ItemLineAdd.Quantity.Unset()
                            ItemLineAdd.Amount.Unset()
                            ItemLineAdd.Desc.SetValue(Left(strTemp, 4095))
                        Else
                            'Item *
                            If (QBUtilities.IsListID(strTemp)) Then
                                ItemLineAdd.ItemRef.ListID.SetValue(strTemp)
                            Else
                                ItemLineAdd.ItemRef.FullName.SetValue(strTemp)
                            End If

                            'Inventory Site ‡
                            strTemp = CStr(dr(26))
                            If (strTemp <> "") Then
                                If (QBUtilities.IsListID(strTemp)) Then
                                    ItemLineAdd.InventorySiteRef.ListID.SetValue(strTemp)
                                Else
                                    ItemLineAdd.InventorySiteRef.FullName.SetValue(strTemp)
                                End If
                            End If

                            'Inventory Site Location ‡
                            strTemp = CStr(dr(27))
                            If (strTemp <> "") Then
                                If (QBUtilities.IsListID(strTemp)) Then
                                    ItemLineAdd.InventorySiteLocationRef.ListID.SetValue(strTemp)
                                Else
                                    ItemLineAdd.InventorySiteLocationRef.FullName.SetValue(strTemp)
                                End If
                            End If

                            'Serial Number
                            strTemp = CStr(dr(28))
                            ' Serial and lot are alternatives: a serial number wins, and the lot
                            ' number in column 29 is used only when the serial cell is empty.
                            If (strTemp <> "") Then
                                ItemLineAdd.ORSerialLotNumber.SerialNumber.SetValue(Left(strTemp, 4095))
                                'Lot Number
                            Else
                                strTemp = CStr(dr(29))
                                If (strTemp <> "") Then
                                    ' Lot numbers are cut to 40 characters, unlike the 4095
                                    ' applied to serial numbers.
                                    ItemLineAdd.ORSerialLotNumber.LotNumber.SetValue(Left(strTemp, 40))
                                End If
                            End If

                            'Description
                            strTemp = CStr(dr(30))
                            If (strTemp <> "") Then
                                ItemLineAdd.Desc.SetValue(Left(strTemp, 4095))
                            End If

                            'Quantity
                            strTemp = CStr(dr(31))
                            If (strTemp <> "") Then
                                If (Double.TryParse(strTemp, dblTemp)) Then
                                    ' Quantity, cost and amount all use culture-dependent
                                    ' Double.TryParse, and each is left unset when parsing fails.
                                    ItemLineAdd.Quantity.SetValue(dblTemp)
                                End If
                            End If

                            'Unit Of Measure
                            strTemp = CStr(dr(32))
                            If (strTemp <> "") Then
                                ItemLineAdd.UnitOfMeasure.SetValue(strTemp)
                            End If

                            'Cost
                            strTemp = CStr(dr(33))
                            If (strTemp <> "") Then
                                If (Double.TryParse(strTemp, dblTemp)) Then
                                    ItemLineAdd.Cost.SetValue(dblTemp)
                                End If
                            End If

                            'Amount
                            strTemp = CStr(dr(34))
                            If (strTemp <> "") Then
                                If (Double.TryParse(strTemp, dblTemp)) Then
                                    ItemLineAdd.Amount.SetValue(dblTemp)
                                End If
                            End If

                            'Customer ‡
                            strTemp = CStr(dr(35))
                            If (strTemp <> "") Then
                                If (QBUtilities.IsListID(strTemp)) Then
                                    ItemLineAdd.CustomerRef.ListID.SetValue(strTemp)
                                Else
                                    ItemLineAdd.CustomerRef.FullName.SetValue(strTemp)
                                End If
                            End If

                            'Class ‡
                            strTemp = CStr(dr(36))
                            If (strTemp <> "") Then
                                If (QBUtilities.IsListID(strTemp)) Then
                                    ItemLineAdd.ClassRef.ListID.SetValue(strTemp)
                                Else
                                    ItemLineAdd.ClassRef.FullName.SetValue(strTemp)
                                End If
                            End If

                            'Sales Tax Code ‡
                            strTemp = CStr(dr(37))
                            If (strTemp <> "") Then
                                If (QBUtilities.IsListID(strTemp)) Then
                                    ItemLineAdd.SalesTaxCodeRef.ListID.SetValue(strTemp)
                                Else
                                    ItemLineAdd.SalesTaxCodeRef.FullName.SetValue(strTemp)
                                End If
                            End If

                            'Billable
                            strTemp = CStr(dr(38))
                            If (strTemp <> "") Then
                                strTemp = QBUtilities.ParseBoolean(strTemp)
                                Dim blnTemp As Boolean
                                If (Boolean.TryParse(strTemp, blnTemp) AndAlso blnTemp) Then
                                    ItemLineAdd.BillableStatus.SetValue(ENBillableStatus.bsBillable)
                                Else
                                    ItemLineAdd.BillableStatus.SetValue(ENBillableStatus.bsNotBillable)
                                End If
                            End If

                            'Sales Rep ‡
                            strTemp = CStr(dr(40))
                            If (strTemp <> "") Then
                                If (QBUtilities.IsListID(strTemp)) Then
                                    ItemLineAdd.SalesRepRef.ListID.SetValue(strTemp)
                                Else
                                    ItemLineAdd.SalesRepRef.FullName.SetValue(strTemp)
                                End If
                            End If
                        End If
                    End If
                Next

                'Adding Comment if any.
                strTemp = CStr(dt(0).Item(41))
                ' Appended after every row's lines, so the comment is always the last item line of
                ' the receipt.
                If (strTemp <> "") Then
                    'Item Section
                    Dim ItemLineAdd As IItemLineAdd = ItemReceiptAdd.ORItemLineAddList.Append().ItemLineAdd
                    ItemLineAdd.ItemRef.ListID.Unset()
                    ItemLineAdd.ItemRef.FullName.Unset()
                    ItemLineAdd.Quantity.Unset()
                    ItemLineAdd.Amount.Unset()
                    ItemLineAdd.Desc.SetValue(Left(strTemp, 4095))
                End If

                'Make Request
                Dim response As IResponse = Connection.ProcessSingleRequest(MsgSetRequest, "Quickbooks Item Receipt", JobID)

                ' A Nothing response is treated as a failure and raised as an exception.
                If (Not response Is Nothing) Then
                    ' Only an item receipt add response counts as success; any other type throws
                    ' with QuickBooks' status code and message.
                    If (response.Type.GetValue() = ENResponseType.rtItemReceiptAddRs) Then
                        Dim ItemReceiptRet As IItemReceiptRet = TryCast(response.Detail, IItemReceiptRet)

                        ' The log entry pairs the first row's column 0 with the vendor full name
                        ' that QuickBooks returned.
                        LogHelper.Log(dt(0).Item(0) & " -> Item Receipt added to vendor " & ItemReceiptRet.VendorRef.FullName.GetValue(), "QuickBooks Item Receipt", JobID)
                        ' The export count is incremented once per receipt, however many rows fed
                        ' it.
                        JobResult.IncrementRecordExport()
                    Else
                        Throw New ApplicationException("QB Item Receipt was not added." & vbCrLf & "Status Code:" & _
                            response.StatusCode & vbCrLf & "Message:" & response.StatusMessage)
                    End If
                Else
                    Throw New ApplicationException("QB Item Receipt: No response was received back from QuickBooks.")
                End If
            Else
                Throw New ApplicationException("QB Item Receipt: At least one required field is empty, or the export format is incorrect.")
            End If
        Else
            Throw New ApplicationException("QuickBooks is not connected.")
        End If
    End Function

    ''' <summary>
    ''' Returns False for an empty table, or when any row has an empty vendor or has neither an item
    ''' nor an expense account; otherwise it returns True.
    ''' </summary>
    Private Shared Function ValidateTable(ByVal dt As DataTable) As Boolean
        If (dt.Rows.Count = 0) Then
            Return False
        Else
            For Each dr As DataRow In dt.Rows
                ' For example, a row with vendor "V" but an empty item and an empty account fails
                ' the check, and the whole export is rejected. A row with either of those two
                ' filled passes.
                If (dr(9) = "" Or (dr(25) = "" And dr(17) = "")) Then
                    'One of the required fields is empty.
                    Return False
                End If
            Next
            Return True
        End If
    End Function
End Class
