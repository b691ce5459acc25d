' Exports one row of a vendor table to QuickBooks through the QBFC request API, either adding a
' new vendor or modifying an existing one. LoadSchema lists the columns the export expects, with
' positions 9 to 52. AddRecord reads those same positions from the first row of the caller's
' table. AddRecord validates the table, builds a request in the connection's message set and sends
' it. For an update it sends two requests in order: a lookup to get the vendor's ListID and
' EditSequence, then the modify request. It logs and counts each success on the shared JobResult,
' and it reports every failure by throwing ApplicationException.
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Utilities
Imports QBFC13Lib
Imports System.Runtime.InteropServices
Imports System.Web.Script.Serialization

Public Class QBVendor

    ''' <summary>
    ''' Resets the dataset and adds one schema row per exported column. The fourth argument (9 to
    ''' 52) matches the column index that AddRecord reads, so the two lists must be changed
    ''' together. Columns marked ‡ are the ones AddRecord accepts either as a ListID or as a full
    ''' name. "Name *" is required unless "Existing Vendor ‡" is filled, as ValidateTable enforces.
    ''' The last argument is 2 for Credit Limit, 0 for the two yes/no columns and 4 for the rest.
    ''' </summary>
    Public Shared Sub LoadSchema(ByVal dt As SchemaDataSet)
        ' Clear empties every table in the dataset, so calling this twice does not duplicate the
        ' schema rows.
        dt.Clear()
        dt.Schema.AddSchemaRow("", 0, False, 9, False, "Existing Vendor ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 10, False, "Name *", 4)
        dt.Schema.AddSchemaRow("", 0, False, 11, False, "Company Name", 4)
        dt.Schema.AddSchemaRow("", 0, False, 12, False, "Salutation", 4)
        dt.Schema.AddSchemaRow("", 0, False, 13, False, "First Name", 4)
        dt.Schema.AddSchemaRow("", 0, False, 14, False, "Middle Initial", 4)
        dt.Schema.AddSchemaRow("", 0, False, 15, False, "Last Name", 4)
        dt.Schema.AddSchemaRow("", 0, False, 16, False, "Job Title", 4)
        dt.Schema.AddSchemaRow("", 0, False, 17, False, "Contact", 4)
        dt.Schema.AddSchemaRow("", 0, False, 18, False, "Phone", 4)
        dt.Schema.AddSchemaRow("", 0, False, 19, False, "Fax", 4)
        dt.Schema.AddSchemaRow("", 0, False, 20, False, "Alt. Phone", 4)
        dt.Schema.AddSchemaRow("", 0, False, 21, False, "Alt. Contact", 4)
        dt.Schema.AddSchemaRow("", 0, False, 22, False, "Email", 4)
        dt.Schema.AddSchemaRow("", 0, False, 23, False, "Vendor Address 1", 4)
        dt.Schema.AddSchemaRow("", 0, False, 24, False, "Vendor Address 2", 4)
        dt.Schema.AddSchemaRow("", 0, False, 25, False, "Vendor Address 3", 4)
        dt.Schema.AddSchemaRow("", 0, False, 26, False, "Vendor Address 4", 4)
        dt.Schema.AddSchemaRow("", 0, False, 27, False, "Vendor City", 4)
        dt.Schema.AddSchemaRow("", 0, False, 28, False, "Vendor State", 4)
        dt.Schema.AddSchemaRow("", 0, False, 29, False, "Vendor Zip", 4)
        dt.Schema.AddSchemaRow("", 0, False, 30, False, "Vendor Country", 4)
        dt.Schema.AddSchemaRow("", 0, False, 31, False, "Vendor Address Note", 4)
        dt.Schema.AddSchemaRow("", 0, False, 32, False, "Ship Address 1", 4)
        dt.Schema.AddSchemaRow("", 0, False, 33, False, "Ship Address 2", 4)
        dt.Schema.AddSchemaRow("", 0, False, 34, False, "Ship Address 3", 4)
        dt.Schema.AddSchemaRow("", 0, False, 35, False, "Ship Address 4", 4)
        dt.Schema.AddSchemaRow("", 0, False, 36, False, "Ship City", 4)
        dt.Schema.AddSchemaRow("", 0, False, 37, False, "Ship State", 4)
        dt.Schema.AddSchemaRow("", 0, False, 38, False, "Ship Zip", 4)
        dt.Schema.AddSchemaRow("", 0, False, 39, False, "Ship Country", 4)
        dt.Schema.AddSchemaRow("", 0, False, 40, False, "Ship Address Note", 4)
        dt.Schema.AddSchemaRow("", 0, False, 41, False, "Vendor Type ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 42, False, "Vendor Class ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 43, False, "Name On Check", 4)
        dt.Schema.AddSchemaRow("", 0, False, 44, False, "Account Number", 4)
        dt.Schema.AddSchemaRow("", 0, False, 45, False, "Notes", 4)
        dt.Schema.AddSchemaRow("", 0, False, 46, False, "Credit Limit", 2)
        dt.Schema.AddSchemaRow("", 0, False, 47, False, "Tax Identity", 4)
        dt.Schema.AddSchemaRow("", 0, False, 48, False, "1099 Eligible", 0)
        dt.Schema.AddSchemaRow("", 0, False, 49, False, "Billing Rate ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 50, False, "Currency ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 51, False, "Terms ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 52, False, "Is Active", 0)
    End Sub

    ''' <summary>
    ''' Only dt row 0 is exported, even though ValidateTable checks every row. JobResult is
    ''' incremented once per successful add or modify. Each failure path throws instead of returning
    ''' a status, so the caller must catch to keep a job running.
    ''' </summary>
    Public Shared Sub AddRecord(ByRef Connection As QBConnection, ByVal dt As DataTable, ByVal JobID As System.Guid, ByRef JobResult As JobResult)
        If Connection.IsConnected = False Then
            Throw New System.ApplicationException("QuickBooks is not connected.")
        End If

        ' Validation runs before anything is appended to the request set, so a bad table leaves
        ' the connection's request untouched.
        If ValidateTable(dt) = False Then
            Throw New System.ApplicationException("QB Vendor: At least one required field is empty, or the export format is incorrect.")
        End If

        Dim SendRequest As QBFC13Lib.IMsgSetRequest = Connection.GetMsgSetRequest
        ' Clears any requests already appended to the returned set, so only this vendor's request
        ' (or lookup) is sent.
        SendRequest.ClearRequests()

        ' Records which branch built the request, so a failed response can say "added" or
        ' "updated" in its exception text.
        Dim AddFlag As Boolean

        'vendor
        Dim value As String = dt(0)(9)
        ' An empty "Existing Vendor" cell means create a new vendor; any other value identifies a
        ' vendor to modify.
        If value = "" Then
            AddFlag = True

            'add
            Dim VendorAdd As QBFC13Lib.IVendorAdd = SendRequest.AppendVendorAddRq

            value = dt(0)(10)
            ' Left caps each string at the length passed to it and returns shorter strings
            ' unchanged. For example, a 50-character name is cut to its first 41 characters, while
            ' a 10-character name is sent whole.
            If value <> "" Then VendorAdd.Name.SetValue(Left(value, 41))

            value = dt(0)(11)
            If value <> "" Then VendorAdd.CompanyName.SetValue(Left(value, 41))

            value = dt(0)(12)
            If value <> "" Then VendorAdd.Salutation.SetValue(Left(value, 15))

            value = dt(0)(13)
            If value <> "" Then VendorAdd.FirstName.SetValue(Left(value, 25))

            value = dt(0)(14)
            If value <> "" Then VendorAdd.MiddleName.SetValue(Left(value, 5))

            value = dt(0)(15)
            If value <> "" Then VendorAdd.LastName.SetValue(Left(value, 25))

            value = dt(0)(16)
            If value <> "" Then VendorAdd.JobTitle.SetValue(Left(value, 41))

            value = dt(0)(17)
            If value <> "" Then VendorAdd.Contact.SetValue(Left(value, 41))

            value = dt(0)(18)
            If value <> "" Then VendorAdd.Phone.SetValue(Left(value, 21))

            value = dt(0)(19)
            If value <> "" Then VendorAdd.Fax.SetValue(Left(value, 21))

            value = dt(0)(20)
            If value <> "" Then VendorAdd.AltPhone.SetValue(Left(value, 21))

            value = dt(0)(21)
            If value <> "" Then VendorAdd.AltContact.SetValue(Left(value, 41))

            value = dt(0)(22)
            ' Email is allowed far more characters (1023) than the other contact fields, and Notes
            ' further down allows 4095.
            If value <> "" Then VendorAdd.Email.SetValue(Left(value, 1023))

            '23-31
            value = dt(0)(23)
            ' Vendor address lines, city, state, postal code, country and note come from columns
            ' 23 to 31, in the same order as the schema.
            If value <> "" Then VendorAdd.VendorAddress.Addr1.SetValue(Left(value, 41))

            value = dt(0)(24)
            If value <> "" Then VendorAdd.VendorAddress.Addr2.SetValue(Left(value, 41))

            value = dt(0)(25)
            If value <> "" Then VendorAdd.VendorAddress.Addr3.SetValue(Left(value, 41))

            value = dt(0)(26)
            If value <> "" Then VendorAdd.VendorAddress.Addr4.SetValue(Left(value, 41))

            value = dt(0)(27)
            If value <> "" Then VendorAdd.VendorAddress.City.SetValue(Left(value, 31))

            value = dt(0)(28)
            If value <> "" Then VendorAdd.VendorAddress.State.SetValue(Left(value, 21))

            value = dt(0)(29)
            If value <> "" Then VendorAdd.VendorAddress.PostalCode.SetValue(Left(value, 13))

            value = dt(0)(30)
            If value <> "" Then VendorAdd.VendorAddress.Country.SetValue(Left(value, 31))

            value = dt(0)(31)
            If value <> "" Then VendorAdd.VendorAddress.Note.SetValue(Left(value, 41))

            '32-40
            value = dt(0)(32)
            ' Shipping address columns 32 to 40 mirror the vendor address layout, with the same
            ' length caps.
            If value <> "" Then VendorAdd.ShipAddress.Addr1.SetValue(Left(value, 41))

            value = dt(0)(33)
            If value <> "" Then VendorAdd.ShipAddress.Addr2.SetValue(Left(value, 41))

            value = dt(0)(34)
            If value <> "" Then VendorAdd.ShipAddress.Addr3.SetValue(Left(value, 41))

            value = dt(0)(35)
            If value <> "" Then VendorAdd.ShipAddress.Addr4.SetValue(Left(value, 41))

            value = dt(0)(36)
            If value <> "" Then VendorAdd.ShipAddress.City.SetValue(Left(value, 31))

            value = dt(0)(37)
            If value <> "" Then VendorAdd.ShipAddress.State.SetValue(Left(value, 21))

            value = dt(0)(38)
            If value <> "" Then VendorAdd.ShipAddress.PostalCode.SetValue(Left(value, 13))

            value = dt(0)(39)
            If value <> "" Then VendorAdd.ShipAddress.Country.SetValue(Left(value, 31))

            value = dt(0)(40)
            If value <> "" Then VendorAdd.ShipAddress.Note.SetValue(Left(value, 41))

            'refnumber
            value = dt(0)(41)
            ' Reference columns may hold a ListID or a full name. QBUtilities.IsListID decides
            ' which, and only one of the two ref fields is set.
            If value <> "" Then
                If QBUtilities.IsListID(value) = True Then
                    VendorAdd.VendorTypeRef.ListID.SetValue(value)
                Else
                    VendorAdd.VendorTypeRef.FullName.SetValue(value)
                End If
            End If

            value = dt(0)(42)
            If value <> "" Then
                If QBUtilities.IsListID(value) = True Then
                    VendorAdd.ClassRef.ListID.SetValue(value)
                Else
                    VendorAdd.ClassRef.FullName.SetValue(value)
                End If
            End If

            value = dt(0)(43)
            If value <> "" Then VendorAdd.NameOnCheck.SetValue(Left(value, 41))

            value = dt(0)(44)
            If value <> "" Then VendorAdd.AccountNumber.SetValue(Left(value, 99))

            value = dt(0)(45)
            If value <> "" Then VendorAdd.Notes.SetValue(Left(value, 4095))

            value = dt(0)(46)
            ' Unparsable amounts are skipped silently rather than failing the export.
            ' Double.TryParse uses the current culture, so under en-US "1,500.00" becomes 1500,
            ' while "abc" leaves CreditLimit unset.
            If value <> "" Then
                Dim CreditLimit As Double
                If Double.TryParse(value, CreditLimit) Then VendorAdd.CreditLimit.SetValue(CreditLimit)
            End If

            value = dt(0)(47)
            ' Unlike the other text fields, the tax identifier is passed without a length cap.
            If value <> "" Then VendorAdd.VendorTaxIdent.SetValue(value)

            value = dt(0)(48)
            If value <> "" Then
                ' The cell is normalised through ParseBoolean first. Boolean.TryParse then accepts
                ' only "True" or "False" (case-insensitive, surrounding whitespace ignored), so
                ' any other result leaves the flag unset.
                value = QBUtilities.ParseBoolean(value)
                Dim Result As Boolean
                If Boolean.TryParse(value, Result) Then VendorAdd.IsVendorEligibleFor1099.SetValue(Result)
            End If

            value = dt(0)(49)
            If value <> "" Then
                If QBUtilities.IsListID(value) = True Then
                    VendorAdd.BillingRateRef.ListID.SetValue(value)
                Else
                    VendorAdd.BillingRateRef.FullName.SetValue(value)
                End If
            End If

            value = dt(0)(50)
            If value <> "" Then
                If QBUtilities.IsListID(value) = True Then
                    VendorAdd.CurrencyRef.ListID.SetValue(value)
                Else
                    VendorAdd.CurrencyRef.FullName.SetValue(value)
                End If
            End If

            value = dt(0)(51)
            If value <> "" Then
                If QBUtilities.IsListID(value) = True Then
                    VendorAdd.TermsRef.ListID.SetValue(value)
                Else
                    VendorAdd.TermsRef.FullName.SetValue(value)
                End If
            End If

            value = dt(0)(52)
            If value <> "" Then
                value = QBUtilities.ParseBoolean(value)
                Dim Result As Boolean
                If Boolean.TryParse(value, Result) Then VendorAdd.IsActive.SetValue(Result)
            End If
        Else
            'update
            AddFlag = False

            ' For an update, a query is sent first, because a modify request needs the vendor's
            ' current ListID and EditSequence.
            Dim VendorQuery As QBFC13Lib.IVendorQuery = SendRequest.AppendVendorQueryRq

            ' Looks up by ListID when the cell looks like one, and otherwise by full name.
            If QBUtilities.IsListID(value) = True Then
                VendorQuery.ORVendorListQuery.ListIDList.Add(value)
            Else
                VendorQuery.ORVendorListQuery.FullNameList.Add(value)
            End If

            ' This is the first round trip. The query is processed now, separately from the final
            ' send further down.
            Dim LookupResponse As QBFC13Lib.IResponse = Connection.ProcessSingleRequest(SendRequest, "Vendor Lookup", JobID)

            If LookupResponse IsNot Nothing Then
                If LookupResponse.Type.GetValue = ENResponseType.rtVendorQueryRs Then
                    Dim RetVendList As QBFC13Lib.IVendorRetList = TryCast(LookupResponse.Detail, QBFC13Lib.IVendorRetList)
                    ' The modify request is built only when the lookup returns exactly one vendor.
                    ' Otherwise no VendorMod is appended, and the final response check below
                    ' throws.
                    If RetVendList.Count = 1 Then
                        Dim RetVend As QBFC13Lib.IVendorRet = RetVendList.GetAt(0)

                        ' Removes the already-processed query so that the second send carries only
                        ' the modify request.
                        SendRequest.ClearRequests()

                        Dim VendorMod As QBFC13Lib.IVendorMod = SendRequest.AppendVendorModRq

                        ' QuickBooks rejects a modify whose EditSequence no longer matches the
                        ' stored record. Copying it from the fresh lookup keeps the update in step
                        ' with the vendor as it is right now.
                        VendorMod.ListID.SetValue(RetVend.ListID.GetValue)
                        VendorMod.EditSequence.SetValue(RetVend.EditSequence.GetValue)

                        ' The update sets the same columns, with the same caps and parsing as the
                        ' add branch. An empty cell is omitted, so that field is not part of the
                        ' modification, and a cell cannot be used to blank a field out.
                        value = dt(0)(10)
                        If value <> "" Then VendorMod.Name.SetValue(Left(value, 41))

                        value = dt(0)(11)
                        If value <> "" Then VendorMod.CompanyName.SetValue(Left(value, 41))

                        value = dt(0)(12)
                        If value <> "" Then VendorMod.Salutation.SetValue(Left(value, 15))

                        value = dt(0)(13)
                        If value <> "" Then VendorMod.FirstName.SetValue(Left(value, 25))

                        value = dt(0)(14)
                        If value <> "" Then VendorMod.MiddleName.SetValue(Left(value, 5))

                        value = dt(0)(15)
                        If value <> "" Then VendorMod.LastName.SetValue(Left(value, 25))

                        value = dt(0)(16)
                        If value <> "" Then VendorMod.JobTitle.SetValue(Left(value, 41))

                        value = dt(0)(17)
                        If value <> "" Then VendorMod.Contact.SetValue(Left(value, 41))

                        value = dt(0)(18)
                        If value <> "" Then VendorMod.Phone.SetValue(Left(value, 21))

                        value = dt(0)(19)
                        If value <> "" Then VendorMod.Fax.SetValue(Left(value, 21))

                        value = dt(0)(20)
                        If value <> "" Then VendorMod.AltPhone.SetValue(Left(value, 21))

                        value = dt(0)(21)
                        If value <> "" Then VendorMod.AltContact.SetValue(Left(value, 41))

                        value = dt(0)(22)
                        If value <> "" Then VendorMod.Email.SetValue(Left(value, 1023))

                        '23-31
                        value = dt(0)(23)
                        If value <> "" Then VendorMod.VendorAddress.Addr1.SetValue(Left(value, 41))

                        value = dt(0)(24)
                        If value <> "" Then VendorMod.VendorAddress.Addr2.SetValue(Left(value, 41))

                        value = dt(0)(25)
                        If value <> "" Then VendorMod.VendorAddress.Addr3.SetValue(Left(value, 41))

                        value = dt(0)(26)
                        If value <> "" Then VendorMod.VendorAddress.Addr4.SetValue(Left(value, 41))

                        value = dt(0)(27)
                        If value <> "" Then VendorMod.VendorAddress.City.SetValue(Left(value, 31))

                        value = dt(0)(28)
                        If value <> "" Then VendorMod.VendorAddress.State.SetValue(Left(value, 21))

                        value = dt(0)(29)
                        If value <> "" Then VendorMod.VendorAddress.PostalCode.SetValue(Left(value, 13))

                        value = dt(0)(30)
                        If value <> "" Then VendorMod.VendorAddress.Country.SetValue(Left(value, 31))

                        value = dt(0)(31)
                        If value <> "" Then VendorMod.VendorAddress.Note.SetValue(Left(value, 41))

                        '32-40
                        value = dt(0)(32)
                        If value <> "" Then VendorMod.ShipAddress.Addr1.SetValue(Left(value, 41))

                        value = dt(0)(33)
                        If value <> "" Then VendorMod.ShipAddress.Addr2.SetValue(Left(value, 41))

                        value = dt(0)(34)
                        If value <> "" Then VendorMod.ShipAddress.Addr3.SetValue(Left(value, 41))

                        value = dt(0)(35)
                        If value <> "" Then VendorMod.ShipAddress.Addr4.SetValue(Left(value, 41))

                        value = dt(0)(36)
                        If value <> "" Then VendorMod.ShipAddress.City.SetValue(Left(value, 31))

                        value = dt(0)(37)
                        If value <> "" Then VendorMod.ShipAddress.State.SetValue(Left(value, 21))

                        value = dt(0)(38)
                        If value <> "" Then VendorMod.ShipAddress.PostalCode.SetValue(Left(value, 13))

                        value = dt(0)(39)
                        If value <> "" Then VendorMod.ShipAddress.Country.SetValue(Left(value, 31))

                        value = dt(0)(40)
                        If value <> "" Then VendorMod.ShipAddress.Note.SetValue(Left(value, 41))

                        'refnumber
                        value = dt(0)(41)
                        If value <> "" Then
                            If QBUtilities.IsListID(value) = True Then
                                VendorMod.VendorTypeRef.ListID.SetValue(value)
                            Else
                                VendorMod.VendorTypeRef.FullName.SetValue(value)
                            End If
                        End If

                        value = dt(0)(42)
                        If value <> "" Then
                            If QBUtilities.IsListID(value) = True Then
                                VendorMod.ClassRef.ListID.SetValue(value)
                            Else
                                VendorMod.ClassRef.FullName.SetValue(value)
                            End If
                        End If

                        value = dt(0)(43)
                        If value <> "" Then VendorMod.NameOnCheck.SetValue(Left(value, 41))

                        value = dt(0)(44)
                        If value <> "" Then VendorMod.AccountNumber.SetValue(Left(value, 99))

                        value = dt(0)(45)
                        If value <> "" Then VendorMod.Notes.SetValue(Left(value, 4095))

                        value = dt(0)(46)
                        If value <> "" Then
                            Dim CreditLimit As Double
                            If Double.TryParse(value, CreditLimit) Then VendorMod.CreditLimit.SetValue(CreditLimit)
                        End If

                        value = dt(0)(47)
                        If value <> "" Then VendorMod.VendorTaxIdent.SetValue(value)

                        value = dt(0)(48)
                        If value <> "" Then
                            value = QBUtilities.ParseBoolean(value)
                            Dim Result As Boolean
                            If Boolean.TryParse(value, Result) Then VendorMod.IsVendorEligibleFor1099.SetValue(Result)
                        End If

                        value = dt(0)(49)
                        If value <> "" Then
                            If QBUtilities.IsListID(value) = True Then
                                VendorMod.BillingRateRef.ListID.SetValue(value)
                            Else
                                VendorMod.BillingRateRef.FullName.SetValue(value)
                            End If
                        End If

                        value = dt(0)(50)
                        If value <> "" Then
                            If QBUtilities.IsListID(value) = True Then
                                VendorMod.CurrencyRef.ListID.SetValue(value)
                            Else
                                VendorMod.CurrencyRef.FullName.SetValue(value)
                            End If
                        End If

                        value = dt(0)(51)
                        If value <> "" Then
                            If QBUtilities.IsListID(value) = True Then
                                VendorMod.TermsRef.ListID.SetValue(value)
                            Else
                                VendorMod.TermsRef.FullName.SetValue(value)
                            End If
                        End If

                        value = dt(0)(52)
                        If value <> "" Then
                            value = QBUtilities.ParseBoolean(value)
                            Dim Result As Boolean
                            If Boolean.TryParse(value, Result) Then VendorMod.IsActive.SetValue(Result)
                        End If
                    End If
                End If
            End If
        End If

        ' This is the second round trip, or the only one for an add. It sends whatever the request
        ' set holds at this point.
        Dim ResponseMsgSet As QBFC13Lib.IResponse = Connection.ProcessSingleRequest(SendRequest, "Quickbooks Vendor", JobID)

        If ResponseMsgSet IsNot Nothing Then
            ' Success is judged by the response type alone. Both the add and the modify response
            ' carry the resulting VendorRet, whose name is logged.
            If ResponseMsgSet.Type.GetValue = ENResponseType.rtVendorAddRs Then
                Dim RetVend As QBFC13Lib.IVendorRet = TryCast(ResponseMsgSet.Detail, QBFC13Lib.IVendorRet)
                LogHelper.Log("Vendor " & RetVend.Name.GetValue() & " added.", "QuickBooks Vendor", JobID, TraceEventType.Information)
                JobResult.IncrementRecordExport()
            ElseIf ResponseMsgSet.Type.GetValue = ENResponseType.rtVendorModRs Then
                Dim RetVend As QBFC13Lib.IVendorRet = TryCast(ResponseMsgSet.Detail, QBFC13Lib.IVendorRet)
                LogHelper.Log("Vendor " & RetVend.Name.GetValue() & " updated.", "QuickBooks Vendor", JobID, TraceEventType.Information)
                JobResult.IncrementRecordExport()
            Else
                ' Any other response type counts as a failure. The exception includes QuickBooks'
                ' status code and message, worded according to which branch ran.
                If AddFlag = True Then
                    Throw New System.ApplicationException("QB Vendor was not added." & vbNewLine & "Status Code:" & ResponseMsgSet.StatusCode & vbNewLine & "Message:" & ResponseMsgSet.StatusMessage)
                Else
                    Throw New System.ApplicationException("QB Vendor was not updated." & vbNewLine & "Status Code:" & ResponseMsgSet.StatusCode & vbNewLine & "Message:" & ResponseMsgSet.StatusMessage)
                End If
            End If
        Else
            ' A null response from ProcessSingleRequest is treated as a failed export.
            Throw New System.ApplicationException("QB Vendor: No response was received back from QuickBooks.")
        End If
    End Sub

    ''' <summary>
    ''' Returns False for an empty table, or when any row lacks both an existing-vendor identifier
    ''' (column 9) and a name (column 10). Otherwise it returns True.
    ''' </summary>
    Private Shared Function ValidateTable(ByVal dt As DataTable) As Boolean
        If dt.Rows.Count = 0 Then Return False
        Dim ExportValid As Boolean = True
        For Each Row As DataRow In dt.Rows
            ' Because And does not short-circuit, both cells are read for every row. A row with
            ' column 9 "" and column 10 "Acme" passes. A row where both are "" fails the whole
            ' table and stops the loop at once.
            If Row(9) = "" And Row(10) = "" Then 'missing both identifier and Name
                ExportValid = False
                Exit For
            End If
        Next
        Return ExportValid
    End Function

End Class
