' Turns tabular export rows into one QuickBooks estimate through the QBFC request API. LoadSchema
' fills a schema data set with the field list; each field's ordinal matches the column index that
' AddRecord and ValidateTable read. AddRecord needs a live connection and a table that passes
' ValidateTable. It copies header fields from the first row only, builds one estimate line per
' row, appends an optional trailing comment line, and sends everything as a single request. For
' each line, the InQB.GetItem lookup decides which fields apply, and a successful add is written
' to the log and counted in the caller's JobResult.
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Utilities

Public Class QBEstimate

    ''' <summary>
    ''' Rebuilds the estimate field list in the supplied data set. The fourth argument (9 through
    ''' 55) is the column ordinal that AddRecord and ValidateTable index by, so renumbering or
    ''' inserting a field here must be matched in both methods. Fields marked ‡ are the ones
    ''' AddRecord resolves as either a list ID or a full name. The two marked * are columns
    ''' ValidateTable checks, though a line row also passes with only a description.
    ''' </summary>
    Public Shared Sub LoadSchema(ByVal dt As SchemaDataSet)

        ' Clearing first means repeated calls leave one copy of each field rather than duplicates.
        dt.Clear()

        dt.Schema.AddSchemaRow("", 0, False, 9, False, "Customer ‡*", 4)
        dt.Schema.AddSchemaRow("", 0, False, 10, False, "Class ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 11, False, "Template ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 12, False, "Sales Rep ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 13, False, "Tax ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 14, False, "Customer Tax ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 15, False, "Terms ‡", 4)
        ' AddRecord parses this column with Date.TryParse into the transaction date and leaves the
        ' date unset when the text does not parse.
        dt.Schema.AddSchemaRow("", 0, False, 16, False, "Message ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 17, False, "Estimate Number", 4)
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

        dt.Schema.AddSchemaRow("", 0, False, 38, False, "PO Number", 4)
        dt.Schema.AddSchemaRow("", 0, False, 39, False, "Due Date", 3)
        dt.Schema.AddSchemaRow("", 0, False, 40, False, "FOB", 4)
        dt.Schema.AddSchemaRow("", 0, False, 41, False, "Other", 4)
        ' Column 42 and the next one go through QBUtilities.ParseBoolean and then
        ' Boolean.TryParse.
        dt.Schema.AddSchemaRow("", 0, False, 42, False, "Is Active", 0)
        dt.Schema.AddSchemaRow("", 0, False, 43, False, "To Be Emailed", 0)

        dt.Schema.AddSchemaRow("", 0, False, 44, False, "Line: Item ‡*", 4)
        dt.Schema.AddSchemaRow("", 0, False, 45, False, "Line: Description", 4)
        dt.Schema.AddSchemaRow("", 0, False, 46, False, "Line: Qty Ordered", 2)
        dt.Schema.AddSchemaRow("", 0, False, 47, False, "Line: Unit Of Measure", 4)
        ' AddRecord sends column 48 as the line rate, either as a percentage or as a plain amount.
        dt.Schema.AddSchemaRow("", 0, False, 48, False, "Line: Cost %", 4)
        dt.Schema.AddSchemaRow("", 0, False, 49, False, "Line: Markup ‡%", 4)
        dt.Schema.AddSchemaRow("", 0, False, 50, False, "Line: Class ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 51, False, "Line: Other 1", 4)
        dt.Schema.AddSchemaRow("", 0, False, 52, False, "Line: Other 2", 4)
        dt.Schema.AddSchemaRow("", 0, False, 53, False, "Line: Tax ‡", 4)
        ' Read from the first row only; it becomes one extra description line after all item
        ' lines.
        dt.Schema.AddSchemaRow("", 0, False, 54, False, "Comment", 4)
        ' Like rate, this column is not sent for subtotal items.
        dt.Schema.AddSchemaRow("", 0, False, 55, False, "Line: Amount", 2)

    End Sub

    ''' <summary>
    ''' Builds and submits one estimate from every row in dt: header values come from row 0 and each
    ''' row adds one line. It throws ApplicationException in four cases: no connection, failed
    ''' validation, no response, or a response of an unexpected type. On success it logs the
    ''' returned reference number and increments JobResult's export count once for the whole
    ''' estimate.
    ''' </summary>
    Public Shared Function AddRecord(ByRef Connection As QBConnection, ByVal dt As DataTable, ByVal JobID As System.Guid, ByRef JobResult As JobResult) As Boolean

        ' Both checks run before a request set is fetched, so a rejected table never reaches
        ' QuickBooks.
        If Not (Connection.IsConnected) Then Throw New ApplicationException("QuickBooks is not connected.")
        If Not (ValidateTable(dt)) Then Throw New ApplicationException("QB EStimate: At least one required field is empty, or the export format is incorrect.")

        Dim MsgSetRequest As QBFC13Lib.IMsgSetRequest = Connection.GetMsgSetRequest()
        ' Emptying the set first makes the estimate add appended below the only request that
        ' ProcessSingleRequest sends.
        MsgSetRequest.ClearRequests()

        Dim EstimateAdd As QBFC13Lib.IEstimateAdd = MsgSetRequest.AppendEstimateAddRq()

        'Customer
        Dim strCustomer As String = dt(0).Item(9)                   ' Customer ‡*
        ' Customer is not tested for blank here because ValidateTable already rejects a blank
        ' column 9. IsListID decides whether the text is sent as a ListID or as a FullName, and
        ' each ‡ reference below follows the same pattern but is skipped when blank.
        If QBUtilities.IsListID(strCustomer) Then
            EstimateAdd.CustomerRef.ListID.SetValue(strCustomer)
        Else
            EstimateAdd.CustomerRef.FullName.SetValue(strCustomer)
        End If

        ' The same variable is reused for every header text field; each block reads a fresh cell
        ' from row 0 before testing it.
        strCustomer = dt(0).Item(10)                                ' Class ‡
        If Not strCustomer = "" Then
            If QBUtilities.IsListID(strCustomer) Then
                EstimateAdd.ClassRef.ListID.SetValue(strCustomer)
            Else
                EstimateAdd.ClassRef.FullName.SetValue(strCustomer)
            End If
        End If

        strCustomer = dt(0).Item(11)                                ' Template ‡
        If Not strCustomer = "" Then
            If QBUtilities.IsListID(strCustomer) Then
                EstimateAdd.TemplateRef.ListID.SetValue(strCustomer)
            Else
                EstimateAdd.TemplateRef.FullName.SetValue(strCustomer)
            End If
        End If

        strCustomer = dt(0).Item(12)                                ' Sales Rep ‡
        If Not strCustomer = "" Then
            If QBUtilities.IsListID(strCustomer) Then
                EstimateAdd.SalesRepRef.ListID.SetValue(strCustomer)
            Else
                EstimateAdd.SalesRepRef.FullName.SetValue(strCustomer)
            End If
        End If

        strCustomer = dt(0).Item(13)                                ' Tax ‡
        If Not strCustomer = "" Then
            If QBUtilities.IsListID(strCustomer) Then
                EstimateAdd.ItemSalesTaxRef.ListID.SetValue(strCustomer)
            Else
                EstimateAdd.ItemSalesTaxRef.FullName.SetValue(strCustomer)
            End If
        End If

        strCustomer = dt(0).Item(14)                                ' Customer Tax ‡
        If Not strCustomer = "" Then
            If QBUtilities.IsListID(strCustomer) Then
                EstimateAdd.CustomerSalesTaxCodeRef.ListID.SetValue(strCustomer)
            Else
                EstimateAdd.CustomerSalesTaxCodeRef.FullName.SetValue(strCustomer)
            End If
        End If

        strCustomer = dt(0).Item(15)                                ' Terms ‡
        If Not strCustomer = "" Then
            If QBUtilities.IsListID(strCustomer) Then
                EstimateAdd.TermsRef.ListID.SetValue(strCustomer)
            Else
                EstimateAdd.TermsRef.FullName.SetValue(strCustomer)
            End If
        End If

        strCustomer = dt(0).Item(16)                                ' Message ‡
        If Not strCustomer = "" Then
            If QBUtilities.IsListID(strCustomer) Then
                EstimateAdd.CustomerMsgRef.ListID.SetValue(strCustomer)
            Else
                EstimateAdd.CustomerMsgRef.FullName.SetValue(strCustomer)
            End If
        End If

        strCustomer = dt(0).Item(17)                                ' Estimate Number
        If Not strCustomer = "" Then
            ' Longer numbers keep only their first 11 characters, e.g. ABCDEFGHIJKLMNO becomes
            ' ABCDEFGHIJK.
            EstimateAdd.RefNumber.SetValue(Strings.Left(strCustomer, 11))
        End If

        'Date
        Dim strDate As String = dt(0).Item(18)
        If Not strDate = "" Then
            Dim dtEstimateDate As Date
            ' Date.TryParse uses the current culture, and text it cannot read is skipped silently,
            ' leaving TxnDate unset rather than failing the export.
            If (Date.TryParse(strDate, dtEstimateDate)) Then EstimateAdd.TxnDate.SetValue(dtEstimateDate)
        End If

        strCustomer = dt(0).Item(19)                                ' Memo
        If Not strCustomer = "" Then
            ' Memo keeps at most 4095 characters; Strings.Left returns shorter text unchanged.
            EstimateAdd.Memo.SetValue(Strings.Left(strCustomer, 4095))
        End If

        'Bill Address
        strCustomer = dt(0).Item(20)                                ' Bill Address 1
        ' Address lines and notes are cut to 41 characters, city and country to 31, state to 21
        ' and postal code to 13. For example, a 50-character street line keeps its first 41.
        If Not strCustomer = "" Then
            EstimateAdd.BillAddress.Addr1.SetValue(Strings.Left(strCustomer, 41))
        End If

        strCustomer = dt(0).Item(21)                                ' Bill Address 2
        If Not strCustomer = "" Then
            EstimateAdd.BillAddress.Addr2.SetValue(Strings.Left(strCustomer, 41))
        End If

        strCustomer = dt(0).Item(22)                                ' Bill Address 3
        If Not strCustomer = "" Then
            EstimateAdd.BillAddress.Addr3.SetValue(Strings.Left(strCustomer, 41))
        End If

        strCustomer = dt(0).Item(23)                                ' Bill Address 4
        If Not strCustomer = "" Then
            EstimateAdd.BillAddress.Addr4.SetValue(Strings.Left(strCustomer, 41))
        End If

        strCustomer = dt(0).Item(24)                                ' Bill City
        If Not strCustomer = "" Then
            EstimateAdd.BillAddress.City.SetValue(Strings.Left(strCustomer, 31))
        End If

        strCustomer = dt(0).Item(25)                                ' Bill State
        If Not strCustomer = "" Then
            EstimateAdd.BillAddress.State.SetValue(Strings.Left(strCustomer, 21))
        End If

        strCustomer = dt(0).Item(26)                                ' Bill Zip
        If Not strCustomer = "" Then
            EstimateAdd.BillAddress.PostalCode.SetValue(Strings.Left(strCustomer, 13))
        End If

        strCustomer = dt(0).Item(27)                                ' Bill Country
        If Not strCustomer = "" Then
            EstimateAdd.BillAddress.Country.SetValue(Strings.Left(strCustomer, 31))
        End If

        strCustomer = dt(0).Item(28)                                ' Bill Address Note
        If Not strCustomer = "" Then
            EstimateAdd.BillAddress.Note.SetValue(Strings.Left(strCustomer, 41))
        End If

        'Ship Address
        strCustomer = dt(0).Item(29)                                ' Ship Address 1
        If Not strCustomer = "" Then
            EstimateAdd.ShipAddress.Addr1.SetValue(Strings.Left(strCustomer, 41))
        End If

        strCustomer = dt(0).Item(30)                                ' Ship Address 2
        If Not strCustomer = "" Then
            EstimateAdd.ShipAddress.Addr2.SetValue(Strings.Left(strCustomer, 41))
        End If

        strCustomer = dt(0).Item(31)                                ' Ship Address 3
        If Not strCustomer = "" Then
            EstimateAdd.ShipAddress.Addr3.SetValue(Strings.Left(strCustomer, 41))
        End If

        strCustomer = dt(0).Item(32)                                ' Ship Address 4
        If Not strCustomer = "" Then
            EstimateAdd.ShipAddress.Addr4.SetValue(Strings.Left(strCustomer, 41))
        End If

        strCustomer = dt(0).Item(33)                                ' Ship City
        If Not strCustomer = "" Then
            EstimateAdd.ShipAddress.City.SetValue(Strings.Left(strCustomer, 31))
        End If

        strCustomer = dt(0).Item(34)                                ' Ship State
        If Not strCustomer = "" Then
            EstimateAdd.ShipAddress.State.SetValue(Strings.Left(strCustomer, 21))
        End If

        strCustomer = dt(0).Item(35)                                ' Ship Zip
        If Not strCustomer = "" Then
            EstimateAdd.ShipAddress.PostalCode.SetValue(Strings.Left(strCustomer, 13))
        End If

        strCustomer = dt(0).Item(36)                                ' Ship Country
        If Not strCustomer = "" Then
            EstimateAdd.ShipAddress.Country.SetValue(Strings.Left(strCustomer, 31))
        End If

        strCustomer = dt(0).Item(37)                                ' Ship Address Note
        If Not strCustomer = "" Then
            EstimateAdd.ShipAddress.Note.SetValue(Strings.Left(strCustomer, 41))
        End If

        strCustomer = dt(0).Item(38)                                ' PO Number
        If Not strCustomer = "" Then
            ' PO number keeps at most 25 characters.
            EstimateAdd.PONumber.SetValue(Strings.Left(strCustomer, 25))
        End If

        strDate = dt(0).Item(39)                                    ' Due Date
        If Not strDate = "" Then
            Dim DueDate As Date
            ' Handled like the estimate date: an unreadable due date leaves the field unset.
            If (Date.TryParse(strDate, DueDate)) Then EstimateAdd.DueDate.SetValue(DueDate)
        End If

        strCustomer = dt(0).Item(40)                                ' FOB
        If Not strCustomer = "" Then
            ' FOB keeps at most 13 characters, and Other below keeps at most 29.
            EstimateAdd.FOB.SetValue(Strings.Left(strCustomer, 13))
        End If

        strCustomer = dt(0).Item(41)                                ' Other
        If Not strCustomer = "" Then
            EstimateAdd.Other.SetValue(Strings.Left(strCustomer, 29))
        End If

        strCustomer = dt(0).Item(42)                                ' Active
        If Not strCustomer = "" Then
            ' The text is first normalised by QBUtilities.ParseBoolean. If Boolean.TryParse then
            ' rejects the result, IsActive stays unset instead of raising an error.
            strCustomer = QBUtilities.ParseBoolean(strCustomer)
            Dim Active As Boolean
            If Boolean.TryParse(strCustomer, Active) Then
                EstimateAdd.IsActive.SetValue(Active)
            End If
        End If

        strCustomer = dt(0).Item(43)                                ' To Be Emailed
        If Not strCustomer = "" Then
            ' Same two-step parse as Is Active; an unparseable value leaves IsToBeEmailed unset.
            strCustomer = QBUtilities.ParseBoolean(strCustomer)
            Dim ToBeEmailed As Boolean
            If Boolean.TryParse(strCustomer, ToBeEmailed) Then
                EstimateAdd.IsToBeEmailed.SetValue(ToBeEmailed)
            End If
        End If

        'Lines

        For Each drDetail As DataRow In dt.Rows

            ' Each row, row 0 included, appends a line before its content is examined. Three rows
            ' therefore give three lines, plus the trailing comment line when column 54 of row 0
            ' is filled.
            Dim EstimateDetail As QBFC13Lib.IEstimateLineAdd = EstimateAdd.OREstimateLineAddList.Append().EstimateLineAdd

            Dim strLine As String = drDetail(44)

            ' A blank item, or the word comment in any letter case, makes a description-only line.
            ' Item reference, quantity and amount are unset explicitly, and column 45 becomes the
            ' whole line.
            If strLine.ToLower = "comment" Or strLine = "" Then

                strLine = drDetail(45)
                EstimateDetail.ItemRef.ListID.Unset()
                EstimateDetail.ItemRef.FullName.Unset()
                EstimateDetail.Quantity.Unset()
                EstimateDetail.Amount.Unset()
                EstimateDetail.Desc.SetValue(strLine)

            Else
                'Item
                Dim IsListID As Boolean = QBUtilities.IsListID(strLine)
                ' The item is fetched before the line is filled because its ortype decides which
                ' of quantity, rate and amount are sent. The lookup uses the same ListID-or-name
                ' choice as the item reference below.
                Dim qbItem As QBFC13Lib.IORItemRet = InQB.GetItem(JobID, Connection, strLine, IsListID)
                If IsListID Then
                    EstimateDetail.ItemRef.ListID.SetValue(strLine)
                Else
                    EstimateDetail.ItemRef.FullName.SetValue(strLine)
                End If

                'Qty
                If Not qbItem.ortype = 6 And Not qbItem.ortype = 7 Then
                    ' Reached only when the item's ortype is neither 6 nor 7. A quantity that
                    ' Double.TryParse rejects is dropped rather than reported.
                    strLine = drDetail(46)
                    If Not strLine = "" Then
                        Dim EstimateDetailQty As Double
                        If (Double.TryParse(strLine, EstimateDetailQty)) Then EstimateDetail.Quantity.SetValue(EstimateDetailQty)
                    End If
                End If

                'Description
                strLine = drDetail(45)
                If Not strLine = "" Then
                    ' Item lines keep at most 4095 characters of description.
                    EstimateDetail.Desc.SetValue(Strings.Left(strLine, 4095))
                End If

                'Unit Of Measure
                strLine = drDetail(47)
                If Not strLine = "" Then
                    ' Unit of measure is passed through without truncation or lookup.
                    EstimateDetail.UnitOfMeasure.SetValue(strLine)
                End If

                'Rate
                If Not qbItem.ortype = QBFC13Lib.ENORItemRet.orirItemSubtotalRet Then
                    ' Reached only for non-subtotal items; a blank cell leaves the rate for
                    ' QuickBooks to supply.
                    strLine = drDetail(48)
                    If Not strLine = "" Then
                        ' Text that QBUtilities.IsPercentage accepts goes to RatePercent. Anything
                        ' else first passes through SharedTransformer.RemoveCurrencySymbols and
                        ' then goes to Rate, and in both branches text that does not parse leaves
                        ' the rate unset.
                        If QBUtilities.IsPercentage(strLine) Then
                            Dim strPerCent As Double
                            If (Double.TryParse(strLine, strPerCent)) Then EstimateDetail.ORRate.RatePercent.SetValue(strPerCent)
                        Else
                            strLine = SharedTransformer.RemoveCurrencySymbols(strLine)
                            Dim strPerCent As Double
                            If (Double.TryParse(strLine, strPerCent)) Then EstimateDetail.ORRate.Rate.SetValue(strPerCent)
                        End If
                    End If
                End If

                'Markup
                strLine = drDetail(49)
                If Not strLine = "" Then
                    Dim MarkupValue As Double
                    ' The order of tests matters: a list ID wins, then a percentage, then a plain
                    ' number, and any other text is taken as a price level name. For example, 1.5
                    ' becomes MarkupRate 1.5, while Wholesale becomes PriceLevelRef FullName
                    ' Wholesale.
                    If QBUtilities.IsListID(strLine) Then
                        EstimateDetail.ORMarkupRatePriceLevel.PriceLevelRef.ListID.SetValue(strLine)
                    ElseIf QBUtilities.IsPercentage(strLine) Then
                        If (Double.TryParse(strLine, MarkupValue)) Then EstimateDetail.ORMarkupRatePriceLevel.MarkupRatePercent.SetValue(MarkupValue)
                    ElseIf Double.TryParse(strLine, MarkupValue) Then
                        EstimateDetail.ORMarkupRatePriceLevel.MarkupRate.SetValue(MarkupValue)
                    Else
                        EstimateDetail.ORMarkupRatePriceLevel.PriceLevelRef.FullName.SetValue(strLine)
                    End If
                End If

                'Class
                strLine = drDetail(50)
                If Not strLine = "" Then
                    ' Line class uses the same ListID-or-name choice as the header class.
                    If QBUtilities.IsListID(strLine) Then
                        EstimateDetail.ClassRef.ListID.SetValue(strLine)
                    Else
                        EstimateDetail.ClassRef.FullName.SetValue(strLine)
                    End If
                End If

                'Other 1
                strLine = drDetail(51)
                If Not strLine = "" Then
                    ' Other 1 and Other 2 each keep at most 29 characters.
                    EstimateDetail.Other1.SetValue(Strings.Left(strLine, 29))
                End If

                'Other 2
                strLine = drDetail(52)
                If Not strLine = "" Then
                    EstimateDetail.Other2.SetValue(Strings.Left(strLine, 29))
                End If

                'Amount
                If Not qbItem.ortype = QBFC13Lib.ENORItemRet.orirItemSubtotalRet Then
                    ' Skipped for subtotal items like the rate. Otherwise an amount that does not
                    ' parse as a Double is dropped, and rate and amount are each sent whenever
                    ' their cells are filled.
                    strLine = drDetail(55)
                    If Not strLine = "" Then
                        Dim EstimateDetailAmount As Double
                        If (Double.TryParse(strLine, EstimateDetailAmount)) Then EstimateDetail.Amount.SetValue(EstimateDetailAmount)
                    End If
                End If

                'Tax
                strLine = drDetail(53)
                If Not strLine = "" Then
                    ' Line tax code uses the ListID-or-name choice and goes to SalesTaxCodeRef.
                    If QBUtilities.IsListID(strLine) Then
                        EstimateDetail.SalesTaxCodeRef.ListID.SetValue(strLine)
                    Else
                        EstimateDetail.SalesTaxCodeRef.FullName.SetValue(strLine)
                    End If
                End If

            End If

        Next

        ' Taken from row 0 only and appended after the loop, so a filled comment is the last line
        ' of the estimate, with its description cut to 4095 characters.
        strCustomer = dt(0).Item(54)                                ' Comments
        If Not strCustomer = "" Then
            Dim EstimateDetail As QBFC13Lib.IEstimateLineAdd = EstimateAdd.OREstimateLineAddList.Append().EstimateLineAdd
            EstimateDetail.ItemRef.ListID.Unset()
            EstimateDetail.ItemRef.FullName.Unset()
            EstimateDetail.Quantity.Unset()
            EstimateDetail.Amount.Unset()
            EstimateDetail.Desc.SetValue(Strings.Left(strCustomer, 4095))
        End If

        ' The whole estimate, header and every line, goes to QuickBooks in this one call, tagged
        ' with JobID.
        Dim Response As QBFC13Lib.IResponse = Connection.ProcessSingleRequest(MsgSetRequest, "Quickbooks Estimate", JobID)
        If Response IsNot Nothing Then
            ' Success is judged only by the response type being 1104. Any other value throws with
            ' QuickBooks' status code and message, and the export count is not incremented.
            If Response.Type.GetValue = 1104 Then

                Dim EstimateRet As QBFC13Lib.IEstimateRet = TryCast(Response.Detail, QBFC13Lib.IEstimateRet)
                ' The log line begins with column 0 of the first row and ends with the reference
                ' number from the response, not the text in column 17.
                LogHelper.Log(dt(0).Item(0) & " -> Estimate " & EstimateRet.RefNumber.GetValue() & " added.", "QuickBooks Estimate", JobID)
                JobResult.IncrementRecordExport()

            Else

                Throw New ApplicationException("QB Estimate was not added." & vbCrLf & "Status Code:" & Response.StatusCode & vbCrLf & "Message:" & Response.StatusMessage)

            End If
        Else

            Throw New ApplicationException("QB Estimate: No response was received back from QuickBooks.")

        End If

    End Function

    ''' <summary>
    ''' Returns False in three cases: an empty table, any row with no customer in column 9, or any
    ''' row where both item (44) and description (45) are blank. For example, a row with a blank
    ''' item and the description See attached passes and becomes a description-only line. Every row
    ''' needs a customer, though AddRecord reads it from row 0 only.
    ''' </summary>
    Private Shared Function ValidateTable(ByVal dt As DataTable) As Boolean

        If dt.Rows.Count = 0 Then Return False

        For Each drTemp As DataRow In dt.Rows

            If drTemp(9) = "" Then Return False
            If drTemp(44) = "" And drTemp(45) = "" Then Return False

        Next

        Return True

    End Function

End Class
