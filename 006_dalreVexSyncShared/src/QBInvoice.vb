' Builds one QuickBooks invoice-add request from a DataTable whose columns follow the ordinals
' that LoadSchema registers, then sends it and records the outcome. AddRecord checks the
' connection and ValidateTable, and reads the header fields from the first row only. It then
' either links whole sales orders to the invoice, or appends one invoice line per row and lets
' ConnectLineToTransaction tie each line to a matching sales order line. A HashSet of used
' transaction line IDs is shared across those calls so that two invoice lines are not linked to
' the same order line. A successful response is logged and counted on the JobResult, and every
' failure path throws an ApplicationException.
Imports dalreVex.Sync.Model

Public Class QBInvoice
	''' <summary>
	''' Sets how sales orders feed the invoice: None adds no sales order link, NoLines links whole
	''' orders through LinkToTxnIDList, and WithLines links individual invoice lines through
	''' LinkToTxn.
	''' </summary>
	Private Enum SalesOrderPopulationType
		None
		NoLines
		WithLines
	End Enum

	''' <summary>
	''' Clears the data set and adds one schema row per input column; the fourth argument is the
	''' column ordinal that AddRecord and ValidateTable read by position, so renumbering or removing
	''' these rows breaks both methods.
	''' </summary>
	Public Shared Sub LoadSchema(dt As SchemaDataSet)
		dt.Clear()

		dt.Schema.AddSchemaRow("", 0, False, 9, False, "Customer ‡*", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 10, False, "Class ‡", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 11, False, "Template ‡", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 12, False, "Sales Rep ‡", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 13, False, "Ship Method ‡", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 14, False, "Tax ‡", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 15, False, "Customer Tax ‡", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 16, False, "Terms ‡", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 17, False, "Message ‡", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 18, False, "Invoice Number", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 19, False, "Date", SchemaHelper.DataTypes.dateandtime)
		dt.Schema.AddSchemaRow("", 0, False, 20, False, "Memo", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 21, False, "Bill Address 1", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 22, False, "Bill Address 2", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 23, False, "Bill Address 3", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 24, False, "Bill Address 4", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 25, False, "Bill City", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 26, False, "Bill State", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 27, False, "Bill Zip", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 28, False, "Bill Country", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 29, False, "Bill Address Note", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 30, False, "Ship Address 1", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 31, False, "Ship Address 2", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 32, False, "Ship Address 3", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 33, False, "Ship Address 4", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 34, False, "Ship City", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 35, False, "Ship State", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 36, False, "Ship Zip", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 37, False, "Ship Country", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 38, False, "Ship Address Note", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 39, False, "PO Number", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 40, False, "Due Date", SchemaHelper.DataTypes.dateandtime)
		dt.Schema.AddSchemaRow("", 0, False, 41, False, "FOB", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 42, False, "Other", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 43, False, "To Be Printed", SchemaHelper.DataTypes.bit)
		dt.Schema.AddSchemaRow("", 0, False, 44, False, "To Be Emailed", SchemaHelper.DataTypes.bit)
		dt.Schema.AddSchemaRow("", 0, False, 45, False, "Is Pending", SchemaHelper.DataTypes.bit)

		' Ordinals 46 to 59 are read from every row as line values, except Comment at 57; all
		' other columns are read from the first row only, apart from Sales Order at 60, which is
		' also read per row.
		dt.Schema.AddSchemaRow("", 0, False, 46, False, "Line: Item ‡*", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 47, False, "Line: Description", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 48, False, "Line: Quantity", SchemaHelper.DataTypes.float)
		dt.Schema.AddSchemaRow("", 0, False, 49, False, "Line: Unit Of Measure", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 50, False, "Line: Rate ‡%", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 51, False, "Line: Class ‡", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 52, False, "Line: Other 1", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 53, False, "Line: Other 2", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 54, False, "Line: Service Date", SchemaHelper.DataTypes.dateandtime)
		dt.Schema.AddSchemaRow("", 0, False, 55, False, "Line: Amount", SchemaHelper.DataTypes.float)
		dt.Schema.AddSchemaRow("", 0, False, 56, False, "Line: Tax ‡", SchemaHelper.DataTypes.text)
		' Although it sits among the line columns, Comment is read only from the first row and
		' becomes a single trailing description-only line.
		dt.Schema.AddSchemaRow("", 0, False, 57, False, "Comment", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 58, False, "Line: Site ‡", SchemaHelper.DataTypes.text)
		dt.Schema.AddSchemaRow("", 0, False, 59, False, "Line: Bin ‡", SchemaHelper.DataTypes.text)

		dt.Schema.AddSchemaRow("", 0, False, 60, False, "Sales Order ‡", SchemaHelper.DataTypes.text)

		dt.Schema.AddSchemaRow("", 0, False, 61, False, "AR Account ‡", SchemaHelper.DataTypes.text)
	End Sub

	''' <summary>
	''' Throws unless QuickBooks is connected and the table validates; JobResult gains one exported
	''' record only when QuickBooks answers with an invoice-add response.
	''' </summary>
	Public Shared Sub AddRecord(ByRef Connection As QBConnection, dt As DataTable, JobID As Guid, ByRef JobResult As Utilities.JobResult)
		If Connection.IsConnected Then
			If ValidateTable(dt) Then

				Dim requestMsgSet As QBFC13Lib.IMsgSetRequest = Connection.GetMsgSetRequest
				' Clearing the shared request set first ensures the message set carries only this
				' invoice add.
				requestMsgSet.ClearRequests()

				Dim invAdd As QBFC13Lib.IInvoiceAdd
				invAdd = requestMsgSet.AppendInvoiceAddRq()

				Dim str As String
				Dim date1 As Date
				Dim num As Double
				Dim bool1 As Boolean

				' Holds the transaction line IDs already linked, across all rows, so that two rows
				' with the same item take successive matching sales order lines.
				Dim usedTxnLines As New HashSet(Of String)

				Dim salesOrderPopulationType As SalesOrderPopulationType = SalesOrderPopulationType.None

				' Only the first row decides here, since the loop exits after one pass; a sales
				' order given only on later rows leaves the mode at None.
				For Each dr As DataRow In dt.Rows
					If dr(60) <> "" Then
						salesOrderPopulationType = SalesOrderPopulationType.NoLines
					End If
					Exit For
				Next

				' Any row with an item upgrades the mode to WithLines. For example, if the first
				' row names an order and has no item but a later row names an item, lines are
				' built row by row instead of linking the whole order.
				If salesOrderPopulationType = SalesOrderPopulationType.NoLines Then
					For Each dr As DataRow In dt.Rows
						If dr(46) <> "" Then
							salesOrderPopulationType = SalesOrderPopulationType.WithLines
							Exit For
						End If
					Next
				End If

				' Customer is required; a value that IsListID accepts goes to ListID and anything
				' else is sent as a full name, the same split used for every reference below.
				str = dt(0)(9)
				If QBUtilities.IsListID(str) Then
					invAdd.CustomerRef.ListID.SetValue(str)
				Else
					invAdd.CustomerRef.FullName.SetValue(str)
				End If


				str = dt(0)(61)
				' Blank optional references are skipped, so QuickBooks applies its own value for
				' them.
				If str <> "" Then
					If QBUtilities.IsListID(str) Then
						invAdd.ARAccountRef.ListID.SetValue(str)
					Else
						invAdd.ARAccountRef.FullName.SetValue(str)
					End If
				End If

				str = dt(0)(10)
				If str <> "" Then
					If QBUtilities.IsListID(str) Then
						invAdd.ClassRef.ListID.SetValue(str)
					Else
						invAdd.ClassRef.FullName.SetValue(str)
					End If
				End If

				str = dt(0)(11)
				If str <> "" Then
					If QBUtilities.IsListID(str) Then
						invAdd.TemplateRef.ListID.SetValue(str)
					Else
						invAdd.TemplateRef.FullName.SetValue(str)
					End If
				End If

				str = dt(0)(12)
				If str <> "" Then
					If QBUtilities.IsListID(str) Then
						invAdd.SalesRepRef.ListID.SetValue(str)
					Else
						invAdd.SalesRepRef.FullName.SetValue(str)
					End If
				End If

				str = dt(0)(13)
				If str <> "" Then
					If QBUtilities.IsListID(str) Then
						invAdd.ShipMethodRef.ListID.SetValue(str)
					Else
						invAdd.ShipMethodRef.FullName.SetValue(str)
					End If
				End If

				str = dt(0)(14)
				If str <> "" Then
					If QBUtilities.IsListID(str) Then
						invAdd.ItemSalesTaxRef.ListID.SetValue(str)
					Else
						invAdd.ItemSalesTaxRef.FullName.SetValue(str)
					End If
				End If

				str = dt(0)(15)
				If str <> "" Then
					If QBUtilities.IsListID(str) Then
						invAdd.CustomerSalesTaxCodeRef.ListID.SetValue(str)
					Else
						invAdd.CustomerSalesTaxCodeRef.FullName.SetValue(str)
					End If
				End If

				str = dt(0)(16)
				If str <> "" Then
					If QBUtilities.IsListID(str) Then
						invAdd.TermsRef.ListID.SetValue(str)
					Else
						invAdd.TermsRef.FullName.SetValue(str)
					End If
				End If

				str = dt(0)(17)
				If str <> "" Then
					If QBUtilities.IsListID(str) Then
						invAdd.CustomerMsgRef.ListID.SetValue(str)
					Else
						invAdd.CustomerMsgRef.FullName.SetValue(str)
					End If
				End If

				str = dt(0)(18)
				If str <> "" Then
					' Text fields are cut with Left to a fixed length: a 15-character invoice
					' number keeps only its first 11 characters, while shorter values pass
					' unchanged.
					invAdd.RefNumber.SetValue(Left(str, 11))
				End If

				str = dt(0)(19)
				If str <> "" Then
					' A date that does not parse is skipped without error, so the request still
					' goes out without it.
					If Date.TryParse(str, date1) Then
						invAdd.TxnDate.SetValue(date1)
					End If
				End If

				str = dt(0)(20)
				If str <> "" Then
					invAdd.Memo.SetValue(Left(str, 4095))
				End If

				str = dt(0)(21)
				If str <> "" Then
					invAdd.BillAddress.Addr1.SetValue(Left(str, 41))
				End If

				str = dt(0)(22)
				If str <> "" Then
					invAdd.BillAddress.Addr2.SetValue(Left(str, 41))
				End If

				str = dt(0)(23)
				If str <> "" Then
					invAdd.BillAddress.Addr3.SetValue(Left(str, 41))
				End If

				str = dt(0)(24)
				If str <> "" Then
					invAdd.BillAddress.Addr4.SetValue(Left(str, 41))
				End If

				str = dt(0)(25)
				If str <> "" Then
					invAdd.BillAddress.City.SetValue(Left(str, 31))
				End If


				str = dt(0)(26)
				If str <> "" Then
					invAdd.BillAddress.State.SetValue(Left(str, 21))
				End If

				str = dt(0)(27)
				If str <> "" Then
					invAdd.BillAddress.PostalCode.SetValue(Left(str, 13))
				End If

				str = dt(0)(28)
				If str <> "" Then
					invAdd.BillAddress.Country.SetValue(Left(str, 31))
				End If
				str = dt(0)(29)
				If str <> "" Then
					invAdd.BillAddress.Note.SetValue(Left(str, 41))
				End If

				str = dt(0)(30)
				If str <> "" Then
					invAdd.ShipAddress.Addr1.SetValue(Left(str, 41))
				End If

				str = dt(0)(31)
				If str <> "" Then
					invAdd.ShipAddress.Addr2.SetValue(Left(str, 41))
				End If

				str = dt(0)(32)
				If str <> "" Then
					invAdd.ShipAddress.Addr3.SetValue(Left(str, 41))
				End If

				str = dt(0)(33)
				If str <> "" Then
					invAdd.ShipAddress.Addr4.SetValue(Left(str, 41))
				End If

				str = dt(0)(34)
				If str <> "" Then
					invAdd.ShipAddress.City.SetValue(Left(str, 31))
				End If

				str = dt(0)(35)
				If str <> "" Then
					invAdd.ShipAddress.State.SetValue(Left(str, 21))
				End If

				str = dt(0)(36)
				If str <> "" Then
					invAdd.ShipAddress.PostalCode.SetValue(Left(str, 13))
				End If

				str = dt(0)(37)
				If str <> "" Then
					invAdd.ShipAddress.Country.SetValue(Left(str, 31))
				End If
				str = dt(0)(38)
				If str <> "" Then
					invAdd.ShipAddress.Note.SetValue(Left(str, 41))
				End If

				str = dt(0)(39)
				If str <> "" Then
					invAdd.PONumber.SetValue(Left(str, 25))
				End If

				str = dt(0)(40)
				If str <> "" Then
					If Date.TryParse(str, date1) Then
						invAdd.DueDate.SetValue(date1)
					End If
				End If

				str = dt(0)(41)
				If str <> "" Then
					invAdd.FOB.SetValue(Left(str, 13))
				End If

				str = dt(0)(42)
				If str <> "" Then
					invAdd.Other.SetValue(Left(str, 29))
				End If

				str = dt(0)(43)
				If str <> "" Then
					' The value returned by ParseBoolean must parse as True or False; otherwise
					' the flag stays unset.
					str = QBUtilities.ParseBoolean(str)
					If Boolean.TryParse(str, bool1) Then
						invAdd.IsToBePrinted.SetValue(bool1)
					End If
				End If

				str = dt(0)(44)
				If str <> "" Then
					str = QBUtilities.ParseBoolean(str)
					If Boolean.TryParse(str, bool1) Then
						invAdd.IsToBeEmailed.SetValue(bool1)
					End If
				End If

				str = dt(0)(45)
				If str <> "" Then
					str = QBUtilities.ParseBoolean(str)
					If Boolean.TryParse(str, bool1) Then
						invAdd.IsPending.SetValue(bool1)
					End If
				End If

				If salesOrderPopulationType = SalesOrderPopulationType.NoLines Then
					' Each distinct sales order in column 60 is looked up once, and soList stops a
					' repeated order from being linked twice. An order that GetSalesOrder does not
					' return is skipped, and this mode adds no item lines.
					Dim soList As New List(Of String)
					For Each dr As DataRow In dt.Rows
						str = dr(60)
						If str <> "" AndAlso Not soList.Contains(str) Then
							Dim sotxn As QBFC13Lib.ISalesOrderRet = InQB.GetSalesOrder(JobID, Connection, str)
							If sotxn IsNot Nothing Then invAdd.LinkToTxnIDList.Add(sotxn.TxnID.GetValue)
							soList.Add(str)
						End If
					Next
				Else
					For Each dr As DataRow In dt.Rows
						Dim invAddLine As QBFC13Lib.IInvoiceLineAdd

						' Appends one invoice line per row before the row's kind is known, so
						' every row produces a line.
						invAddLine = invAdd.ORInvoiceLineAddList.Append.InvoiceLineAdd

						Dim bool As Boolean

						str = dr(46)
						' A blank item, or the word comment in any letter case, makes a
						' description-only line from column 47, with item, quantity and amount
						' explicitly unset.
						If str.ToLower = "comment" Or str = "" Then
							str = dr(47)
							invAddLine.ItemRef.ListID.Unset()
							invAddLine.ItemRef.FullName.Unset()
							invAddLine.Quantity.Unset()
							invAddLine.Amount.Unset()
							invAddLine.Desc.SetValue(str)

						Else


							bool = QBUtilities.IsListID(str)
							' Fetches the item so that its type can decide below which of the
							' quantity, rate, amount, site and bin columns apply.
							Dim item As QBFC13Lib.IORItemRet = InQB.GetItem(JobID, Connection, str, bool)
							Dim populateFromTransaction As Boolean

							If salesOrderPopulationType = SalesOrderPopulationType.WithLines Then
								populateFromTransaction = False

								'populate from transactions
								If dr(60) <> "" Then
									' Searches the row's own sales order in line order, including
									' lines inside groups, and the first unused line whose item
									' matches links this invoice line.
									Dim sotxn As QBFC13Lib.ISalesOrderRet = InQB.GetSalesOrder(JobID, Connection, dr(60))

									If sotxn IsNot Nothing Then
										For sln As Integer = 0 To sotxn.ORSalesOrderLineRetList.Count - 1
											Dim sl As QBFC13Lib.IORSalesOrderLineRet = sotxn.ORSalesOrderLineRetList.GetAt(sln)
											If sl IsNot Nothing Then
												Select Case sl.ortype
													Case QBFC13Lib.ENORSalesOrderLineRet.orsolrSalesOrderLineRet
														populateFromTransaction = ConnectLineToTransaction(str, bool, sotxn, sl.SalesOrderLineRet, invAddLine, usedTxnLines)

													Case QBFC13Lib.ENORSalesOrderLineRet.orsolrSalesOrderLineGroupRet
														For slgln As Integer = 0 To sl.SalesOrderLineGroupRet.SalesOrderLineRetList.Count - 1
															populateFromTransaction = ConnectLineToTransaction(str, bool, sotxn, sl.SalesOrderLineGroupRet.SalesOrderLineRetList.GetAt(slgln), invAddLine, usedTxnLines)
															' This Exit For leaves only the group loop; the
															' check after the Select then leaves the outer loop.
															If populateFromTransaction Then Exit For
														Next
												End Select
												If populateFromTransaction Then Exit For
											End If
										Next
									End If
								End If

								'populate from NOT transactions
								If Not populateFromTransaction Then
									' When no order line matched, the item is referenced directly
									' so that the line is still sent.
									If bool Then
										invAddLine.ItemRef.ListID.SetValue(str)
									Else
										invAddLine.ItemRef.FullName.SetValue(str)
									End If
								End If

							Else

								' Outside WithLines mode, the item is always referenced directly
								' and no line link is made.
								If bool Then
									invAddLine.ItemRef.ListID.SetValue(str)
								Else
									invAddLine.ItemRef.FullName.SetValue(str)
								End If

							End If

							'INVOICE LINE HAS: ITEM, DESC, QTY, UOM, RATE, CLASS, OTHER1, OTHER2, SERVICE DATE, AMOUNT, TAX CODE, SITE, BIN

							Select Case item.ortype
								' Subtotal, discount and group items get no quantity; a discount
								' item still takes the rate and amount columns below.
								Case QBFC13Lib.ENORItemRet.orirItemSubtotalRet, QBFC13Lib.ENORItemRet.orirItemDiscountRet, QBFC13Lib.ENORItemRet.orirItemGroupRet

								Case Else
									str = dr(48)
									If str <> "" Then
										If Double.TryParse(str, num) Then
											invAddLine.Quantity.SetValue(num)
										End If
									End If
							End Select


							str = dr(47)
							If str <> "" Then
								invAddLine.Desc.SetValue(Left(str, 4095))
							End If

							str = dr(49)
							If str <> "" Then
								invAddLine.UnitOfMeasure.SetValue(str)
							End If

							Select Case item.ortype
								Case QBFC13Lib.ENORItemRet.orirItemSubtotalRet, QBFC13Lib.ENORItemRet.orirItemGroupRet

								Case Else

									' Tried in order: a ListID becomes a price level reference, a
									' percentage becomes RatePercent, and a number left after
									' currency symbols are removed becomes Rate. A name such as
									' Wholesale that fails every test is sent as a price level
									' full name.
									str = dr(50)
									If str <> "" Then
										If QBUtilities.IsListID(str) Then
											invAddLine.ORRatePriceLevel.PriceLevelRef.ListID.SetValue(str)
										ElseIf QBUtilities.IsPercentage(str) Then
											If Double.TryParse(str, num) Then
												invAddLine.ORRatePriceLevel.RatePercent.SetValue(num)
											End If
										Else
											str = SharedTransformer.RemoveCurrencySymbols(str)
											If Double.TryParse(str, num) Then
												invAddLine.ORRatePriceLevel.Rate.SetValue(num)
											Else
												' Uses the raw cell rather than str, so the price
												' level name keeps any characters that
												' RemoveCurrencySymbols removed.
												invAddLine.ORRatePriceLevel.PriceLevelRef.FullName.SetValue(dr(50))
											End If
										End If
									End If

							End Select

							str = dr(51)
							If str <> "" Then
								If QBUtilities.IsListID(str) Then
									invAddLine.ClassRef.ListID.SetValue(str)
								Else
									invAddLine.ClassRef.FullName.SetValue(str)
								End If
							End If

							str = dr(52)
							If str <> "" Then
								invAddLine.Other1.SetValue(Left(str, 29))
							End If

							str = dr(53)
							If str <> "" Then
								invAddLine.Other2.SetValue(Left(str, 29))
							End If

							str = dr(54)
							If str <> "" Then
								If Date.TryParse(str, date1) Then
									invAddLine.ServiceDate.SetValue(date1)
								End If
							End If

							Select Case item.ortype
								' Subtotal and group items take no amount; for every other type an
								' unparsable amount is skipped.
								Case QBFC13Lib.ENORItemRet.orirItemSubtotalRet, QBFC13Lib.ENORItemRet.orirItemGroupRet

								Case Else
									str = dr(55)
									If str <> "" Then
										If Double.TryParse(str, num) Then
											invAddLine.Amount.SetValue(num)
										End If
									End If
							End Select


							str = dr(56)
							If str <> "" Then
								If QBUtilities.IsListID(str) Then
									invAddLine.SalesTaxCodeRef.ListID.SetValue(str)
								Else
									invAddLine.SalesTaxCodeRef.FullName.SetValue(str)
								End If
							End If

							Select Case item.ortype
								' Site and bin are set only for inventory and inventory assembly
								' items, and both only by full name.
								Case QBFC13Lib.ENORItemRet.orirItemInventoryRet, QBFC13Lib.ENORItemRet.orirItemInventoryAssemblyRet

									str = dr(58)
									If str <> "" Then
										invAddLine.InventorySiteRef.FullName.SetValue(str)
									End If

									str = dr(59)
									If str <> "" Then
										invAddLine.InventorySiteLocationRef.FullName.SetValue(str)
									End If
							End Select
						End If
					Next
				End If

				' The first row's Comment adds one more description-only line after all the other
				' lines, in every mode.
				str = dt(0)(57)
				If str <> "" Then
					Dim invAddLine As QBFC13Lib.IInvoiceLineAdd

					invAddLine = invAdd.ORInvoiceLineAddList.Append.InvoiceLineAdd
					invAddLine.ItemRef.ListID.Unset()
					invAddLine.ItemRef.FullName.Unset()
					invAddLine.Quantity.Unset()
					invAddLine.Amount.Unset()
					invAddLine.Desc.SetValue(Left(str, 4095))
				End If

				Dim resp As QBFC13Lib.IResponse
				' Sends the message set; a null response, or a response of any type other than
				' invoice add, is turned into an exception carrying the status code and message.
				resp = Connection.ProcessSingleRequest(requestMsgSet, "Quickbooks Invoice", JobID)

				If resp IsNot Nothing Then
					If resp.Type.GetValue = QBFC13Lib.ENResponseType.rtInvoiceAddRs Then
						Dim invRet As QBFC13Lib.IInvoiceRet

						invRet = TryCast(resp.Detail, QBFC13Lib.IInvoiceRet)
						' The logged reference number is the one QuickBooks returns, which can
						' differ from the cut value sent in column 18.
						LogHelper.Log("Invoice " & invRet.RefNumber.GetValue & " added.", "QuickBooks Invoice", JobID, TraceEventType.Information)
						JobResult.IncrementRecordExport()
					Else
						Throw New ApplicationException("QB Invoice was not added." & vbNewLine &
													   "Status Code:" & resp.StatusCode & vbNewLine &
													   "Message:" & resp.StatusMessage)
					End If
				Else
					Throw New ApplicationException("QB Invoice: No response was received back from QuickBooks.")
				End If
			Else
				Throw New ApplicationException("QB Invoice: At least one required field is empty, or the export format is incorrect.")
			End If
		Else
			Throw New ApplicationException("QuickBooks is not connected.")
		End If
	End Sub

	''' <summary>
	''' Returns True when this sales order line's TxnLineID is not yet in txnLinesUsed and its item
	''' matches val, by ListID or by full name as valIsListID says. On a match it records the ID and
	''' points the invoice line's LinkToTxn at the order and that line, so a later call skips the
	''' line.
	''' </summary>
	Private Shared Function ConnectLineToTransaction(val As String, valIsListID As Boolean, s As QBFC13Lib.ISalesOrderRet, sl As QBFC13Lib.ISalesOrderLineRet, ByRef msgl As QBFC13Lib.IInvoiceLineAdd, ByRef txnLinesUsed As HashSet(Of String)) As Boolean
		Dim populateFromTransaction As Boolean = False

		If Not txnLinesUsed.Contains(sl.TxnLineID.GetValue) AndAlso sl IsNot Nothing AndAlso sl.ItemRef IsNot Nothing Then

			If valIsListID Then
				If sl.ItemRef.ListID.GetValue = val Then populateFromTransaction = True
			Else
				If sl.ItemRef.FullName.GetValue = val Then populateFromTransaction = True
			End If

			If populateFromTransaction Then
				txnLinesUsed.Add(sl.TxnLineID.GetValue)
				msgl.LinkToTxn.TxnID.SetValue(s.TxnID.GetValue)
				msgl.LinkToTxn.TxnLineID.SetValue(sl.TxnLineID.GetValue)
			End If

		End If

		ConnectLineToTransaction = populateFromTransaction

	End Function


	''' <summary>
	''' An empty table fails. A first row with both a customer and a sales order passes without
	''' checking other rows; otherwise every row needs a customer and an item or description, so a
	''' row with blank item and description fails.
	''' </summary>
	Private Shared Function ValidateTable(dt As DataTable) As Boolean
		If dt.Rows.Count = 0 Then Return False
		If dt(0)(9) <> "" And dt(0)(60) <> "" Then Return True
		For Each dr As DataRow In dt.Rows
			If dr(9) = "" Then Return False
			If dr(46) = "" And dr(47) = "" Then Return False
		Next
		Return True
	End Function
End Class
