' Builds one QuickBooks sales order from a DataTable and sends it through the QBFC13 request API.
' LoadSchema lists the columns the table is expected to carry, and the index given for each one is
' the column AddRecord reads. AddRecord checks the connection, then runs ValidateTable, then fills
' the header from the first row only. It adds one order line per row and sends the request as a
' single message. On success it logs the new reference number and bumps the job's export count;
' every failure path throws an ApplicationException.
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Utilities

Public Class QBSalesOrder

#Region " Shared Methods "

  ''' <summary>
  ''' Clears the whole dataset first, so calling this twice does not duplicate schema rows. The
  ''' numeric argument of each row, from 9 to 58, is the column index AddRecord reads for that
  ''' field. If a field is added or moved here, the matching Item(n) lookups in AddRecord and
  ''' ValidateTable must change with it.
  ''' </summary>
  Public Shared Sub LoadSchema(ByVal dt As SchemaDataSet)
    dt.Clear()

    'Sales Orders
    dt.Schema.AddSchemaRow("", 0, False, 9, False, "Customer ‡*", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 10, False, "Class ‡", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 11, False, "Template ‡", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 12, False, "Sales Rep ‡", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 13, False, "Ship Method ‡", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 14, False, "Tax ‡", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 15, False, "Customer Tax ‡", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 16, False, "Terms ‡", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 17, False, "Message ‡", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 18, False, "Sales Order Number", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 19, False, "Date", SchemaDataSet.DATA_TYPE.DATETIME)
    dt.Schema.AddSchemaRow("", 0, False, 20, False, "Memo", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 21, False, "Bill Address 1", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 22, False, "Bill Address 2", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 23, False, "Bill Address 3", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 24, False, "Bill Address 4", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 25, False, "Bill City", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 26, False, "Bill State", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 27, False, "Bill Zip", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 28, False, "Bill Country", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 29, False, "Bill Address Note", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 30, False, "Ship Address 1", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 31, False, "Ship Address 2", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 32, False, "Ship Address 3", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 33, False, "Ship Address 4", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 34, False, "Ship City", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 35, False, "Ship State", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 36, False, "Ship Zip", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 37, False, "Ship Country", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 38, False, "Ship Address Note", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 39, False, "PO Number", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 40, False, "Due Date", SchemaDataSet.DATA_TYPE.DATETIME)
    dt.Schema.AddSchemaRow("", 0, False, 41, False, "FOB", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 42, False, "Other", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 43, False, "To Be Printed", SchemaDataSet.DATA_TYPE.BIT)
    dt.Schema.AddSchemaRow("", 0, False, 44, False, "To Be Emailed", SchemaDataSet.DATA_TYPE.BIT)
    dt.Schema.AddSchemaRow("", 0, False, 45, False, "Line: Item ‡*", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 46, False, "Line: Description", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 47, False, "Line: Qty Ordered", SchemaDataSet.DATA_TYPE.NUMERIC)
    dt.Schema.AddSchemaRow("", 0, False, 48, False, "Line: Unit Of Measure", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 49, False, "Line: Rate ‡%", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 50, False, "Line: Class ‡", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 51, False, "Line: Other 1", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 52, False, "Line: Other 2", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 53, False, "Line: Amount", SchemaDataSet.DATA_TYPE.NUMERIC)
    dt.Schema.AddSchemaRow("", 0, False, 54, False, "Line: Tax ‡", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 55, False, "Comment", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 56, False, "Line: Site ‡", SchemaDataSet.DATA_TYPE.CHAR)
    dt.Schema.AddSchemaRow("", 0, False, 57, False, "Line: Bin ‡", SchemaDataSet.DATA_TYPE.CHAR)
    ' Ship Date is registered last at index 58, but AddRecord reads it right after Date. Placement
    ' here does not matter; only the index number has to match.
    dt.Schema.AddSchemaRow("", 0, False, 58, False, "Ship Date", SchemaDataSet.DATA_TYPE.DATETIME)
  End Sub

  ''' <summary>
  ''' Connection must already be connected and dt must pass ValidateTable, or an
  ''' ApplicationException is thrown before anything is sent. Header fields come from dt(0) only,
  ''' and every row, including the first, becomes one order line. JobResult is incremented once per
  ''' order, however many lines it has.
  ''' </summary>
  Public Shared Function AddRecord(ByRef Connection As QBConnection, _
                                   ByVal dt As DataTable, _
                                   ByVal JobID As Guid, _
                                   ByRef JobResult As JobResult) As Boolean
    If Connection.IsConnected Then
      If ValidateTable(dt) Then
        Dim msg As QBFC13Lib.IMsgSetRequest = Connection.GetMsgSetRequest
        ' Removes any requests already in the message set, so that only this sales-order add is
        ' sent when the set is processed.
        msg.ClearRequests()

        Dim so As QBFC13Lib.ISalesOrderAdd = msg.AppendSalesOrderAddRq
        Dim IsListID As Boolean

        'Required Fields
        Dim value As String = dt(0).Item(9)
        ' Customer is the only header reference that is always sent; ValidateTable has already
        ' rejected an empty value. QBUtilities.IsListID decides whether the text goes to the
        ' ListID or the FullName of the reference, and the same choice is repeated for every
        ' reference below.
        IsListID = QBUtilities.IsListID(value)
        If IsListID Then
          so.CustomerRef.ListID.SetValue(value)
        Else
          so.CustomerRef.FullName.SetValue(value)
        End If

        'Other Fields
        value = dt(0).Item(10)
        ' Empty optional references are skipped entirely, so the field stays unset in the request
        ' rather than being sent as an empty string.
        If value <> "" Then
          IsListID = QBUtilities.IsListID(value)
          If IsListID Then
            so.ClassRef.ListID.SetValue(value)
          Else
            so.ClassRef.FullName.SetValue(value)
          End If
        End If
        value = dt(0).Item(11)
        If value <> "" Then
          IsListID = QBUtilities.IsListID(value)
          If IsListID Then
            so.TemplateRef.ListID.SetValue(value)
          Else
            so.TemplateRef.FullName.SetValue(value)
          End If
        End If
        value = dt(0).Item(12)
        If value <> "" Then
          IsListID = QBUtilities.IsListID(value)
          If IsListID Then
            so.SalesRepRef.ListID.SetValue(value)
          Else
            so.SalesRepRef.FullName.SetValue(value)
          End If
        End If
        value = dt(0).Item(13)
        If value <> "" Then
          IsListID = QBUtilities.IsListID(value)
          If IsListID Then
            so.ShipMethodRef.ListID.SetValue(value)
          Else
            so.ShipMethodRef.FullName.SetValue(value)
          End If
        End If
        value = dt(0).Item(14)
        If value <> "" Then
          IsListID = QBUtilities.IsListID(value)
          If IsListID Then
            so.ItemSalesTaxRef.ListID.SetValue(value)
          Else
            so.ItemSalesTaxRef.FullName.SetValue(value)
          End If
        End If
        value = dt(0).Item(15)
        If value <> "" Then
          IsListID = QBUtilities.IsListID(value)
          If IsListID Then
            so.CustomerSalesTaxCodeRef.ListID.SetValue(value)
          Else
            so.CustomerSalesTaxCodeRef.FullName.SetValue(value)
          End If
        End If
        value = dt(0).Item(16)
        If value <> "" Then
          IsListID = QBUtilities.IsListID(value)
          If IsListID Then
            so.TermsRef.ListID.SetValue(value)
          Else
            so.TermsRef.FullName.SetValue(value)
          End If
        End If
        value = dt(0).Item(17)
        If value <> "" Then
          IsListID = QBUtilities.IsListID(value)
          If IsListID Then
            so.CustomerMsgRef.ListID.SetValue(value)
          Else
            so.CustomerMsgRef.FullName.SetValue(value)
          End If
        End If
        value = dt(0).Item(18)
        ' Left trims text to the field's maximum length and returns shorter text unchanged. For
        ' example, "SO-2024-000123" (14 characters) is sent as "SO-2024-000" (11 characters).
        If value <> "" Then so.RefNumber.SetValue(Left(value, 11))
        Dim dateValue As DateTime
        value = dt(0).Item(19)
        If value <> "" Then
          ' dateValue is shared by Date, Ship Date and Due Date, but each is only written when its
          ' own TryParse succeeds. An unparseable date is silently dropped rather than failing the
          ' order.
          If DateTime.TryParse(value, dateValue) Then so.TxnDate.SetValue(dateValue)
        End If
        value = dt(0).Item(58)
        If value <> "" Then
          If DateTime.TryParse(value, dateValue) Then so.ShipDate.SetValue(dateValue)
        End If
        value = dt(0).Item(20)
        If value <> "" Then so.Memo.SetValue(Left(value, 4095))
        value = dt(0).Item(21)
        ' Bill and ship address parts are truncated to fixed widths: 41 for address lines and
        ' notes, 31 for city and country, 21 for state and 13 for postal code.
        If value <> "" Then so.BillAddress.Addr1.SetValue(Left(value, 41))
        value = dt(0).Item(22)
        If value <> "" Then so.BillAddress.Addr2.SetValue(Left(value, 41))
        value = dt(0).Item(23)
        If value <> "" Then so.BillAddress.Addr3.SetValue(Left(value, 41))
        value = dt(0).Item(24)
        If value <> "" Then so.BillAddress.Addr4.SetValue(Left(value, 41))
        value = dt(0).Item(25)
        If value <> "" Then so.BillAddress.City.SetValue(Left(value, 31))
        value = dt(0).Item(26)
        If value <> "" Then so.BillAddress.State.SetValue(Left(value, 21))
        value = dt(0).Item(27)
        If value <> "" Then so.BillAddress.PostalCode.SetValue(Left(value, 13))
        value = dt(0).Item(28)
        If value <> "" Then so.BillAddress.Country.SetValue(Left(value, 31))
        value = dt(0).Item(29)
        If value <> "" Then so.BillAddress.Note.SetValue(Left(value, 41))

        value = dt(0).Item(30)
        If value <> "" Then so.ShipAddress.Addr1.SetValue(Left(value, 41))
        value = dt(0).Item(31)
        If value <> "" Then so.ShipAddress.Addr2.SetValue(Left(value, 41))
        value = dt(0).Item(32)
        If value <> "" Then so.ShipAddress.Addr3.SetValue(Left(value, 41))
        value = dt(0).Item(33)
        If value <> "" Then so.ShipAddress.Addr4.SetValue(Left(value, 41))
        value = dt(0).Item(34)
        If value <> "" Then so.ShipAddress.City.SetValue(Left(value, 31))
        value = dt(0).Item(35)
        If value <> "" Then so.ShipAddress.State.SetValue(Left(value, 21))
        value = dt(0).Item(36)
        If value <> "" Then so.ShipAddress.PostalCode.SetValue(Left(value, 13))
        value = dt(0).Item(37)
        If value <> "" Then so.ShipAddress.Country.SetValue(Left(value, 31))
        value = dt(0).Item(38)
        If value <> "" Then so.ShipAddress.Note.SetValue(Left(value, 41))
        value = dt(0).Item(39)
        If value <> "" Then so.PONumber.SetValue(Left(value, 25))
        value = dt(0).Item(40)
        If value <> "" Then
          If DateTime.TryParse(value, dateValue) Then so.DueDate.SetValue(dateValue)
        End If
        value = dt(0).Item(41)
        If value <> "" Then so.FOB.SetValue(Left(value, 13))
        value = dt(0).Item(42)
        If value <> "" Then so.Other.SetValue(Left(value, 29))
        value = dt(0).Item(43)
        If value <> "" Then
          Dim BoolValue As Boolean
          ' The cell is normalised by QBUtilities.ParseBoolean first, because Boolean.TryParse
          ' accepts only "True" or "False", ignoring case and surrounding spaces. Any other result
          ' leaves the flag unset.
          value = QBUtilities.ParseBoolean(value)
          If Boolean.TryParse(value, BoolValue) Then so.IsToBePrinted.SetValue(BoolValue)
        End If
        value = dt(0).Item(44)
        If value <> "" Then
          Dim BoolValue As Boolean
          value = QBUtilities.ParseBoolean(value)
          If Boolean.TryParse(value, BoolValue) Then so.IsToBeEmailed.SetValue(BoolValue)
        End If

        ' Header columns on rows after the first are ignored; only each row's line columns (45 to
        ' 57) are used.
        For Each row As DataRow In dt.Rows
          Dim line As QBFC13Lib.ISalesOrderLineAdd = so.ORSalesOrderLineAddList.Append().SalesOrderLineAdd
          value = row.Item(45)
          ' An empty item, or the word "comment" in any case, turns the row into a
          ' description-only line. Item, quantity and amount are explicitly unset on that line and
          ' only column 46 is sent.
          If value.ToLower = "comment" Or value = "" Then
            value = row.Item(46)
            line.ItemRef.ListID.Unset()
            line.ItemRef.FullName.Unset()
            line.Quantity.Unset()
            line.Amount.Unset()
            line.Desc.SetValue(Left(value, 4095))
          Else
            Dim IsListID2 As Boolean = QBUtilities.IsListID(value)
            ' The item is looked up in QuickBooks before the line is filled. The returned item's
            ' ortype decides below whether quantity, rate, amount, site and bin are sent for this
            ' line.
            Dim item As QBFC13Lib.IORItemRet = InQB.GetItem(JobID, Connection, value, IsListID2)
            If IsListID2 Then
              line.ItemRef.ListID.SetValue(value)
            Else
              line.ItemRef.FullName.SetValue(value)
            End If

            ' Other-charge and payment items never get a quantity; for every other item type the
            ' quantity is sent only when it parses as a Double.
            Select Case item.ortype
              Case QBFC13Lib.ENORItemRet.orirItemOtherChargeRet, _
                   QBFC13Lib.ENORItemRet.orirItemPaymentRet
                'do nothing
              Case Else
                value = row.Item(47)
                Dim NumericValue As Double
                If value <> "" Then
                  If Double.TryParse(value, NumericValue) Then line.Quantity.SetValue(NumericValue)
                End If
            End Select
            value = row.Item(46)
            If value <> "" Then line.Desc.SetValue(Left(value, 4095))
            value = row.Item(48)
            If value <> "" Then line.UnitOfMeasure.SetValue(value)
            ' Subtotal items get no rate. For the other types, the rate column is tried in a fixed
            ' order: a ListID becomes a price-level ListID, then a percentage becomes RatePercent,
            ' then a number becomes Rate, and anything else becomes a price-level name.
            Select Case item.ortype
              Case QBFC13Lib.ENORItemRet.orirItemSubtotalRet
                'do nothing
              Case Else
                value = row.Item(49)
                If value <> "" Then
                  'Check for value/percentages
                  If QBUtilities.IsListID(value) Then
                    line.ORRatePriceLevel.PriceLevelRef.ListID.SetValue(value)
                  ElseIf QBUtilities.IsPercentage(value) Then
                    Dim NumericValue As Double
                    ' A value that QBUtilities.IsPercentage accepts still has to parse as a Double
                    ' here. If it doesn't, no rate or price level is set for the line.
                    If Double.TryParse(value, NumericValue) Then line.ORRatePriceLevel.RatePercent.SetValue(NumericValue)
                  Else
                    ' Currency symbols are stripped only for the numeric attempt. If the stripped
                    ' text still does not parse, for example "Wholesale", the original cell text
                    ' is sent as the price-level full name.
                    value = SharedTransformer.RemoveCurrencySymbols(value)
                    Dim NumericValue As Double
                    If Double.TryParse(value, NumericValue) Then
                      line.ORRatePriceLevel.Rate.SetValue(NumericValue)
                    Else
                      line.ORRatePriceLevel.PriceLevelRef.FullName.SetValue(row.Item(49))
                    End If
                  End If
                End If
            End Select
            value = row.Item(50)
            If value <> "" Then
              IsListID2 = QBUtilities.IsListID(value)
              If IsListID2 Then
                line.ClassRef.ListID.SetValue(value)
              Else
                line.ClassRef.FullName.SetValue(value)
              End If
            End If
            value = row.Item(51)
            If value <> "" Then line.Other1.SetValue(Left(value, 29))
            value = row.Item(52)
            If value <> "" Then line.Other2.SetValue(Left(value, 29))
            ' Subtotal items also skip the amount, so both their rate and amount are left unset.
            Select Case item.ortype
              Case QBFC13Lib.ENORItemRet.orirItemSubtotalRet
                'do nothing
              Case Else
                value = row.Item(53)
                Dim NumericValue As Double
                If value <> "" Then
                  If Double.TryParse(value, NumericValue) Then line.Amount.SetValue(NumericValue)
                End If
            End Select
            value = row.Item(54)
            If value <> "" Then
              IsListID2 = QBUtilities.IsListID(value)
              If IsListID2 Then
                line.SalesTaxCodeRef.ListID.SetValue(value)
              Else
                line.SalesTaxCodeRef.FullName.SetValue(value)
              End If
            End If
            ' Site and bin are sent only for inventory and inventory assembly items, and always by
            ' full name, never by ListID. For any other item type, columns 56 and 57 are ignored.
            Select Case item.ortype
              Case QBFC13Lib.ENORItemRet.orirItemInventoryAssemblyRet, _
                   QBFC13Lib.ENORItemRet.orirItemInventoryRet
                value = row.Item(56)
                If value <> "" Then line.InventorySiteRef.FullName.SetValue(value)
                value = row.Item(57)
                If value <> "" Then line.InventorySiteLocationRef.FullName.SetValue(value)
            End Select
          End If
        Next
        ' A non-empty Comment in the first row is appended after all item lines, so it always
        ' appears as the last line of the order. Like the comment rows above, it is a
        ' description-only line.
        value = dt(0).Item(55)
        If value <> "" Then
          Dim line As QBFC13Lib.ISalesOrderLineAdd = so.ORSalesOrderLineAddList.Append().SalesOrderLineAdd
          line.ItemRef.ListID.Unset()
          line.ItemRef.FullName.Unset()
          line.Quantity.Unset()
          line.Amount.Unset()
          line.Desc.SetValue(Left(value, 4095))
        End If


        ' The request is sent once; a Nothing response, or a response of any type other than a
        ' sales-order add, throws with the status code and message.
        Dim Response As QBFC13Lib.IResponse = Connection.ProcessSingleRequest(msg, "Quickbooks Sales Order", JobID)
        If Not Response Is Nothing Then
          If Response.Type.GetValue = QBFC13Lib.ENResponseType.rtSalesOrderAddRs Then
            'If no errors were reported, the total # of added records for the job is incremented.
            Dim ret As QBFC13Lib.ISalesOrderRet = TryCast(Response.Detail, QBFC13Lib.ISalesOrderRet)
            LogHelper.Log(dt(0).Item(0) & " -> Sales Order " & ret.RefNumber.GetValue & " added.", "QuickBooks Sales Order", JobID)
            JobResult.IncrementRecordExport()
          Else
            Throw New ApplicationException("QB Sales Order was not added." & vbCrLf & "Status Code:" & Response.StatusCode & vbCrLf & "Message:" & Response.StatusMessage)
          End If
        Else
          Throw New ApplicationException("QB Sales Order: No response was received back from QuickBooks.")
        End If
      Else
        Throw New ApplicationException("QB Sales Order: At least one required field is empty, or the export format is incorrect.")
      End If
    Else
      Throw New ApplicationException("QuickBooks is not connected.")
    End If
  End Function

  ''' <summary>
  ''' Returns False for an empty table, so AddRecord never builds an order with no lines. Every row,
  ''' not just the first, must carry a customer in column 9, even though AddRecord reads the
  ''' customer from row 0 only.
  ''' </summary>
  Private Shared Function ValidateTable(ByVal dt As DataTable) As Boolean
    'Criteria for Validation

    'Must have at least one record
    If dt.Rows.Count = 0 Then
      Return False
    End If

    For Each row As DataRow In dt.Rows
      '1. Customer Name
      If row.Item(9) = "" Then Return False

      'Check at least one line item
      If row.Item(45) = "" And row.Item(46) = "" Then Return False

    Next
    Return True
  End Function


#End Region


End Class
