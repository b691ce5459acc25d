' Builds and submits one QuickBooks sales receipt from a DataTable whose columns follow the layout
' LoadSchema declares. AddRecord reads header values from the first row and one receipt line from
' every row, then sends the request through the supplied QBConnection and records the outcome on
' the JobResult. Before anything is built, ValidateTable rejects tables that lack a customer or
' whose rows have neither item nor description. For each non-comment line AddRecord asks
' InQB.GetItem for the item's kind, which decides whether quantity, rate, amount and site fields
' are sent.
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Utilities
Imports QBFC13Lib

Public Class QBSalesReceipt
#Region "Schema"
    ''' <summary>
    ''' Fills the schema set with one row per exportable column. The fourth argument, 9 through 58,
    ''' is the column position AddRecord later reads; for example, the "Line: Item" entry at 45 is
    ''' the value tested for comment lines. Changing a position here without changing AddRecord
    ''' makes the two disagree.
    ''' </summary>
    Public Shared Sub LoadSchema(ByVal dt As SchemaDataSet)
        ' Clearing first means repeated calls rebuild the same 50 entries instead of appending
        ' duplicates.
        dt.Clear()

        dt.Schema.AddSchemaRow("", 0, False, 9, False, "Customer ‡*", 4)
        dt.Schema.AddSchemaRow("", 0, False, 10, False, "Class ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 11, False, "Template ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 12, False, "Sales Rep ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 13, False, "Ship Via ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 14, False, "Tax ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 15, False, "Customer Tax ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 16, False, "Message ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 17, False, "Sale Number", 4)
        dt.Schema.AddSchemaRow("", 0, False, 18, False, "Date", 3)
        dt.Schema.AddSchemaRow("", 0, False, 19, False, "Memo", 4)
        dt.Schema.AddSchemaRow("", 0, False, 20, False, "Bill Address 1", 4)
        dt.Schema.AddSchemaRow("", 0, False, 21, False, "Bill Address 2", 4)
        dt.Schema.AddSchemaRow("", 0, False, 22, False, "Bill Address 3", 4)
        dt.Schema.AddSchemaRow("", 0, False, 23, False, "Bill Address 4", 4)
        dt.Schema.AddSchemaRow("", 0, False, 24, False, "Bill City", 4)
        dt.Schema.AddSchemaRow("", 0, False, 25, False, "Bill State", 4)
        dt.Schema.AddSchemaRow("", 0, False, 26, False, "Bill Zip", 4)
        dt.Schema.AddSchemaRow("", 0, False, 27, False, "Bill Country", 4)
        dt.Schema.AddSchemaRow("", 0, False, 28, False, "Bill Address Note", 4)
        dt.Schema.AddSchemaRow("", 0, False, 29, False, "Ship Address 1", 4)
        dt.Schema.AddSchemaRow("", 0, False, 30, False, "Ship Address 2", 4)
        dt.Schema.AddSchemaRow("", 0, False, 31, False, "Ship Address 3", 4)
        dt.Schema.AddSchemaRow("", 0, False, 32, False, "Ship Address 4", 4)
        dt.Schema.AddSchemaRow("", 0, False, 33, False, "Ship City", 4)
        dt.Schema.AddSchemaRow("", 0, False, 34, False, "Ship State", 4)
        dt.Schema.AddSchemaRow("", 0, False, 35, False, "Ship Zip", 4)
        dt.Schema.AddSchemaRow("", 0, False, 36, False, "Ship Country", 4)
        dt.Schema.AddSchemaRow("", 0, False, 37, False, "Ship Address Note", 4)
        dt.Schema.AddSchemaRow("", 0, False, 38, False, "Check Number", 4)
        dt.Schema.AddSchemaRow("", 0, False, 39, False, "Payment Method ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 40, False, "Due Date", 3)
        dt.Schema.AddSchemaRow("", 0, False, 41, False, "FOB", 4)
        dt.Schema.AddSchemaRow("", 0, False, 42, False, "Other", 4)
        dt.Schema.AddSchemaRow("", 0, False, 43, False, "To Be Printed", 0)
        dt.Schema.AddSchemaRow("", 0, False, 44, False, "To Be Emailed", 0)
        dt.Schema.AddSchemaRow("", 0, False, 45, False, "Line: Item ‡*", 4)
        dt.Schema.AddSchemaRow("", 0, False, 46, False, "Line: Description", 4)
        dt.Schema.AddSchemaRow("", 0, False, 47, False, "Line: Quantity", 2)
        dt.Schema.AddSchemaRow("", 0, False, 48, False, "Line: Unit Of Measure", 4)
        dt.Schema.AddSchemaRow("", 0, False, 49, False, "Line: Rate ‡%", 4)
        dt.Schema.AddSchemaRow("", 0, False, 50, False, "Line: Class ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 51, False, "Line: Other 1", 4)
        dt.Schema.AddSchemaRow("", 0, False, 52, False, "Line: Other 2", 4)
        dt.Schema.AddSchemaRow("", 0, False, 53, False, "Line: Service Date", 3)
        dt.Schema.AddSchemaRow("", 0, False, 54, False, "Line: Amount", 2)
        dt.Schema.AddSchemaRow("", 0, False, 55, False, "Line: Tax ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 56, False, "Comment", 4)
        dt.Schema.AddSchemaRow("", 0, False, 57, False, "Line: Site ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 58, False, "Line: Bin ‡", 4)
    End Sub
#End Region

    ''' <summary>
    ''' Every row of dt contributes a line, but all header fields (customer, addresses, dates, flags
    ''' and the trailing comment) are read from row 0 only, so values in later rows for those
    ''' columns are ignored. Throws on a closed connection, a failed validation, a missing response
    ''' or a non-success response; JobResult is incremented only when the receipt is confirmed.
    ''' </summary>
    Public Shared Sub AddRecord(ByRef Connection As QBConnection, ByVal dt As DataTable, ByVal JobID As Guid, ByRef JobResult As JobResult)
        If Not Connection.IsConnected Then Throw New ApplicationException("QuickBooks is not connected.")
        If Not ValidateTable(dt) Then Throw New ApplicationException("QB Sales Receipt: At least one required field is empty, or the export format is incorrect.")

        ' ClearRequests drops any requests left on the connection's message set, so this call
        ' submits only the single add built below.
        Dim msgRequest As IMsgSetRequest = Connection.GetMsgSetRequest()
        msgRequest.ClearRequests()

        Dim rq As ISalesReceiptAdd = msgRequest.AppendSalesReceiptAddRq
        Dim val As String

        ' Customer is the one header reference set without an empty check, because ValidateTable
        ' has already rejected rows with an empty column 9. IsListID decides whether the text goes
        ' into ListID or FullName; the same choice is repeated for every reference field below.
        val = dt(0)(9)
        If QBUtilities.IsListID(val) Then
            rq.CustomerRef.ListID.SetValue(val)
        Else
            rq.CustomerRef.FullName.SetValue(val)
        End If

        val = dt(0)(10)
        If val <> "" Then
            If QBUtilities.IsListID(val) Then
                rq.ClassRef.ListID.SetValue(val)
            Else
                rq.ClassRef.FullName.SetValue(val)
            End If
        End If

        val = dt(0)(11)
        If val <> "" Then
            If QBUtilities.IsListID(val) Then
                rq.TemplateRef.ListID.SetValue(val)
            Else
                rq.TemplateRef.FullName.SetValue(val)
            End If
        End If

        val = dt(0)(12)
        If val <> "" Then
            If QBUtilities.IsListID(val) Then
                rq.SalesRepRef.ListID.SetValue(val)
            Else
                rq.SalesRepRef.FullName.SetValue(val)
            End If
        End If

        val = dt(0)(13)
        If val <> "" Then
            If QBUtilities.IsListID(val) Then
                rq.ShipMethodRef.ListID.SetValue(val)
            Else
                rq.ShipMethodRef.FullName.SetValue(val)
            End If
        End If

        val = dt(0)(14)
        If val <> "" Then
            If QBUtilities.IsListID(val) Then
                rq.ItemSalesTaxRef.ListID.SetValue(val)
            Else
                rq.ItemSalesTaxRef.FullName.SetValue(val)
            End If
        End If

        val = dt(0)(15)
        If val <> "" Then
            If QBUtilities.IsListID(val) Then
                rq.CustomerSalesTaxCodeRef.ListID.SetValue(val)
            Else
                rq.CustomerSalesTaxCodeRef.FullName.SetValue(val)
            End If
        End If

        val = dt(0)(16)
        If val <> "" Then
            If QBUtilities.IsListID(val) Then
                rq.CustomerMsgRef.ListID.SetValue(val)
            Else
                rq.CustomerMsgRef.FullName.SetValue(val)
            End If
        End If

        ' Text fields are cut with Left to a fixed maximum; a 14-character sale number such as
        ' "ABCDEFGHIJKLMN" is sent as "ABCDEFGHIJK", while shorter values pass unchanged.
        val = dt(0)(17)
        If val <> "" Then rq.RefNumber.SetValue(Left(val, 11))

        val = dt(0)(18)
        Dim tempDate As Date
        ' Dates that fail Date.TryParse are skipped silently rather than raising, so a malformed
        ' date just leaves the field unset; tempDate is reused for the due and service dates.
        If val <> "" AndAlso Date.TryParse(val, tempDate) Then rq.TxnDate.SetValue(tempDate)

        val = dt(0)(19)
        If val <> "" Then rq.Memo.SetValue(Left(val, 4095))

        val = dt(0)(20)
        If val <> "" Then rq.BillAddress.Addr1.SetValue(Left(val, 41))

        val = dt(0)(21)
        If val <> "" Then rq.BillAddress.Addr2.SetValue(Left(val, 41))

        val = dt(0)(22)
        If val <> "" Then rq.BillAddress.Addr3.SetValue(Left(val, 41))

        val = dt(0)(23)
        If val <> "" Then rq.BillAddress.Addr4.SetValue(Left(val, 41))

        val = dt(0)(24)
        If val <> "" Then rq.BillAddress.City.SetValue(Left(val, 31))

        val = dt(0)(25)
        If val <> "" Then rq.BillAddress.State.SetValue(Left(val, 21))

        val = dt(0)(26)
        If val <> "" Then rq.BillAddress.PostalCode.SetValue(Left(val, 13))

        val = dt(0)(27)
        If val <> "" Then rq.BillAddress.Country.SetValue(Left(val, 31))

        val = dt(0)(28)
        If val <> "" Then rq.BillAddress.Note.SetValue(Left(val, 41))

        val = dt(0)(29)
        If val <> "" Then rq.ShipAddress.Addr1.SetValue(Left(val, 41))

        val = dt(0)(30)
        If val <> "" Then rq.ShipAddress.Addr2.SetValue(Left(val, 41))

        val = dt(0)(31)
        If val <> "" Then rq.ShipAddress.Addr3.SetValue(Left(val, 41))

        val = dt(0)(32)
        If val <> "" Then rq.ShipAddress.Addr4.SetValue(Left(val, 41))

        val = dt(0)(33)
        If val <> "" Then rq.ShipAddress.City.SetValue(Left(val, 31))

        val = dt(0)(34)
        If val <> "" Then rq.ShipAddress.State.SetValue(Left(val, 21))

        val = dt(0)(35)
        If val <> "" Then rq.ShipAddress.PostalCode.SetValue(Left(val, 13))

        val = dt(0)(36)
        If val <> "" Then rq.ShipAddress.Country.SetValue(Left(val, 31))

        val = dt(0)(37)
        If val <> "" Then rq.ShipAddress.Note.SetValue(Left(val, 41))

        val = dt(0)(38)
        If val <> "" Then rq.CheckNumber.SetValue(Left(val, 25))

        val = dt(0)(39)
        If val <> "" Then
            If QBUtilities.IsListID(val) Then
                rq.PaymentMethodRef.ListID.SetValue(val)
            Else
                rq.PaymentMethodRef.FullName.SetValue(val)
            End If
        End If

        val = dt(0)(40)
        If val <> "" AndAlso Date.TryParse(val, tempDate) Then rq.DueDate.SetValue(tempDate)

        val = dt(0)(41)
        If val <> "" Then rq.FOB.SetValue(Left(val, 13))

        val = dt(0)(42)
        If val <> "" Then rq.Other.SetValue(Left(val, 29))

        ' The cell is first normalized by QBUtilities.ParseBoolean and then must pass
        ' Boolean.TryParse; anything that still fails to parse leaves the flag unset.
        val = dt(0)(43)
        If val <> "" Then
            val = QBUtilities.ParseBoolean(val)
            Dim bool As Boolean
            If Boolean.TryParse(val, bool) Then rq.IsToBePrinted.SetValue(bool)
        End If

        val = dt(0)(44)
        If val <> "" Then
            val = QBUtilities.ParseBoolean(val)
            Dim bool As Boolean
            If Boolean.TryParse(val, bool) Then rq.IsToBeEmailed.SetValue(bool)
        End If

        ' Each row appends exactly one receipt line, in row order.
        For Each row As DataRow In dt.Rows
            Dim rqLine As ISalesReceiptLineAdd = rq.ORSalesReceiptLineAddList.Append.SalesReceiptLineAdd

            val = row(45)
            ' A row whose item is empty or reads "comment" in any letter case becomes a
            ' description-only line carrying column 46; ValidateTable guarantees such a row has a
            ' description when the item is empty. The Unset calls keep item, quantity and amount
            ' off this line.
            If val.ToLower = "comment" Or val = "" Then
                val = row(46)
                rqLine.ItemRef.ListID.Unset()
                rqLine.ItemRef.FullName.Unset()
                rqLine.Quantity.Unset()
                rqLine.Amount.Unset()
                rqLine.Desc.SetValue(Left(val, 4095))
            Else
                Dim isListID As Boolean = QBUtilities.IsListID(val)
                ' A lookup is made for every item line before the request is sent; its ortype
                ' selects which of the optional line fields below are applied.
                Dim result As IORItemRet = InQB.GetItem(JobID, Connection, val, isListID)
                If isListID Then
                    rqLine.ItemRef.ListID.SetValue(val)
                Else
                    rqLine.ItemRef.FullName.SetValue(val)
                End If

                Dim dVal As Double

                ' Subtotal and discount items get no quantity; every other kind takes column 47
                ' when it parses as a Double.
                Select Case result.ortype
                    Case ENORItemRet.orirItemSubtotalRet, ENORItemRet.orirItemDiscountRet
                    Case Else
                        val = row(47)
                        If val <> "" AndAlso Double.TryParse(val, dVal) Then rqLine.Quantity.SetValue(dVal)
                End Select

                val = row(46)
                If val <> "" Then rqLine.Desc.SetValue(Left(val, 4095))

                val = row(48)
                If val <> "" Then rqLine.UnitOfMeasure.SetValue(val)

                ' Rate is skipped for subtotal items. Otherwise column 49 is tried in order as a
                ' list ID, a percentage, a plain number, and finally as a price level name; for
                ' example "Wholesale" fails the number parse and is sent as
                ' PriceLevelRef.FullName, while "12.5" goes to Rate.
                Select Case result.ortype
                    Case ENORItemRet.orirItemSubtotalRet
                    Case Else
                        val = row(49)
                        If val <> "" Then
                            If QBUtilities.IsListID(val) Then
                                rqLine.ORRatePriceLevel.PriceLevelRef.ListID.SetValue(val)
                            ElseIf QBUtilities.IsPercentage(val) Then
                                If Double.TryParse(val, dVal) Then rqLine.ORRatePriceLevel.RatePercent.SetValue(dVal)
                            Else
                                val = SharedTransformer.RemoveCurrencySymbols(val)
                                If Double.TryParse(val, dVal) Then
                                    rqLine.ORRatePriceLevel.Rate.SetValue(dVal)
                                Else
                                    ' row(49) is used here instead of val, so the price level name
                                    ' keeps the text as it was before RemoveCurrencySymbols.
                                    rqLine.ORRatePriceLevel.PriceLevelRef.FullName.SetValue(row(49))
                                End If
                            End If
                        End If
                End Select

                val = row(50)
                If val <> "" Then
                    If QBUtilities.IsListID(val) Then
                        rqLine.ClassRef.ListID.SetValue(val)
                    Else
                        rqLine.ClassRef.FullName.SetValue(val)
                    End If
                End If

                val = row(51)
                If val <> "" Then rqLine.Other1.SetValue(Left(val, 29))

                val = row(52)
                If val <> "" Then rqLine.Other2.SetValue(Left(val, 29))

                val = row(53)
                If val <> "" AndAlso Date.TryParse(val, tempDate) Then rqLine.ServiceDate.SetValue(tempDate)

                ' Subtotal lines send no amount; other kinds send column 54 when it parses as a
                ' Double.
                Select Case result.ortype
                    Case ENORItemRet.orirItemSubtotalRet
                    Case Else
                        val = row(54)
                        If val <> "" AndAlso Double.TryParse(val, dVal) Then rqLine.Amount.SetValue(dVal)
                End Select

                val = row(55)
                If val <> "" Then
                    If QBUtilities.IsListID(val) Then
                        rqLine.SalesTaxCodeRef.ListID.SetValue(val)
                    Else
                        rqLine.SalesTaxCodeRef.FullName.SetValue(val)
                    End If
                End If

                ' Site and bin are sent only for inventory and inventory assembly items, and only
                ' by full name; for other kinds columns 57 and 58 are ignored.
                Select Case result.ortype
                    Case ENORItemRet.orirItemInventoryRet, ENORItemRet.orirItemInventoryAssemblyRet
                        val = row(57)
                        If val <> "" Then rqLine.InventorySiteRef.FullName.SetValue(val)

                        val = row(58)
                        If val <> "" Then rqLine.InventorySiteLocationRef.FullName.SetValue(val)
                End Select
            End If
        Next

        ' Column 56 of the first row, when present, becomes one extra description-only line
        ' appended after all item lines.
        val = dt(0)(56)
        If val <> "" Then
            Dim rqLine As ISalesReceiptLineAdd = rq.ORSalesReceiptLineAddList.Append.SalesReceiptLineAdd
            rqLine.ItemRef.ListID.Unset()
            rqLine.ItemRef.FullName.Unset()
            rqLine.Quantity.Unset()
            rqLine.Amount.Unset()
            rqLine.Desc.SetValue(Left(val, 4095))
        End If

        ' A Nothing response and a response whose type value is not 1043 both end in an exception,
        ' the latter carrying the returned status code and message.
        Dim rs As IResponse = Connection.ProcessSingleRequest(msgRequest, "Quickbooks Sales Receipt", JobID)
        If rs IsNot Nothing Then
            If rs.Type.GetValue = 1043 Then
                Dim rsSR As ISalesReceiptRet = TryCast(rs.Detail, ISalesReceiptRet)
                ' The log line prefixes the first row's column 0 value to the reference number
                ' read from the returned receipt.
                LogHelper.Log(dt(0)(0) & " -> Sales Receipt " & rsSR.RefNumber.GetValue & " added.", "QuickBooks Sales Receipt", JobID)
                JobResult.IncrementRecordExport()
            Else
                Throw New ApplicationException("QB Sales receipt was not added." & vbNewLine & "Status Code:" & rs.StatusCode & vbNewLine & "Message:" & rs.StatusMessage)
            End If
        Else
            Throw New ApplicationException("QB Sales Receipt: No response was received back from QuickBooks.")
        End If
    End Sub

    ''' <summary>
    ''' Returns False for an empty table, for any row with an empty customer column, and for any row
    ''' where item and description are both empty; otherwise True.
    ''' </summary>
    Private Shared Function ValidateTable(ByVal dt As DataTable) As Boolean
        If dt.Rows.Count = 0 Then Return False

        For Each row As DataRow In dt.Rows
            If row(9) = "" Then Return False
            ' Both columns are checked on every row, not just the first, because each row becomes
            ' a line and a line needs either an item or a description.
            If row(45) = "" And row(46) = "" Then Return False
        Next

        Return True
    End Function
End Class
