' Builds a QuickBooks bill through QBFC from a flat DataTable whose columns 9 to 60 hold vendor,
' header, payment, expense-line and item-line values, and can pay that bill straight away.
' LoadSchema describes those columns, and AddRecord reads them by position. AddRecord first checks
' the table with ValidateTable. It then takes header fields from the first row and line fields
' from every row, and sends the bill over the QBConnection. When QuickBooks accepts the bill,
' PayBill reads first-row columns 28 or 33 and sends a second request, a check or a credit card
' payment. That request is applied to the new bill's TxnID for its full AmountDue. Errors are
' raised as ApplicationException instead of being reported through the Boolean return values.
Imports QBFC13Lib
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Model

''' <summary>
''' Every member is Shared and the class holds no fields, so each call depends only on its arguments
''' and the connection it is given.
''' </summary>
Public Class QBBill

    ''' <summary>
    ''' Clears the dataset, then adds one schema row per export column in index order 9 to 60. The
    ''' fourth argument is the column index that AddRecord, PayBill and ValidateTable read
    ''' positionally, so renumbering a row here without changing those methods sends values to the
    ''' wrong QuickBooks field. The last argument follows how AddRecord parses each column: 3 for
    ''' the columns parsed as dates, 2 for those parsed as Double, 0 for those parsed as Boolean,
    ''' and 4 for text.
    ''' </summary>
    Public Shared Sub LoadSchema(dt As SchemaDataSet)
        dt.Clear()
        ' Every column labelled with ‡ is resolved as a reference, by ListID when
        ' QBUtilities.IsListID accepts the text and by full name otherwise. The three labelled
        ' with * (9, 37 and 44) are the ones ValidateTable checks.
        dt.Schema.AddSchemaRow("", 0, False, 9, False, "Vendor ‡*", 4)
        dt.Schema.AddSchemaRow("", 0, False, 10, False, "Vendor Address 1", 4)
        dt.Schema.AddSchemaRow("", 0, False, 11, False, "Vendor Address 2", 4)
        dt.Schema.AddSchemaRow("", 0, False, 12, False, "Vendor Address 3", 4)
        dt.Schema.AddSchemaRow("", 0, False, 13, False, "Vendor Address 4", 4)
        dt.Schema.AddSchemaRow("", 0, False, 14, False, "Vendor City", 4)
        dt.Schema.AddSchemaRow("", 0, False, 15, False, "Vendor State", 4)
        dt.Schema.AddSchemaRow("", 0, False, 16, False, "Vendor Zip", 4)
        dt.Schema.AddSchemaRow("", 0, False, 17, False, "Vendor Country", 4)
        dt.Schema.AddSchemaRow("", 0, False, 18, False, "Vendor Address Note", 4)
        dt.Schema.AddSchemaRow("", 0, False, 19, False, "AP Account ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 20, False, "Date", 3)
        dt.Schema.AddSchemaRow("", 0, False, 21, False, "Due Date", 3)
        dt.Schema.AddSchemaRow("", 0, False, 22, False, "Reference Number", 4)
        dt.Schema.AddSchemaRow("", 0, False, 23, False, "Terms ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 24, False, "Memo", 4)
        dt.Schema.AddSchemaRow("", 0, False, 25, False, "Is Tax Included", 0)
        dt.Schema.AddSchemaRow("", 0, False, 26, False, "Sales Tax Code ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 27, False, "Exchange Rate", 2)
        dt.Schema.AddSchemaRow("", 0, False, 28, False, "Check: Bank Account ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 29, False, "Check: AP Account ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 30, False, "Check: To Be Printed", 0)
        dt.Schema.AddSchemaRow("", 0, False, 31, False, "Check: Reference Number", 4)
        dt.Schema.AddSchemaRow("", 0, False, 32, False, "Check: Memo", 4)
        dt.Schema.AddSchemaRow("", 0, False, 33, False, "Credit Card: Account ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 34, False, "Credit Card: AP Account ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 35, False, "Credit Card: Reference Number", 4)
        dt.Schema.AddSchemaRow("", 0, False, 36, False, "Credit Card: Memo", 4)
        dt.Schema.AddSchemaRow("", 0, False, 37, False, "Expense: Account ‡*", 4)
        dt.Schema.AddSchemaRow("", 0, False, 38, False, "Expense: Amount", 2)
        dt.Schema.AddSchemaRow("", 0, False, 39, False, "Expense: Memo", 4)
        dt.Schema.AddSchemaRow("", 0, False, 40, False, "Expense: Customer ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 41, False, "Expense: Class ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 42, False, "Expense: Sales Tax Code ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 43, False, "Expense: Sales Rep ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 44, False, "Item: Item ‡*", 4)
        dt.Schema.AddSchemaRow("", 0, False, 45, False, "Item: Inventory Site ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 46, False, "Item: Inventory Site Location ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 47, False, "Item: Serial Number", 4)
        dt.Schema.AddSchemaRow("", 0, False, 48, False, "Item: Lot Number", 4)
        dt.Schema.AddSchemaRow("", 0, False, 49, False, "Item: Description", 4)
        dt.Schema.AddSchemaRow("", 0, False, 50, False, "Item: Quantity", 2)
        dt.Schema.AddSchemaRow("", 0, False, 51, False, "Item: Unit Of Measure", 4)
        dt.Schema.AddSchemaRow("", 0, False, 52, False, "Item: Cost", 2)
        dt.Schema.AddSchemaRow("", 0, False, 53, False, "Item: Amount", 2)
        dt.Schema.AddSchemaRow("", 0, False, 54, False, "Item: Customer ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 55, False, "Item: Class ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 56, False, "Item: Sales Tax Code ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 57, False, "Item: Billable", 0)
        dt.Schema.AddSchemaRow("", 0, False, 58, False, "Item: Override Account ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 59, False, "Item: Sales Rep ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 60, False, "Comment", 4)
    End Sub

    ''' <summary>
    ''' Returns nothing meaningful. Success is shown by JobResult being incremented, and every
    ''' failure path throws. The bill is built in this order: header from dt(0), then expense and
    ''' item lines from every row, then an optional trailing comment line.
    ''' </summary>
    Public Shared Function AddRecord(ByRef Connection As QBConnection, dt As DataTable, JobID As Guid, ByRef JobResult As JobResult) As Boolean
        If Connection.IsConnected = True Then
            If ValidateTable(dt) = True Then
                ' ClearRequests drops anything already appended to the message set returned by the
                ' connection, so only this bill add is sent.
                Dim Request As IMsgSetRequest = Connection.GetMsgSetRequest
                Request.ClearRequests()

                Dim bill As IBillAdd = Request.AppendBillAddRq()

                ' The vendor needs no blank check because ValidateTable has already rejected any
                ' row with an empty column 9.
                Dim s As String = dt(0).Item(9)
                If QBUtilities.IsListID(s) Then bill.VendorRef.ListID.SetValue(s) Else bill.VendorRef.FullName.SetValue(s)

                s = dt(0).Item(10)
                ' Text is cut to the QuickBooks field length with Left. For example, a
                ' 50-character address line keeps its first 41 characters, and a shorter one
                ' passes through unchanged. City and Country use 31, State 21 and PostalCode 13.
                If s <> "" Then bill.VendorAddress.Addr1.SetValue(Left(s, 41))
                s = dt(0).Item(11)
                If s <> "" Then bill.VendorAddress.Addr2.SetValue(Left(s, 41))
                s = dt(0).Item(12)
                If s <> "" Then bill.VendorAddress.Addr3.SetValue(Left(s, 41))
                s = dt(0).Item(13)
                If s <> "" Then bill.VendorAddress.Addr4.SetValue(Left(s, 41))
                s = dt(0).Item(14)
                If s <> "" Then bill.VendorAddress.City.SetValue(Left(s, 31))
                s = dt(0).Item(15)
                If s <> "" Then bill.VendorAddress.State.SetValue(Left(s, 21))
                s = dt(0).Item(16)
                If s <> "" Then bill.VendorAddress.PostalCode.SetValue(Left(s, 13))
                s = dt(0).Item(17)
                If s <> "" Then bill.VendorAddress.Country.SetValue(Left(s, 31))
                s = dt(0).Item(18)
                If s <> "" Then bill.VendorAddress.Note.SetValue(Left(s, 41))

                ' Optional reference: a blank AP account leaves the element out of the request
                ' entirely.
                s = dt(0).Item(19)
                If s <> "" Then
                    If QBUtilities.IsListID(s) Then bill.APAccountRef.ListID.SetValue(s) Else bill.APAccountRef.FullName.SetValue(s)
                End If

                Dim datex As DateTime
                s = dt(0).Item(20)
                ' A date that DateTime.TryParse cannot read under the current culture is skipped
                ' without error, and the bill is still sent without that date.
                If s <> "" AndAlso DateTime.TryParse(s, datex) Then bill.TxnDate.SetValue(datex)
                s = dt(0).Item(21)
                If s <> "" AndAlso DateTime.TryParse(s, datex) Then bill.DueDate.SetValue(datex)

                s = dt(0).Item(22)
                ' The reference number is limited to 20 characters, so longer values lose their
                ' tail silently.
                If s <> "" Then bill.RefNumber.SetValue(Left(s, 20))

                s = dt(0).Item(23)
                If s <> "" Then
                    If QBUtilities.IsListID(s) Then bill.TermsRef.ListID.SetValue(s) Else bill.TermsRef.FullName.SetValue(s)
                End If

                s = dt(0).Item(24)
                If s <> "" Then bill.Memo.SetValue(Left(s, 4095))

                ' Boolean.TryParse only accepts "True" or "False", case-insensitive. A value such
                ' as "1" or "yes" leaves IsTaxIncluded unset rather than failing.
                s = dt(0).Item(25)
                If s <> "" Then
                    Dim out As Boolean
                    If Boolean.TryParse(s, out) Then bill.IsTaxIncluded.SetValue(out)
                End If

                s = dt(0).Item(26)
                If s <> "" Then
                    If QBUtilities.IsListID(s) Then bill.SalesTaxCodeRef.ListID.SetValue(s) Else bill.SalesTaxCodeRef.FullName.SetValue(s)
                End If

                ' An exchange rate that is not a valid Double is ignored the same way.
                s = dt(0).Item(27)
                If s <> "" Then
                    Dim out As Double
                    If Double.TryParse(s, out) Then bill.ExchangeRate.SetValue(out)
                End If

                'Expense
                For Each row As DataRow In dt.Rows
                    ' Each row, the first included, can add one expense line (when column 37 is
                    ' filled) and one item line (when column 44 is filled). A row with both adds
                    ' two lines. Header columns in rows after the first are never read.
                    s = row.Item(37)
                    If s <> "" Then
                        ' The expense line is only appended when its account is present. The other
                        ' expense columns in a row without an account are ignored.
                        Dim expense As IExpenseLineAdd = bill.ExpenseLineAddList.Append
                        If QBUtilities.IsListID(s) Then expense.AccountRef.ListID.SetValue(s) Else expense.AccountRef.FullName.SetValue(s)
                        s = row.Item(38)
                        If s <> "" Then
                            Dim out As Double
                            If Double.TryParse(s, out) Then expense.Amount.SetValue(out)
                        End If
                        s = row.Item(39)
                        If s <> "" Then expense.Memo.SetValue(Left(s, 4095))
                        s = row.Item(40)
                        If s <> "" Then
                            If QBUtilities.IsListID(s) Then expense.CustomerRef.ListID.SetValue(s) Else expense.CustomerRef.FullName.SetValue(s)
                        End If
                        s = row.Item(41)
                        If s <> "" Then
                            If QBUtilities.IsListID(s) Then expense.ClassRef.ListID.SetValue(s) Else expense.ClassRef.FullName.SetValue(s)
                        End If
                        s = row.Item(42)
                        If s <> "" Then
                            If QBUtilities.IsListID(s) Then expense.SalesTaxCodeRef.ListID.SetValue(s) Else expense.SalesTaxCodeRef.FullName.SetValue(s)
                        End If
                        s = row.Item(43)
                        If s <> "" Then
                            If QBUtilities.IsListID(s) Then expense.SalesRepRef.ListID.SetValue(s) Else expense.SalesRepRef.FullName.SetValue(s)
                        End If
                    End If

                    ' The item line is checked independently of the expense block above, so the
                    ' same row may produce both kinds of line.
                    s = row.Item(44)
                    If s <> "" Then
                        ' Append returns an OR wrapper. Taking ItemLineAdd makes this a plain item
                        ' line rather than an item group line.
                        Dim item As IItemLineAdd = bill.ORItemLineAddList.Append.ItemLineAdd
                        If QBUtilities.IsListID(s) Then item.ItemRef.ListID.SetValue(s) Else item.ItemRef.FullName.SetValue(s)
                        s = row.Item(45)
                        If s <> "" Then
                            If QBUtilities.IsListID(s) Then item.InventorySiteRef.ListID.SetValue(s) Else item.InventorySiteRef.FullName.SetValue(s)
                        End If
                        s = row.Item(46)
                        If s <> "" Then
                            If QBUtilities.IsListID(s) Then item.InventorySiteLocationRef.ListID.SetValue(s) Else item.InventorySiteLocationRef.FullName.SetValue(s)
                        End If
                        ' Serial number and lot number are alternatives inside ORSerialLotNumber,
                        ' and the serial number wins. For example, a row with serial "A1" and lot
                        ' "L9" sends only "A1". The lot number is cut to 40 characters, the serial
                        ' number to 4095.
                        s = row.Item(47)
                        If s <> "" Then
                            item.ORSerialLotNumber.SerialNumber.SetValue(Left(s, 4095))
                        Else
                            s = row.Item(48)
                            If s <> "" Then item.ORSerialLotNumber.LotNumber.SetValue(Left(s, 40))
                        End If
                        s = row.Item(49)
                        If s <> "" Then item.Desc.SetValue(Left(s, 4095))
                        s = row.Item(50)
                        If s <> "" Then
                            Dim out As Double
                            If Double.TryParse(s, out) Then item.Quantity.SetValue(out)
                        End If
                        s = row.Item(51)
                        ' Unit of measure is passed through without truncation.
                        If s <> "" Then item.UnitOfMeasure.SetValue(s)
                        s = row.Item(52)
                        If s <> "" Then
                            Dim out As Double
                            If Double.TryParse(s, out) Then item.Cost.SetValue(out)
                        End If
                        s = row.Item(53)
                        If s <> "" Then
                            Dim out As Double
                            If Double.TryParse(s, out) Then item.Amount.SetValue(out)
                        End If
                        s = row.Item(54)
                        If s <> "" Then
                            If QBUtilities.IsListID(s) Then item.CustomerRef.ListID.SetValue(s) Else item.CustomerRef.FullName.SetValue(s)
                        End If
                        s = row.Item(55)
                        If s <> "" Then
                            If QBUtilities.IsListID(s) Then item.ClassRef.ListID.SetValue(s) Else item.ClassRef.FullName.SetValue(s)
                        End If
                        ' A blank column 57 leaves billable status unset. Only a case-insensitive
                        ' "True" marks the line billable, and any other non-blank text such as
                        ' "yes" marks it not billable.
                        s = row.Item(57)
                        If s <> "" Then
                            Dim out As Boolean
                            If Boolean.TryParse(s, out) AndAlso out Then item.BillableStatus.SetValue(ENBillableStatus.bsBillable) Else item.BillableStatus.SetValue(ENBillableStatus.bsNotBillable)
                        End If
                        s = row.Item(58)
                        If s <> "" Then
                            If QBUtilities.IsListID(s) Then item.OverrideItemAccountRef.ListID.SetValue(s) Else item.OverrideItemAccountRef.FullName.SetValue(s)
                        End If
                        ' Column 56 is read after 57 and 58, out of column order, so check the
                        ' index here when adding or moving columns.
                        s = row.Item(56)
                        If s <> "" Then
                            If QBUtilities.IsListID(s) Then item.SalesTaxCodeRef.ListID.SetValue(s) Else item.SalesTaxCodeRef.FullName.SetValue(s)
                        End If
                        s = row.Item(59)
                        If s <> "" Then
                            If QBUtilities.IsListID(s) Then item.SalesRepRef.ListID.SetValue(s) Else item.SalesRepRef.FullName.SetValue(s)
                        End If
                    End If
                Next

                ' The first row's Comment becomes one extra item line appended after all data
                ' lines, so it appears last on the bill. The Unset calls leave only Desc in that
                ' line, which makes it a description-only line with no item, quantity or amount.
                s = dt(0).Item(60)
                If s <> "" Then
                    Dim item As IItemLineAdd = bill.ORItemLineAddList.Append.ItemLineAdd
                    item.ItemRef.ListID.Unset()
                    item.ItemRef.FullName.Unset()
                    item.Quantity.Unset()
                    item.Amount.Unset()
                    item.Desc.SetValue(Left(s, 4095))
                End If

                ' Only a response whose Type equals 1048 counts as success. Any other type throws
                ' with QuickBooks' status code and message, and no payment is attempted.
                Dim Response As IResponse = Connection.ProcessSingleRequest(Request, "Quickbooks Bill", JobID)
                If Response IsNot Nothing Then
                    If Response.Type.GetValue() = 1048 Then
                        ' The returned bill supplies the vendor ListID, TxnID, TxnDate and
                        ' AmountDue that the payment methods copy into their own requests.
                        Dim BillRet As IBillRet = TryCast(Response.Detail, IBillRet)
                        LogHelper.Log("Bill added to vendor " & BillRet.VendorRef.FullName.GetValue, "QuickBooks Bill", JobID, TraceEventType.Information)
                        ' Payment runs only after the bill already exists in QuickBooks. If it
                        ' throws, the exception leaves AddRecord before IncrementRecordExport, so
                        ' the bill stays in QuickBooks but is not counted.
                        PayBill(Connection, dt, JobID, BillRet)
                        JobResult.IncrementRecordExport()
                    Else
                        Throw New ApplicationException("QB Bill was not added." & vbNewLine & "Status Code:" & Response.StatusCode & vbNewLine & "Message:" & Response.StatusMessage)
                    End If
                Else
                    Throw New ApplicationException("QB Bill: No response was received back from QuickBooks.")
                End If
            Else
                Throw New ApplicationException("QB Bill: At least one required field is empty, or the export format is incorrect.")
            End If
        Else
            Throw New ApplicationException("QuickBooks is not connected.")
        End If

    End Function

    ''' <summary>
    ''' The check takes priority. When columns 28 and 33 are both filled only a check is written,
    ''' and when both are blank no payment is made and the function returns False.
    ''' </summary>
    Private Shared Function PayBill(Connection As QBConnection, dt As DataTable, JobID As Guid, ret As IBillRet) As Boolean
        If CStr(dt(0).Item(28)) <> "" Then
            PayBill = PayBillWithCheck(Connection, dt, JobID, ret)
        ElseIf CStr(dt(0).Item(33)) <> "" Then
            PayBill = PayBillWithCredit(Connection, dt, JobID, ret)
        End If
    End Function

    ''' <summary>
    ''' Pays the whole AmountDue of the bill just created, on the bill's own TxnDate. The payee is
    ''' set from the ListID in the returned bill, so it is correct even when the row named the
    ''' vendor by full name.
    ''' </summary>
    Private Shared Function PayBillWithCheck(Connection As QBConnection, dt As DataTable, JobID As Guid, ret As IBillRet) As Boolean
        Dim Request As IMsgSetRequest = Connection.GetMsgSetRequest
        Request.ClearRequests()
        Dim check As IBillPaymentCheckAdd = Request.AppendBillPaymentCheckAddRq()

        check.PayeeEntityRef.ListID.SetValue(ret.VendorRef.ListID.GetValue)

        ' Column 29 is the payment's AP account, separate from the bill's own AP account in column
        ' 19.
        Dim s As String = dt(0).Item(29)
        If s <> "" Then
            If QBUtilities.IsListID(s) Then check.APAccountRef.ListID.SetValue(s) Else check.APAccountRef.FullName.SetValue(s)
        End If

        check.TxnDate.SetValue(ret.TxnDate.GetValue)

        s = dt(0).Item(28)
        If s <> "" Then
            If QBUtilities.IsListID(s) Then check.BankAccountRef.ListID.SetValue(s) Else check.BankAccountRef.FullName.SetValue(s)
        End If

        ' IsToBePrinted and RefNumber are alternatives in ORCheckPrint. A blank column 30 marks
        ' the check to be printed. A parseable Boolean there is used as given, and column 31 is
        ' then ignored. Any other text sends column 31 as the check number instead. For example,
        ' 30="no" with 31="1001" sends RefNumber 1001, while 30="False" with 31="1001" sends
        ' neither a number nor a print request.
        s = dt(0).Item(30)
        Dim out As Boolean
        If s <> "" Then
            If Boolean.TryParse(s, out) Then
                check.ORCheckPrint.IsToBePrinted.SetValue(out)
            Else
                s = dt(0).Item(31)
                If s <> "" Then check.ORCheckPrint.RefNumber.SetValue(s)
            End If
        Else
            check.ORCheckPrint.IsToBePrinted.SetValue(True)
        End If

        s = dt(0).Item(32)
        If s <> "" Then check.Memo.SetValue(s)

        ' A single applied-to entry ties the payment to the new bill. Paying the full AmountDue is
        ' intended to settle the bill in one payment.
        Dim pay As IAppliedToTxnAdd = check.AppliedToTxnAddList.Append
        pay.TxnID.SetValue(ret.TxnID.GetValue)
        pay.PaymentAmount.SetValue(ret.AmountDue.GetValue)

        Dim Response As IResponse = Connection.ProcessSingleRequest(Request, "Quickbooks Bill Check", JobID)
        If Response IsNot Nothing Then
            ' Success here is a response Type of 1140. Any other type throws with QuickBooks'
            ' status code and message.
            If Response.Type.GetValue() = 1140 Then
                Dim BillRet As IBillPaymentCheckRet = TryCast(Response.Detail, IBillPaymentCheckRet)
                LogHelper.Log("Bill Check added to vendor " & BillRet.PayeeEntityRef.FullName.GetValue, "QuickBooks Bill Check", JobID, TraceEventType.Information)
            Else
                Throw New ApplicationException("QB Bill Check was not added." & vbNewLine & "Status Code:" & Response.StatusCode & vbNewLine & "Message:" & Response.StatusMessage)
            End If
        Else
            Throw New ApplicationException("QB Bill Check: No response was received back from QuickBooks.")
        End If
    End Function

    ''' <summary>
    ''' Mirrors PayBillWithCheck for credit cards, with no print choice. It reads columns 33 to 36,
    ''' and RefNumber and Memo are sent untruncated. Success here is a response Type of 1131.
    ''' </summary>
    Private Shared Function PayBillWithCredit(Connection As QBConnection, dt As DataTable, JobID As Guid, ret As IBillRet) As Boolean
        Dim Request As IMsgSetRequest = Connection.GetMsgSetRequest
        Request.ClearRequests()
        Dim credit As IBillPaymentCreditCardAdd = Request.AppendBillPaymentCreditCardAddRq()

        credit.PayeeEntityRef.ListID.SetValue(ret.VendorRef.ListID.GetValue)

        Dim s As String = dt(0).Item(34)
        If s <> "" Then
            If QBUtilities.IsListID(s) Then credit.APAccountRef.ListID.SetValue(s) Else credit.APAccountRef.FullName.SetValue(s)
        End If

        credit.TxnDate.SetValue(ret.TxnDate.GetValue)

        s = dt(0).Item(33)
        If s <> "" Then
            If QBUtilities.IsListID(s) Then credit.CreditCardAccountRef.ListID.SetValue(s) Else credit.CreditCardAccountRef.FullName.SetValue(s)
        End If

        s = dt(0).Item(35)
        If s <> "" Then credit.RefNumber.SetValue(s)

        s = dt(0).Item(36)
        If s <> "" Then credit.Memo.SetValue(s)

        Dim pay As IAppliedToTxnAdd = credit.AppliedToTxnAddList.Append
        pay.TxnID.SetValue(ret.TxnID.GetValue)
        pay.PaymentAmount.SetValue(ret.AmountDue.GetValue)

        Dim Response As IResponse = Connection.ProcessSingleRequest(Request, "Quickbooks Bill Credit", JobID)
        If Response IsNot Nothing Then
            If Response.Type.GetValue() = 1131 Then
                Dim BillRet As IBillPaymentCreditCardRet = TryCast(Response.Detail, IBillPaymentCreditCardRet)
                LogHelper.Log("Bill Credit added to vendor " & BillRet.PayeeEntityRef.FullName.GetValue, "QuickBooks Bill Credit", JobID, TraceEventType.Information)
            Else
                Throw New ApplicationException("QB Bill Credit was not added." & vbNewLine & "Status Code:" & Response.StatusCode & vbNewLine & "Message:" & Response.StatusMessage)
            End If
        Else
            Throw New ApplicationException("QB Bill Credit: No response was received back from QuickBooks.")
        End If
    End Function

    ''' <summary>
    ''' An empty table fails. Otherwise every row needs a vendor in column 9 and at least one of
    ''' item (44) or expense account (37). For example, a row with a vendor and only an expense
    ''' account passes, while one row with a vendor but neither line column rejects the whole table.
    ''' The scan stops at the first failing row.
    ''' </summary>
    Private Shared Function ValidateTable(dt As DataTable) As Boolean
        If dt.Rows.Count = 0 Then Return False

        Dim mandatoryOK As Boolean = True
        For Each r As DataRow In dt.Rows
            ' Or and And here do not short-circuit, so all three columns are compared for each
            ' row.
            If r.Item(9) = "" Or (r.Item(44) = "" And r.Item(37) = "") Then
                mandatoryOK = False
                Exit For
            End If
        Next

        Return mandatoryOK
    End Function

End Class
