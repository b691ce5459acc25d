' Builds a receive-payment add request for the QBFC library from an export DataTable and sends it
' through a QBConnection. LoadSchema describes the columns (indexes 9 to 22) that AddRecord later
' reads by position, and ValidateTable must pass before any request is built. Header fields come
' from the first row only, while each row can add one applied-to-transaction line. Every failure,
' from no connection to an unexpected response, is raised as an ApplicationException, and each
' successful add increments the job's export count.
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Model
Imports System.Runtime.InteropServices

Public Class QBReceivePayment

    ''' <summary>
    ''' Clears the dataset and then registers one schema row per column. The fourth argument is the
    ''' column index that AddRecord and ValidateTable read, so an index changed here must change in
    ''' both places. The two labels marked with * are the columns ValidateTable requires.
    ''' </summary>
    Public Shared Sub LoadSchema(ByVal dt As SchemaDataSet)
        dt.Clear()
        dt.Schema.AddSchemaRow("", 0, False, 9, False, "Customer ‡*", 4)
        dt.Schema.AddSchemaRow("", 0, False, 10, False, "AR Account ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 11, False, "Txn Date", 3)
        dt.Schema.AddSchemaRow("", 0, False, 12, False, "Reference Number", 4)
        dt.Schema.AddSchemaRow("", 0, False, 13, False, "Total Amount *", 2)
        dt.Schema.AddSchemaRow("", 0, False, 14, False, "Payment Method ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 15, False, "Memo", 4)
        dt.Schema.AddSchemaRow("", 0, False, 16, False, "Deposit To Account ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 17, False, "Is Auto Apply", 0)
        dt.Schema.AddSchemaRow("", 0, False, 18, False, "Line: Txn ID ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 19, False, "Line: Payment Amount", 2)
        dt.Schema.AddSchemaRow("", 0, False, 20, False, "Line: Discount Amount", 2)
        dt.Schema.AddSchemaRow("", 0, False, 21, False, "Line: Discount Account ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 22, False, "Line: Discount Class ‡", 4)
    End Sub

    ''' <summary>
    ''' Adds one receive payment per call, built from the whole table. The connection must already
    ''' be open and the table must pass ValidateTable; otherwise nothing is sent.
    ''' </summary>
    Public Shared Function AddRecord(ByRef Connection As QBConnection, ByVal dt As DataTable, ByVal JobID As Guid, ByRef JobResult As JobResult) As Boolean

        If Connection.IsConnected Then
            If ValidateTable(dt) Then

                Dim msgSetRequest As QBFC13Lib.IMsgSetRequest = Connection.GetMsgSetRequest
                ' Clearing first leaves this add request as the only request in the message set
                ' passed to ProcessSingleRequest.
                msgSetRequest.ClearRequests()

                Dim receivepayment As QBFC13Lib.IReceivePaymentAdd

                receivepayment = msgSetRequest.AppendReceivePaymentAddRq()


                Dim strValue As String
                Dim dblValue As Double
                Dim dtValue As Date

                'Customer
                strValue = dt(0).Item(9)
                ' Reference columns accept either a ListID or a full name, and
                ' QBUtilities.IsListID picks which reference field is set. Customer has no empty
                ' check because ValidateTable already requires column 9.
                If QBUtilities.IsListID(strValue) Then
                    receivepayment.CustomerRef.ListID.SetValue(strValue)
                Else
                    receivepayment.CustomerRef.FullName.SetValue(strValue)
                End If

                'AR Account
                strValue = dt(0).Item(10)
                If strValue <> "" Then
                    If QBUtilities.IsListID(strValue) Then
                        receivepayment.ARAccountRef.ListID.SetValue(strValue)
                    Else
                        receivepayment.ARAccountRef.FullName.SetValue(strValue)
                    End If
                End If

                'Txn Date
                strValue = dt(0).Item(11)
                If strValue <> "" Then
                    ' A date or amount that does not parse is skipped, so the field stays unset
                    ' and no error is raised.
                    If Date.TryParse(strValue, dtValue) Then
                        receivepayment.TxnDate.SetValue(dtValue)
                    End If
                End If

                'Reference number
                strValue = dt(0).Item(12)
                If strValue <> "" Then
                    ' The reference number is cut to its first 20 characters, so a 25-character
                    ' value keeps only its first 20.
                    receivepayment.RefNumber.SetValue(Left(strValue, 20))
                End If

                'Total Amount
                strValue = dt(0).Item(13)
                If strValue <> "" Then
                    If Double.TryParse(strValue, dblValue) Then
                        receivepayment.TotalAmount.SetValue(dblValue)
                    End If
                End If

                'PaymentMethod
                strValue = dt(0).Item(14)
                If strValue <> "" Then
                    If QBUtilities.IsListID(strValue) Then
                        receivepayment.PaymentMethodRef.ListID.SetValue(strValue)
                    Else
                        receivepayment.PaymentMethodRef.FullName.SetValue(strValue)
                    End If
                End If

                'Memo
                strValue = dt(0).Item(15)
                If strValue <> "" Then
                    ' The memo is cut to its first 4095 characters.
                    receivepayment.Memo.SetValue(Left(strValue, 4095))
                End If

                'Deposit to Account
                strValue = dt(0).Item(16)
                If strValue <> "" Then
                    If QBUtilities.IsListID(strValue) Then
                        receivepayment.DepositToAccountRef.ListID.SetValue(strValue)
                    Else
                        receivepayment.DepositToAccountRef.FullName.SetValue(strValue)
                    End If
                End If

                'IsAutoApply
                Dim bAutoApply As Boolean = True
                ' An explicit value in column 17 that parses as a boolean decides the mode. A
                ' blank column means auto-apply, unless the first row has a Txn ID in column 18,
                ' in which case the payment is applied line by line.
                strValue = dt(0).Item(17)
                If strValue <> "" Then
                    strValue = QBUtilities.ParseBoolean(strValue)
                    If Not Boolean.TryParse(strValue, bAutoApply) Then
                        If dt(0).Item(18) <> "" Then
                            bAutoApply = False
                        End If
                    End If
                Else
                    If dt(0).Item(18) <> "" Then
                        bAutoApply = False
                    End If

                End If
                ' With auto-apply on, no lines are sent. Otherwise every row is scanned, and only
                ' rows with a Txn ID become lines. For example, three rows with Txn IDs in rows 1
                ' and 3 give two applied lines, and row 2's amounts are ignored.
                If bAutoApply Then
                    receivepayment.ORApplyPayment.IsAutoApply.SetValue(bAutoApply)
                Else
                    Dim rowItem As DataRow
                    For Each rowItem In dt.Rows
                        'Txn ID
                        strValue = rowItem.Item(18)
                        If strValue <> "" Then
                            ' Each line is appended before its fields are set, so a line whose
                            ' amount does not parse is still sent with only its Txn ID.
                            Dim appliedToTxn As QBFC13Lib.IAppliedToTxnAdd = receivepayment.ORApplyPayment.AppliedToTxnAddList.Append()
                            appliedToTxn.TxnID.SetValue(strValue)

                            'Payment Amount
                            strValue = rowItem.Item(19)
                            If strValue <> "" Then
                                If Double.TryParse(strValue, dblValue) Then
                                    appliedToTxn.PaymentAmount.SetValue(dblValue)
                                End If
                            End If

                            'Discount Amount
                            strValue = rowItem.Item(20)
                            If strValue <> "" Then
                                If Double.TryParse(strValue, dblValue) Then
                                    appliedToTxn.DiscountAmount.SetValue(dblValue)
                                End If
                            End If

                            ' Discount Account

                            strValue = rowItem.Item(21)
                            If strValue <> "" Then
                                If QBUtilities.IsListID(strValue) Then
                                    appliedToTxn.DiscountAccountRef.ListID.SetValue(strValue)
                                Else

                                    appliedToTxn.DiscountAccountRef.FullName.SetValue(strValue)
                                End If
                            End If

                            'Discount Class
                            strValue = rowItem.Item(22)
                            If strValue <> "" Then
                                If QBUtilities.IsListID(strValue) Then
                                    appliedToTxn.DiscountClassRef.ListID.SetValue(strValue)
                                Else

                                    appliedToTxn.DiscountClassRef.FullName.SetValue(strValue)
                                End If
                            End If
                        End If

                    Next
                End If

                ' Execute the query
                Dim oResponse As QBFC13Lib.IResponse = Connection.ProcessSingleRequest(msgSetRequest, "Quickbooks Receive Payment", JobID)

                ' A missing response and a response of the wrong type are reported separately, so
                ' the exception message tells which stage failed.
                If Not oResponse Is Nothing Then

                    ' Only a receive-payment add response counts as success. Any other type is
                    ' raised together with its status code and message.
                    If oResponse.Type.GetValue() = QBFC13Lib.ENResponseType.rtReceivePaymentAddRs Then
                        ' Get the response list

                        Dim retRP As QBFC13Lib.IReceivePaymentRet = TryCast(oResponse.Detail, QBFC13Lib.IReceivePaymentRet)

                        ' The log labels the record with column 0 of the first row. The reference
                        ' number is read only when the response carries one, so a payment without
                        ' one logs an empty number.
                        LogHelper.Log(dt(0).Item(0) & " -> Receive Payment " & If(retRP.RefNumber Is Nothing, "", retRP.RefNumber.GetValue) & " added.", "QuickBooks Receive Payment", JobID)
                        JobResult.IncrementRecordExport()
                    Else
                        Throw New ApplicationException("QB Receive Payment was not added." & vbNewLine & "Status Code:" & oResponse.StatusCode & vbNewLine & "Message:" & oResponse.StatusMessage)
                    End If

                Else
                    Throw New ApplicationException("QB Receive Payment: No response was received back from QuickBooks.")
                End If

            Else
                Throw New ApplicationException("QB Receive Payment: At least one required field is empty, or the export format is incorrect.")
            End If
        Else
            Throw New ApplicationException("QuickBooks is not connected.")
        End If


    End Function

    ''' <summary>
    ''' An empty table fails. Every row must have a customer and a total amount, even though
    ''' AddRecord reads those header fields from the first row only.
    ''' </summary>
    Private Shared Function ValidateTable(ByVal dt As DataTable) As Boolean
        If dt.Rows.Count = 0 Then
            Return False
        End If

        Dim rowItem As DataRow
        For Each rowItem In dt.Rows
            If rowItem(9) = "" Then Return False 'Customer
            If rowItem(13) = "" Then Return False 'Total Amount
        Next

        Return True

    End Function


End Class
