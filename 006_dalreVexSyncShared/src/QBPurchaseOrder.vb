' Maps a flat table of imported purchase-order data onto a QuickBooks purchase-order add request
' and submits it. LoadSchema describes the expected columns by position (9 through 60). AddRecord
' reads those same positions: the header comes from the first row only, and every row becomes one
' order line. ValidateTable gates AddRecord before any request object is built. Failures surface
' as ApplicationException rather than through a returned status. On success, the record is logged
' and counted on the JobResult the caller passes in.
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Model

''' <summary>
''' Stateless holder of shared members; all state lives in the QBConnection, DataTable and JobResult
''' the caller passes in.
''' </summary>
Public Class QBPurchaseOrder
#Region "Column Definitions"

    ''' <summary>
    ''' Loads the schema into the SchemaDataSet specified.
    ''' </summary>
    Public Shared Sub LoadSchema(ByVal dt As SchemaDataSet)
        ' Clearing first keeps repeated calls from appending a second copy of every schema row.
        ' The fourth argument of each row is the column position that AddRecord reads, so
        ' renumbering here without changing AddRecord would shift every field.
        dt.Clear()
        'Header
        dt.Schema.AddSchemaRow("", 0, False, 9, False, "Vendor ‡*", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 10, False, "Class ‡", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 11, False, "Ship To ‡", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 12, False, "Inventory Site ‡", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 13, False, "Template ‡", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 14, False, "Date", SchemaHelper.DataTypes.dateandtime)
        dt.Schema.AddSchemaRow("", 0, False, 15, False, "PO Number", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 16, False, "Vendor Address 1", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 17, False, "Vendor Address 2", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 18, False, "Vendor Address 3", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 19, False, "Vendor Address 4", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 20, False, "Vendor City", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 21, False, "Vendor State", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 22, False, "Vendor Zip", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 23, False, "Vendor Country", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 24, False, "Vendor Address Note", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 25, False, "Ship Address 1", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 26, False, "Ship Address 2", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 27, False, "Ship Address 3", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 28, False, "Ship Address 4", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 29, False, "Ship City", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 30, False, "Ship State", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 31, False, "Ship Zip", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 32, False, "Ship Country", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 33, False, "Ship Address Note", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 34, False, "Terms ‡", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 35, False, "Due Date", SchemaHelper.DataTypes.dateandtime)
        dt.Schema.AddSchemaRow("", 0, False, 36, False, "Expected Date", SchemaHelper.DataTypes.dateandtime)
        dt.Schema.AddSchemaRow("", 0, False, 37, False, "Ship Method ‡", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 38, False, "FOB", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 39, False, "Memo", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 40, False, "Vendor Message", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 41, False, "Print", SchemaHelper.DataTypes.bit)
        dt.Schema.AddSchemaRow("", 0, False, 42, False, "Email", SchemaHelper.DataTypes.bit)
        dt.Schema.AddSchemaRow("", 0, False, 43, False, "Other 1", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 44, False, "Other 2", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 45, False, "Exchange Rate", SchemaHelper.DataTypes.float)

        'Lines
        dt.Schema.AddSchemaRow("", 0, False, 46, False, "Line: Item ‡*", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 47, False, "Line: Manufacturer Part Number", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 48, False, "Line: Description", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 49, False, "Line: Quantity", SchemaHelper.DataTypes.float)
        dt.Schema.AddSchemaRow("", 0, False, 50, False, "Line: Unit Of Measure", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 51, False, "Line: Rate", SchemaHelper.DataTypes.float)
        dt.Schema.AddSchemaRow("", 0, False, 52, False, "Line: Class ‡", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 53, False, "Line: Inventory Site Location ‡", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 54, False, "Line: Customer ‡", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 55, False, "Line: Service Date", SchemaHelper.DataTypes.dateandtime)
        dt.Schema.AddSchemaRow("", 0, False, 56, False, "Line: Sales Tax Code ‡", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 57, False, "Line: Override Account ‡", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 58, False, "Line: Other 1", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 59, False, "Line: Other 2", SchemaHelper.DataTypes.text)
        ' Although it is listed after the line columns, Comment is read only from the first row.
        ' It becomes one extra description-only line appended after all item lines.
        dt.Schema.AddSchemaRow("", 0, False, 60, False, "Comment", SchemaHelper.DataTypes.text)
    End Sub

#End Region

    ''' <summary>
    ''' Adds records to QuickBooks.
    ''' </summary>
    Public Shared Function AddRecord(ByRef Connection As QBConnection, ByVal dt As DataTable, ByVal JobID As Guid, ByRef JobResult As JobResult) As Boolean
        ' Never assigned, so the function returns the Boolean default. Callers learn of failure
        ' only through the exceptions thrown below.
        Dim FinalResult As Boolean
        ' Checks run in order: connection, then table validity. Each failure throws a distinct
        ' ApplicationException, so nothing is sent to QuickBooks unless both checks pass.
        If Connection.IsConnected Then
            If ValidateTable(dt) Then
                Dim reqMsgSet As QBFC13Lib.IMsgSetRequest = Connection.GetMsgSetRequest
                ' The message set comes from the connection, so it is cleared first. This way the
                ' request carries only the single purchase-order add appended next.
                reqMsgSet.ClearRequests()
                Dim pur As QBFC13Lib.IPurchaseOrderAdd = reqMsgSet.AppendPurchaseOrderAddRq
                'Define Everything
                Dim s As String = CType(dt.Rows(0)(9), String)
                If QBUtilities.IsListID(s) Then
                    pur.VendorRef.ListID.SetValue(s)
                Else
                    pur.VendorRef.FullName.SetValue(s)
                End If
                s = CType(dt.Rows(0)(10), String)
                If s <> "" Then
                    If QBUtilities.IsListID(s) Then
                        pur.ClassRef.ListID.SetValue(s)
                    Else
                        pur.ClassRef.FullName.SetValue(s)
                    End If
                End If
                ' Ship To and Inventory Site share one either/or slot on the request. A non-empty
                ' Ship To wins, and column 12 is read only when column 11 is blank, so filling
                ' both silently drops the inventory site.
                s = CType(dt.Rows(0)(11), String)
                If s <> "" Then
                    If QBUtilities.IsListID(s) Then
                        pur.ORInventorySiteORShipToEntity.ShipToEntityRef.ListID.SetValue(s)
                    Else
                        pur.ORInventorySiteORShipToEntity.ShipToEntityRef.FullName.SetValue(s)
                    End If
                Else
                    s = CType(dt.Rows(0)(12), String)
                    If s <> "" Then
                        If QBUtilities.IsListID(s) Then
                            pur.ORInventorySiteORShipToEntity.InventorySiteRef.ListID.SetValue(s)
                        Else
                            pur.ORInventorySiteORShipToEntity.InventorySiteRef.FullName.SetValue(s)
                        End If
                    End If
                End If
                s = CType(dt.Rows(0)(13), String)
                If s <> "" Then
                    If QBUtilities.IsListID(s) Then
                        pur.TemplateRef.ListID.SetValue(s)
                    Else
                        pur.TemplateRef.FullName.SetValue(s)
                    End If
                End If
                s = CType(dt.Rows(0)(14), String)
                Dim dvalue As DateTime
                ' Dates that fail DateTime.TryParse are skipped without error, and the field stays
                ' unset. The same dvalue variable is reused for the due and expected dates, which
                ' is harmless because it is written only on a successful parse.
                If s <> "" Then If DateTime.TryParse(s, dvalue) Then pur.TxnDate.SetValue(dvalue)
                ' Left keeps at most 11 characters and returns shorter strings unchanged. For
                ' example, "PO-2024-000123" (14 characters) is sent as "PO-2024-000".
                s = CType(dt.Rows(0)(15), String)
                'QB character limit 11
                If s <> "" Then pur.RefNumber.SetValue(Left(s, 11))
                s = CType(dt.Rows(0)(16), String)
                'QB character limit 41
                If s <> "" Then pur.VendorAddress.Addr1.SetValue(Left(s, 41))
                s = CType(dt.Rows(0)(17), String)
                'QB character limit 41
                If s <> "" Then pur.VendorAddress.Addr2.SetValue(Left(s, 41))
                s = CType(dt.Rows(0)(18), String)
                'QB character limit 41
                If s <> "" Then pur.VendorAddress.Addr3.SetValue(Left(s, 41))
                s = CType(dt.Rows(0)(19), String)
                'QB character limit 41
                If s <> "" Then pur.VendorAddress.Addr4.SetValue(Left(s, 41))
                s = CType(dt.Rows(0)(20), String)
                'QB character limit 31
                If s <> "" Then pur.VendorAddress.City.SetValue(Left(s, 31))
                s = CType(dt.Rows(0)(21), String)
                'QB character limit 21
                If s <> "" Then pur.VendorAddress.State.SetValue(Left(s, 21))
                s = CType(dt.Rows(0)(22), String)
                'QB character limit 13
                If s <> "" Then pur.VendorAddress.PostalCode.SetValue(Left(s, 13))
                s = CType(dt.Rows(0)(23), String)
                'QB character limit 31
                If s <> "" Then pur.VendorAddress.Country.SetValue(Left(s, 31))
                s = CType(dt.Rows(0)(24), String)
                'QB character limit 41
                If s <> "" Then pur.VendorAddress.Note.SetValue(Left(s, 41))
                s = CType(dt.Rows(0)(25), String)
                'QB character limit 41
                If s <> "" Then pur.ShipAddress.Addr1.SetValue(Left(s, 41))
                s = CType(dt.Rows(0)(26), String)
                'QB character limit 41
                If s <> "" Then pur.ShipAddress.Addr2.SetValue(Left(s, 41))
                s = CType(dt.Rows(0)(27), String)
                'QB character limit 41
                If s <> "" Then pur.ShipAddress.Addr3.SetValue(Left(s, 41))
                s = CType(dt.Rows(0)(28), String)
                'QB character limit 41
                If s <> "" Then pur.ShipAddress.Addr4.SetValue(Left(s, 41))
                s = CType(dt.Rows(0)(29), String)
                'QB character limit 31
                If s <> "" Then pur.ShipAddress.City.SetValue(Left(s, 31))
                s = CType(dt.Rows(0)(30), String)
                'QB character limit 21
                If s <> "" Then pur.ShipAddress.State.SetValue(Left(s, 21))
                s = CType(dt.Rows(0)(31), String)
                'QB character limit 13
                If s <> "" Then pur.ShipAddress.PostalCode.SetValue(Left(s, 13))
                s = CType(dt.Rows(0)(32), String)
                'QB character limit 31
                If s <> "" Then pur.ShipAddress.Country.SetValue(Left(s, 31))
                s = CType(dt.Rows(0)(33), String)
                'QB character limit 41
                If s <> "" Then pur.ShipAddress.Note.SetValue(Left(s, 41))
                s = CType(dt.Rows(0)(34), String)
                If s <> "" Then
                    If QBUtilities.IsListID(s) Then
                        pur.TermsRef.ListID.SetValue(s)
                    Else
                        pur.TermsRef.FullName.SetValue(s)
                    End If
                End If
                s = CType(dt.Rows(0)(35), String)
                If s <> "" Then If DateTime.TryParse(s, dvalue) Then pur.DueDate.SetValue(dvalue)
                s = CType(dt.Rows(0)(36), String)
                If s <> "" Then If DateTime.TryParse(s, dvalue) Then pur.ExpectedDate.SetValue(dvalue)
                s = CType(dt.Rows(0)(37), String)
                If s <> "" Then
                    If QBUtilities.IsListID(s) Then
                        pur.ShipMethodRef.ListID.SetValue(s)
                    Else
                        pur.ShipMethodRef.FullName.SetValue(s)
                    End If
                End If
                s = CType(dt.Rows(0)(38), String)
                ' Every text field is cut with Left to a fixed length before being set. Values
                ' longer than that length lose their tail silently instead of causing an error.
                If s <> "" Then pur.FOB.SetValue(Left(s, 13))
                s = CType(dt.Rows(0)(39), String)
                If s <> "" Then pur.Memo.SetValue(Left(s, 4095))
                s = CType(dt.Rows(0)(40), String)
                If s <> "" Then pur.VendorMsg.SetValue(Left(s, 99))
                s = CType(dt.Rows(0)(41), String)
                Dim bvalue As Boolean
                If s <> "" Then
                    ' The cell text is first passed through QBUtilities.ParseBoolean. Only a
                    ' result that Boolean.TryParse accepts ("True" or "False" in any case) sets
                    ' the flag; any other result leaves IsToBePrinted unset.
                    s = QBUtilities.ParseBoolean(s)
                    If Boolean.TryParse(s, bvalue) Then pur.IsToBePrinted.SetValue(bvalue)
                End If
                s = CType(dt.Rows(0)(42), String)
                If s <> "" Then
                    s = QBUtilities.ParseBoolean(s)
                    If Boolean.TryParse(s, bvalue) Then pur.IsToBeEmailed.SetValue(bvalue)
                End If
                s = CType(dt.Rows(0)(43), String)
                If s <> "" Then pur.Other1.SetValue(Left(s, 25))
                s = CType(dt.Rows(0)(44), String)
                If s <> "" Then pur.Other2.SetValue(Left(s, 29))
                Dim fvalue As Double
                ' The rate is parsed as a Double and then narrowed to Single for the request, so
                ' digits beyond single precision are lost. Unparseable text leaves the exchange
                ' rate unset.
                s = CType(dt.Rows(0)(45), String)
                If s <> "" Then
                    If Double.TryParse(s, fvalue) Then pur.ExchangeRate.SetValue(CType(fvalue, Single))
                End If
                'Lines
                For Each row As DataRow In dt.Rows
                    ' A new line is appended for every row, including the first, so the header row
                    ' is also the first order line.
                    Dim pl As QBFC13Lib.IPurchaseOrderLineAdd = pur.ORPurchaseOrderLineAddList.Append.PurchaseOrderLineAdd
                    s = CType(row(46), String)
                    ' The comparison is case-insensitive, so "Comment", "COMMENT" and an empty
                    ' item all produce a description-only line. That line takes its text from
                    ' column 48, and the item, quantity and amount are explicitly cleared so no
                    ' item reference is sent.
                    If s.ToLower = "comment" Or s = "" Then
                        s = CType(row(48), String)
                        pl.ItemRef.ListID.Unset()
                        pl.ItemRef.FullName.Unset()
                        pl.Quantity.Unset()
                        pl.Amount.Unset()
                        pl.Desc.SetValue(Left(s, 4096))
                    Else
                        Dim islist As Boolean = QBUtilities.IsListID(s)
                        ' The item is looked up in QuickBooks before the line is filled, because
                        ' its returned type decides which of quantity and rate are sent below. The
                        ' islist flag tells the lookup whether s is a ListID or a full name.
                        Dim itemret As QBFC13Lib.IORItemRet = InQB.GetItem(JobID, Connection, s, islist)
                        If islist Then
                            pl.ItemRef.ListID.SetValue(s)
                        Else
                            pl.ItemRef.FullName.SetValue(s)
                        End If
                        s = CType(row(47), String)
                        If s <> "" Then pl.ManufacturerPartNumber.SetValue(Left(s, 31))
                        s = CType(row(48), String)
                        If s <> "" Then pl.Desc.SetValue(Left(s, 4095))
                        ' Subtotal and discount items get no quantity; every other item type gets
                        ' column 49 when it parses as a Double. With the rate rule below, a
                        ' subtotal line carries neither quantity nor rate, and a discount line
                        ' carries only a rate.
                        Select Case itemret.ortype
                            Case QBFC13Lib.ENORItemRet.orirItemSubtotalRet
                            Case QBFC13Lib.ENORItemRet.orirItemDiscountRet
                            Case Else
                                s = CType(row(49), String)
                                If Not s = "" Then
                                    Dim fq As Double
                                    If Double.TryParse(s, fq) Then pl.Quantity.SetValue(fq)
                                End If
                        End Select
                        s = CType(row(50), String)
                        If s <> "" Then pl.UnitOfMeasure.SetValue(s)
                        ' Only subtotal items skip the rate. Column 51 is otherwise sent when it
                        ' parses, so a discount line's value travels in Rate.
                        Select Case itemret.ortype
                            Case QBFC13Lib.ENORItemRet.orirItemSubtotalRet
                            Case Else
                                s = CType(row(51), String)
                                If Not s = "" Then
                                    Dim dollar As Double
                                    If Double.TryParse(s, dollar) Then pl.Rate.SetValue(dollar)
                                End If
                        End Select
                        s = CType(row(52), String)
                        If s <> "" Then
                            If QBUtilities.IsListID(s) Then
                                pl.ClassRef.ListID.SetValue(s)
                            Else
                                pl.ClassRef.FullName.SetValue(s)
                            End If
                        End If
                        ' Line-level class, site location, customer, tax code and override account
                        ' follow the same ListID-or-FullName rule as the header references. Each
                        ' one is omitted when its cell is blank.
                        s = CType(row(53), String)
                        If s <> "" Then
                            If QBUtilities.IsListID(s) Then
                                pl.InventorySiteLocationRef.ListID.SetValue(s)
                            Else
                                pl.InventorySiteLocationRef.FullName.SetValue(s)
                            End If
                        End If
                        s = CType(row(54), String)
                        If s <> "" Then
                            If QBUtilities.IsListID(s) Then
                                pl.CustomerRef.ListID.SetValue(s)
                            Else
                                pl.CustomerRef.FullName.SetValue(s)
                            End If
                        End If
                        s = CType(row(55), String)
                        If s <> "" Then
                            Dim idate As DateTime
                            If DateTime.TryParse(s, idate) Then pl.ServiceDate.SetValue(idate)
                        End If
                        s = CType(row(56), String)
                        If s <> "" Then
                            If QBUtilities.IsListID(s) Then
                                pl.SalesTaxCodeRef.ListID.SetValue(s)
                            Else
                                pl.SalesTaxCodeRef.FullName.SetValue(s)
                            End If
                        End If
                        s = CType(row(57), String)
                        If s <> "" Then
                            If QBUtilities.IsListID(s) Then
                                pl.OverrideItemAccountRef.ListID.SetValue(s)
                            Else
                                pl.OverrideItemAccountRef.FullName.SetValue(s)
                            End If
                        End If
                        s = CType(row(58), String)
                        If s <> "" Then pl.Other1.SetValue(Left(s, 29))
                        s = CType(row(59), String)
                        If s <> "" Then pl.Other2.SetValue(Left(s, 29))
                    End If
                Next
                'Comment
                s = CType(dt.Rows(0)(60), String)
                ' This closing note line is added only when the first row has text in column 60.
                ' It is built the same way as an in-table comment row, with no item, quantity or
                ' amount.
                If s <> "" Then
                    Dim pl As QBFC13Lib.IPurchaseOrderLineAdd = pur.ORPurchaseOrderLineAddList.Append.PurchaseOrderLineAdd
                    pl.ItemRef.ListID.Unset()
                    pl.ItemRef.FullName.Unset()
                    pl.Quantity.Unset()
                    pl.Amount.Unset()
                    pl.Desc.SetValue(Left(s, 4095))
                End If

                ' The whole order, header plus every line, goes out in this one call. The label
                ' and JobID are passed along with the request.
                Dim responseMsgSet As QBFC13Lib.IResponse = Connection.ProcessSingleRequest(reqMsgSet, "Quickbooks Purchase Order", JobID)
                If responseMsgSet IsNot Nothing Then
                    ' Any other response type falls through to the exception below, which carries
                    ' the status code and message QuickBooks returned.
                    If responseMsgSet.Type.GetValue() = 1096 Then 'Purchase Order Add Rs
                        Dim pur_ret As QBFC13Lib.IPurchaseOrderRet = TryCast(responseMsgSet.Detail, QBFC13Lib.IPurchaseOrderRet)
                        ' The log entry pairs the first row's column 0 value with the reference
                        ' number QuickBooks assigned. The export count on JobResult rises by one
                        ' per order, not per line.
                        LogHelper.Log(dt.Rows(0)(0) & " -> Purchase Order " & pur_ret.RefNumber.GetValue() & " added.", "QuickBooks Purchase Order", JobID)
                        JobResult.IncrementRecordExport()
                    Else
                        Throw New ApplicationException("QB Purchase Order was not added." & vbCrLf & "Status Code:" & responseMsgSet.StatusCode & vbCrLf & "Message:" & responseMsgSet.StatusMessage)
                    End If
                Else
                    Throw New ApplicationException("QB Purchase Order: No response was received back from QuickBooks.")
                End If
            Else
                ' Raised when ValidateTable fails. Its three rejection cases are an empty table, a
                ' row with no vendor, or a row with neither item nor description.
                Throw New ApplicationException("QB Purchase Order: At least one required field is empty, or the export format is incorrect.")
            End If
        Else
            Throw New ApplicationException("QuickBooks is not connected.")
        End If
        Return FinalResult
    End Function

    ''' <summary>
    ''' Returns a bool based on whether or not all required fields are empty.
    ''' </summary>
    Private Shared Function ValidateTable(ByVal dt As DataTable) As Boolean
        ' An empty table is rejected up front. This matters because AddRecord reads dt.Rows(0)
        ' unconditionally for the header.
        If dt.Rows.Count = 0 Then
            Return False
        Else
            For Each row As DataRow In dt.Rows
                ' Vendor is checked on every row even though AddRecord reads it only from the
                ' first. A single row with a blank column 9 therefore rejects the whole table.
                If row(9) = "" Then Return False
                ' A row passes when at least one of item or description has text. A row with only
                ' a description becomes a comment line in AddRecord, which is why both must be
                ' blank to fail.
                If row(46) = "" And row(48) = "" Then Return False
            Next
            Return True
        End If
    End Function
End Class
