' Copies one row of a customer DataTable into QuickBooks through the QBFC13 request API, either
' creating a new customer or changing an existing one. LoadSchema fills a SchemaDataSet with the
' field list, numbering each field from 9 to 65 to match the column position AddRecord reads from
' the row. AddRecord needs an open QBConnection and checks the table with ValidateTable. It then
' builds one add or modify request in the connection's message set and sends it with
' ProcessSingleRequest. To modify a customer it first sends a lookup through the same message set
' to fetch the ListID and EditSequence, so the two round trips must happen in that order. Success
' is logged and counted on the JobResult, and the outcomes it rejects are raised as
' ApplicationException.
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Utilities

''' <summary>
''' Holds no state; its members are Shared and are called without an instance.
''' </summary>
Public Class QBCustomer


    ''' <summary>
    ''' Rebuilds the field definitions for a customer export. Fields are added in column order, and
    ''' each fourth argument equals the column index AddRecord reads for that field, so adding or
    ''' renumbering a row here must be matched by the dt(0)(n) reads in AddRecord and ValidateTable.
    ''' </summary>
    Public Shared Sub LoadSchema(dt As SchemaDataSet)
        ' Clearing first lets the method run on a data set that already holds rows without
        ' duplicating the field list.
        dt.Clear()

        ' Column 9 decides the path in AddRecord: text here modifies the customer it names, and an
        ' empty value adds a new one. Every field whose label carries ‡ is read by AddRecord as a
        ' reference. It is sent as a ListID when QBUtilities.IsListID accepts the text and as a
        ' full name otherwise.
        dt.Schema.AddSchemaRow("", 0, False, 9, False, "Existing Customer ‡", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 10, False, "Parent Customer ‡", SchemaHelper.DataTypes.text)
        ' ValidateTable rejects a row only when both this column and column 9 are empty, so a
        ' modify can leave the name blank and keep the stored one.
        dt.Schema.AddSchemaRow("", 0, False, 11, False, "Name *", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 12, False, "Company Name", SchemaHelper.DataTypes.text)
        ' Columns 13 and 14 are applied only when a new customer is added; the modify path never
        ' reads them.
        dt.Schema.AddSchemaRow("", 0, False, 13, False, "Opening Balance", SchemaHelper.DataTypes.float)
        dt.Schema.AddSchemaRow("", 0, False, 14, False, "Opening Balance Date", SchemaHelper.DataTypes.dateandtime)
        dt.Schema.AddSchemaRow("", 0, False, 15, False, "Salutation", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 16, False, "First Name", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 17, False, "Middle Initial", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 18, False, "Last Name", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 19, False, "Contact", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 20, False, "Phone", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 21, False, "Fax", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 22, False, "Alt. Phone", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 23, False, "Alt. Contact", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 24, False, "Email", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 25, False, "Bill Address 1", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 26, False, "Bill Address 2", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 27, False, "Bill Address 3", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 28, False, "Bill Address 4", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 29, False, "Bill City", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 30, False, "Bill State", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 31, False, "Bill Zip", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 32, False, "Bill Country", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 33, False, "Bill Address Note", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 34, False, "Ship Address 1", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 35, False, "Ship Address 2", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 36, False, "Ship Address 3", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 37, False, "Ship Address 4", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 38, False, "Ship City", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 39, False, "Ship State", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 40, False, "Ship Zip", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 41, False, "Ship Country", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 42, False, "Ship Address Note", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 43, False, "Customer Type ‡", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 44, False, "Terms ‡", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 45, False, "Rep ‡", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 46, False, "Sales Tax Code ‡", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 47, False, "Sales Tax Item ‡", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 48, False, "Resale Number", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 49, False, "Price Level ‡", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 50, False, "Account Number", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 51, False, "Credit Limit", SchemaHelper.DataTypes.float)
        ' Declared int here. AddRecord sends these two only when Integer.TryParse accepts the
        ' text, so "7" becomes 7 while "07a" is skipped.
        dt.Schema.AddSchemaRow("", 0, False, 52, False, "Preferred Payment Method ‡", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 53, False, "Credit Card No.", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 54, False, "Expire Month", SchemaHelper.DataTypes.int)
        dt.Schema.AddSchemaRow("", 0, False, 55, False, "Expire Year", SchemaHelper.DataTypes.int)
        dt.Schema.AddSchemaRow("", 0, False, 56, False, "Name On Card", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 57, False, "Credit Card Address", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 58, False, "Credit Card Zip", SchemaHelper.DataTypes.text)
        ' Declared as text, yet AddRecord converts it with CInt, so the cell must hold numeric
        ' text such as "2" rather than a word.
        dt.Schema.AddSchemaRow("", 0, False, 59, False, "Job Status", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 60, False, "Job Start Date", SchemaHelper.DataTypes.dateandtime)
        dt.Schema.AddSchemaRow("", 0, False, 61, False, "Job Projected End", SchemaHelper.DataTypes.dateandtime)
        dt.Schema.AddSchemaRow("", 0, False, 62, False, "Job End Date", SchemaHelper.DataTypes.dateandtime)
        dt.Schema.AddSchemaRow("", 0, False, 63, False, "Job Description", SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 64, False, "Job Type ‡", SchemaHelper.DataTypes.text)
        ' Declared as text; AddRecord turns it into a Boolean, and only the modify path passes it
        ' through QBUtilities.ParseBoolean first.
        dt.Schema.AddSchemaRow("", 0, False, 65, False, "Is Active", SchemaHelper.DataTypes.text)

    End Sub

    ''' <summary>
    ''' Exports the first row of dt as one customer add or modify; only dt(0) is read, even though
    ''' ValidateTable checks every row. The nested Ifs act as guards. Every successful branch ends
    ''' in Return or Throw, so falling past an End If reaches the matching Throw: validation failure
    ''' at the first, no connection at the second. On success the export count on JobResult rises by
    ''' one.
    ''' </summary>
    Public Shared Sub AddRecord(ByRef Connection As QBConnection, dt As DataTable, JobID As Guid, ByRef JobResult As JobResult)
        If Connection.IsConnected Then
            If ValidateTable(dt) Then
                ' The same message set object is reused for the lookup and for the final add or
                ' modify request.
                Dim requestMsgSet As QBFC13Lib.IMsgSetRequest = Connection.GetMsgSetRequest

                ' Clearing here means the set holds only the requests appended below when it is
                ' sent.
                requestMsgSet.ClearRequests()

                ' Column 9 names an existing customer by ListID or full name; an empty value means
                ' create a new one.
                Dim str As String = dt(0)(9)
                ' Parse targets shared by every field below. Each is used only after its TryParse
                ' succeeds, so a value left over from an earlier field is never sent.
                Dim dbDate As Date
                Dim dbBool As Boolean
                Dim dbDouble As Double
                Dim dbInt As Integer
                ' Records which path was taken, so the error text after the final request can say
                ' "added" or "updated".
                Dim dummyBoolean As Boolean

                If str <> "" Then
                    'Modify existing customer
                    'First, find the listid of the existing customer
                    dummyBoolean = False

                    ' The lookup filters by a single ListID or a single full name, chosen by
                    ' QBUtilities.IsListID, so column 9 must identify the customer in one of those
                    ' two forms.
                    Dim CustomerQuery As QBFC13Lib.ICustomerQuery = requestMsgSet.AppendCustomerQueryRq()
                    If QBUtilities.IsListID(str) Then
                        CustomerQuery.ORCustomerListQuery.ListIDList.Add(str)
                    Else
                        CustomerQuery.ORCustomerListQuery.FullNameList.Add(str)
                    End If

                    ' The lookup is sent on its own before the modify is built, because the modify
                    ' needs values that only QuickBooks holds.
                    Dim QBResponse As QBFC13Lib.IResponse = Connection.ProcessSingleRequest(requestMsgSet, "Customer Lookup", JobID)

                    If QBResponse IsNot Nothing Then
                        ' If the response is null, its type is not 1015, or the list does not hold
                        ' exactly one entry, no modify is appended. The lookup request then stays
                        ' in the set and is what the final call sends.
                        If QBResponse.Type.GetValue = 1015 Then
                            Dim AL As QBFC13Lib.ICustomerRetList = TryCast(QBResponse.Detail, QBFC13Lib.ICustomerRetList)

                            ' Zero or several matching customers take the same path as a failed
                            ' lookup.
                            If AL.Count = 1 Then
                                Dim QBRet As QBFC13Lib.ICustomerRet = AL.GetAt(0)

                                ' Removes the lookup request so the final call sends only the
                                ' modify.
                                requestMsgSet.ClearRequests()

                                Dim QBMod As QBFC13Lib.ICustomerMod = requestMsgSet.AppendCustomerModRq()

                                ' The ListID and EditSequence come from the lookup just made.
                                ' QuickBooks accepts a modify only when the EditSequence matches
                                ' the record's current one, so a change made to that customer
                                ' between the two calls makes this modify fail.
                                QBMod.ListID.SetValue(QBRet.ListID.GetValue)
                                QBMod.EditSequence.SetValue(QBRet.EditSequence.GetValue)

                                ' From here each column is copied only when non-empty, so a blank
                                ' cell leaves that field of the existing customer unchanged rather
                                ' than clearing it. Left cuts text to the given length and returns
                                ' shorter text whole: a 50-character name is sent as its first 41
                                ' characters, while a 10-character one goes as is. Parent customer
                                ' and opening balance are not set on this path.
                                str = dt(0)(11)
                                If str <> "" Then QBMod.Name.SetValue(Left(str, 41))
                                str = dt(0)(12)
                                If str <> "" Then QBMod.CompanyName.SetValue(Left(str, 41))
                                str = dt(0)(15)
                                If str <> "" Then QBMod.Salutation.SetValue(Left(str, 15))
                                str = dt(0)(16)
                                If str <> "" Then QBMod.FirstName.SetValue(Left(str, 25))
                                str = dt(0)(17)
                                If str <> "" Then QBMod.MiddleName.SetValue(Left(str, 5))
                                str = dt(0)(18)
                                If str <> "" Then QBMod.LastName.SetValue(Left(str, 25))
                                str = dt(0)(19)
                                If str <> "" Then QBMod.Contact.SetValue(Left(str, 41))
                                str = dt(0)(20)
                                If str <> "" Then QBMod.Phone.SetValue(Left(str, 21))
                                str = dt(0)(21)
                                If str <> "" Then QBMod.Fax.SetValue(Left(str, 21))
                                str = dt(0)(22)
                                If str <> "" Then QBMod.AltPhone.SetValue(Left(str, 21))
                                str = dt(0)(23)
                                If str <> "" Then QBMod.AltContact.SetValue(Left(str, 41))
                                str = dt(0)(24)
                                If str <> "" Then QBMod.Email.SetValue(Left(str, 1023))
                                str = dt(0)(25)
                                ' Address parts are set one by one and independently, so a row can
                                ' change just the city and keep the rest of the stored address.
                                If str <> "" Then QBMod.BillAddress.Addr1.SetValue(Left(str, 41))
                                str = dt(0)(26)
                                If str <> "" Then QBMod.BillAddress.Addr2.SetValue(Left(str, 41))
                                str = dt(0)(27)
                                If str <> "" Then QBMod.BillAddress.Addr3.SetValue(Left(str, 41))
                                str = dt(0)(28)
                                If str <> "" Then QBMod.BillAddress.Addr4.SetValue(Left(str, 41))
                                str = dt(0)(29)
                                If str <> "" Then QBMod.BillAddress.City.SetValue(Left(str, 31))
                                str = dt(0)(30)
                                If str <> "" Then QBMod.BillAddress.State.SetValue(Left(str, 21))
                                str = dt(0)(31)
                                If str <> "" Then QBMod.BillAddress.PostalCode.SetValue(Left(str, 13))
                                str = dt(0)(32)
                                If str <> "" Then QBMod.BillAddress.Country.SetValue(Left(str, 31))
                                str = dt(0)(33)
                                If str <> "" Then QBMod.BillAddress.Note.SetValue(Left(str, 41))
                                str = dt(0)(34)
                                If str <> "" Then QBMod.ShipAddress.Addr1.SetValue(Left(str, 41))
                                str = dt(0)(35)
                                If str <> "" Then QBMod.ShipAddress.Addr2.SetValue(Left(str, 41))
                                str = dt(0)(36)
                                If str <> "" Then QBMod.ShipAddress.Addr3.SetValue(Left(str, 41))
                                str = dt(0)(37)
                                If str <> "" Then QBMod.ShipAddress.Addr4.SetValue(Left(str, 41))
                                str = dt(0)(38)
                                If str <> "" Then QBMod.ShipAddress.City.SetValue(Left(str, 31))
                                str = dt(0)(39)
                                If str <> "" Then QBMod.ShipAddress.State.SetValue(Left(str, 21))
                                str = dt(0)(40)
                                If str <> "" Then QBMod.ShipAddress.PostalCode.SetValue(Left(str, 13))
                                str = dt(0)(41)
                                If str <> "" Then QBMod.ShipAddress.Country.SetValue(Left(str, 31))
                                str = dt(0)(42)
                                If str <> "" Then QBMod.ShipAddress.Note.SetValue(Left(str, 41))
                                str = dt(0)(43)
                                If str <> "" Then
                                    ' Reference fields are never truncated. Text that
                                    ' QBUtilities.IsListID accepts goes into ListID, and anything
                                    ' else into FullName.
                                    If QBUtilities.IsListID(str) Then
                                        QBMod.CustomerTypeRef.ListID.SetValue(str)
                                    Else
                                        QBMod.CustomerTypeRef.FullName.SetValue(str)
                                    End If
                                End If
                                str = dt(0)(44)
                                If str <> "" Then
                                    If QBUtilities.IsListID(str) Then
                                        QBMod.TermsRef.ListID.SetValue(str)
                                    Else
                                        QBMod.TermsRef.FullName.SetValue(str)
                                    End If
                                End If
                                str = dt(0)(45)
                                If str <> "" Then
                                    If QBUtilities.IsListID(str) Then
                                        QBMod.SalesRepRef.ListID.SetValue(str)
                                    Else
                                        QBMod.SalesRepRef.FullName.SetValue(str)
                                    End If
                                End If
                                str = dt(0)(46)
                                If str <> "" Then
                                    If QBUtilities.IsListID(str) Then
                                        QBMod.SalesTaxCodeRef.ListID.SetValue(str)
                                    Else
                                        QBMod.SalesTaxCodeRef.FullName.SetValue(str)
                                    End If
                                End If
                                str = dt(0)(47)
                                If str <> "" Then
                                    If QBUtilities.IsListID(str) Then
                                        QBMod.ItemSalesTaxRef.ListID.SetValue(str)
                                    Else
                                        QBMod.ItemSalesTaxRef.FullName.SetValue(str)
                                    End If
                                End If
                                str = dt(0)(48)
                                If str <> "" Then QBMod.ResaleNumber.SetValue(Left(str, 15))
                                str = dt(0)(49)
                                If str <> "" Then
                                    If QBUtilities.IsListID(str) Then
                                        QBMod.PriceLevelRef.ListID.SetValue(str)
                                    Else
                                        QBMod.PriceLevelRef.FullName.SetValue(str)
                                    End If
                                End If
                                str = dt(0)(50)
                                ' Account number and job description allow up to 99 characters,
                                ' the longest limit here after email's 1023.
                                If str <> "" Then QBMod.AccountNumber.SetValue(Left(str, 99))
                                str = dt(0)(51)
                                ' Double.TryParse follows the current culture. Text that does not
                                ' parse, such as "n/a", is skipped silently instead of failing the
                                ' record.
                                If str <> "" AndAlso Double.TryParse(str, dbDouble) Then QBMod.CreditLimit.SetValue(dbDouble)
                                str = dt(0)(52)
                                If str <> "" Then
                                    If QBUtilities.IsListID(str) Then
                                        QBMod.PreferredPaymentMethodRef.ListID.SetValue(str)
                                    Else
                                        QBMod.PreferredPaymentMethodRef.FullName.SetValue(str)
                                    End If
                                End If
                                str = dt(0)(53)
                                If str <> "" Then QBMod.CreditCardInfo.CreditCardNumber.SetValue(str)
                                str = dt(0)(54)
                                ' Expiry month and year are sent only when they parse as integers.
                                ' No range check is made here, so a month such as 13 reaches
                                ' QuickBooks unchanged.
                                If str <> "" AndAlso Integer.TryParse(str, dbInt) Then QBMod.CreditCardInfo.ExpirationMonth.SetValue(dbInt)
                                str = dt(0)(55)
                                If str <> "" AndAlso Integer.TryParse(str, dbInt) Then QBMod.CreditCardInfo.ExpirationYear.SetValue(dbInt)
                                str = dt(0)(56)
                                If str <> "" Then QBMod.CreditCardInfo.NameOnCard.SetValue(Left(str, 41))
                                str = dt(0)(57)
                                If str <> "" Then QBMod.CreditCardInfo.CreditCardAddress.SetValue(Left(str, 41))
                                str = dt(0)(58)
                                If str <> "" Then QBMod.CreditCardInfo.CreditCardPostalCode.SetValue(Left(str, 41))
                                str = dt(0)(59)
                                ' Unlike the TryParse fields, CInt throws on text that is not
                                ' numeric, which leaves AddRecord before anything is sent. Numeric
                                ' text such as "1" becomes 1.
                                If str <> "" Then QBMod.JobStatus.SetValue(CInt(str))
                                str = dt(0)(60)
                                ' An unparseable date is skipped. Parsing follows the current
                                ' culture, so the same text can be read differently on machines
                                ' with different regional settings.
                                If str <> "" AndAlso Date.TryParse(str, dbDate) Then QBMod.JobStartDate.SetValue(dbDate)
                                str = dt(0)(61)
                                If str <> "" AndAlso Date.TryParse(str, dbDate) Then QBMod.JobProjectedEndDate.SetValue(dbDate)
                                str = dt(0)(62)
                                If str <> "" AndAlso Date.TryParse(str, dbDate) Then QBMod.JobEndDate.SetValue(dbDate)
                                str = dt(0)(63)
                                If str <> "" Then QBMod.JobDesc.SetValue(Left(str, 99))
                                str = dt(0)(64)
                                If str <> "" Then
                                    If QBUtilities.IsListID(str) Then
                                        QBMod.JobTypeRef.ListID.SetValue(str)
                                    Else
                                        QBMod.JobTypeRef.FullName.SetValue(str)
                                    End If
                                End If
                                str = dt(0)(65)
                                If str <> "" Then
                                    ' Only this path normalises the text through
                                    ' QBUtilities.ParseBoolean before Boolean.TryParse; the add
                                    ' path below parses the raw cell.
                                    str = QBUtilities.ParseBoolean(str)
                                    If Boolean.TryParse(str, dbBool) Then QBMod.IsActive.SetValue(dbBool)
                                End If

                                'Let the normal processing happen
                            End If
                        End If
                    End If


                Else
                    'Add a new customer here
                    dummyBoolean = True

                    ' Builds a new customer from the row. As on the modify path, blank cells are
                    ' skipped and text is cut with Left to the same lengths.
                    Dim QBRet As QBFC13Lib.ICustomerAdd = requestMsgSet.AppendCustomerAddRq()

                    ' A parent reference is set only when adding; the modify path never reads
                    ' column 10.
                    str = dt(0)(10)
                    If str <> "" Then
                        If QBUtilities.IsListID(str) Then
                            QBRet.ParentRef.ListID.SetValue(str)
                        Else
                            QBRet.ParentRef.FullName.SetValue(str)
                        End If
                    End If
                    ' Column 9 is empty on this path, so ValidateTable has already required this
                    ' column to be non-empty, and a new customer always gets a name.
                    str = dt(0)(11)
                    If str <> "" Then QBRet.Name.SetValue(Left(str, 41))
                    str = dt(0)(12)
                    If str <> "" Then QBRet.CompanyName.SetValue(Left(str, 41))
                    str = dt(0)(13)
                    ' Opening balance and its date are sent only on add. A value that does not
                    ' parse as a number or a date is dropped without error.
                    If str <> "" AndAlso Double.TryParse(str, dbDouble) Then QBRet.OpenBalance.SetValue(dbDouble)
                    str = dt(0)(14)
                    If str <> "" AndAlso Date.TryParse(str, dbDate) Then QBRet.OpenBalanceDate.SetValue(dbDate)
                    str = dt(0)(15)
                    If str <> "" Then QBRet.Salutation.SetValue(Left(str, 15))
                    str = dt(0)(16)
                    If str <> "" Then QBRet.FirstName.SetValue(Left(str, 25))
                    str = dt(0)(17)
                    If str <> "" Then QBRet.MiddleName.SetValue(Left(str, 5))
                    str = dt(0)(18)
                    If str <> "" Then QBRet.LastName.SetValue(Left(str, 25))
                    str = dt(0)(19)
                    If str <> "" Then QBRet.Contact.SetValue(Left(str, 41))
                    str = dt(0)(20)
                    If str <> "" Then QBRet.Phone.SetValue(Left(str, 21))
                    str = dt(0)(21)
                    If str <> "" Then QBRet.Fax.SetValue(Left(str, 21))
                    str = dt(0)(22)
                    If str <> "" Then QBRet.AltPhone.SetValue(Left(str, 21))
                    str = dt(0)(23)
                    If str <> "" Then QBRet.AltContact.SetValue(Left(str, 41))
                    str = dt(0)(24)
                    If str <> "" Then QBRet.Email.SetValue(Left(str, 1023))
                    str = dt(0)(25)
                    If str <> "" Then QBRet.BillAddress.Addr1.SetValue(Left(str, 41))
                    str = dt(0)(26)
                    If str <> "" Then QBRet.BillAddress.Addr2.SetValue(Left(str, 41))
                    str = dt(0)(27)
                    If str <> "" Then QBRet.BillAddress.Addr3.SetValue(Left(str, 41))
                    str = dt(0)(28)
                    If str <> "" Then QBRet.BillAddress.Addr4.SetValue(Left(str, 41))
                    str = dt(0)(29)
                    If str <> "" Then QBRet.BillAddress.City.SetValue(Left(str, 31))
                    str = dt(0)(30)
                    If str <> "" Then QBRet.BillAddress.State.SetValue(Left(str, 21))
                    str = dt(0)(31)
                    If str <> "" Then QBRet.BillAddress.PostalCode.SetValue(Left(str, 13))
                    str = dt(0)(32)
                    If str <> "" Then QBRet.BillAddress.Country.SetValue(Left(str, 31))
                    str = dt(0)(33)
                    If str <> "" Then QBRet.BillAddress.Note.SetValue(Left(str, 41))
                    str = dt(0)(34)
                    If str <> "" Then QBRet.ShipAddress.Addr1.SetValue(Left(str, 41))
                    str = dt(0)(35)
                    If str <> "" Then QBRet.ShipAddress.Addr2.SetValue(Left(str, 41))
                    str = dt(0)(36)
                    If str <> "" Then QBRet.ShipAddress.Addr3.SetValue(Left(str, 41))
                    str = dt(0)(37)
                    If str <> "" Then QBRet.ShipAddress.Addr4.SetValue(Left(str, 41))
                    str = dt(0)(38)
                    If str <> "" Then QBRet.ShipAddress.City.SetValue(Left(str, 31))
                    str = dt(0)(39)
                    If str <> "" Then QBRet.ShipAddress.State.SetValue(Left(str, 21))
                    str = dt(0)(40)
                    If str <> "" Then QBRet.ShipAddress.PostalCode.SetValue(Left(str, 13))
                    str = dt(0)(41)
                    If str <> "" Then QBRet.ShipAddress.Country.SetValue(Left(str, 31))
                    str = dt(0)(42)
                    If str <> "" Then QBRet.ShipAddress.Note.SetValue(Left(str, 41))
                    str = dt(0)(43)
                    If str <> "" Then
                        If QBUtilities.IsListID(str) Then
                            QBRet.CustomerTypeRef.ListID.SetValue(str)
                        Else
                            QBRet.CustomerTypeRef.FullName.SetValue(str)
                        End If
                    End If
                    str = dt(0)(44)
                    If str <> "" Then
                        If QBUtilities.IsListID(str) Then
                            QBRet.TermsRef.ListID.SetValue(str)
                        Else
                            QBRet.TermsRef.FullName.SetValue(str)
                        End If
                    End If
                    str = dt(0)(45)
                    If str <> "" Then
                        If QBUtilities.IsListID(str) Then
                            QBRet.SalesRepRef.ListID.SetValue(str)
                        Else
                            QBRet.SalesRepRef.FullName.SetValue(str)
                        End If
                    End If
                    str = dt(0)(46)
                    If str <> "" Then
                        If QBUtilities.IsListID(str) Then
                            QBRet.SalesTaxCodeRef.ListID.SetValue(str)
                        Else
                            QBRet.SalesTaxCodeRef.FullName.SetValue(str)
                        End If
                    End If
                    str = dt(0)(47)
                    If str <> "" Then
                        If QBUtilities.IsListID(str) Then
                            QBRet.ItemSalesTaxRef.ListID.SetValue(str)
                        Else
                            QBRet.ItemSalesTaxRef.FullName.SetValue(str)
                        End If
                    End If
                    str = dt(0)(48)
                    If str <> "" Then QBRet.ResaleNumber.SetValue(Left(str, 15))
                    str = dt(0)(49)
                    If str <> "" Then
                        If QBUtilities.IsListID(str) Then
                            QBRet.PriceLevelRef.ListID.SetValue(str)
                        Else
                            QBRet.PriceLevelRef.FullName.SetValue(str)
                        End If
                    End If
                    str = dt(0)(50)
                    If str <> "" Then QBRet.AccountNumber.SetValue(Left(str, 99))
                    str = dt(0)(51)
                    If str <> "" AndAlso Double.TryParse(str, dbDouble) Then QBRet.CreditLimit.SetValue(dbDouble)
                    str = dt(0)(52)
                    If str <> "" Then
                        If QBUtilities.IsListID(str) Then
                            QBRet.PreferredPaymentMethodRef.ListID.SetValue(str)
                        Else
                            QBRet.PreferredPaymentMethodRef.FullName.SetValue(str)
                        End If
                    End If
                    str = dt(0)(53)
                    If str <> "" Then QBRet.CreditCardInfo.CreditCardNumber.SetValue(str)
                    str = dt(0)(54)
                    If str <> "" AndAlso Integer.TryParse(str, dbInt) Then QBRet.CreditCardInfo.ExpirationMonth.SetValue(dbInt)
                    str = dt(0)(55)
                    If str <> "" AndAlso Integer.TryParse(str, dbInt) Then QBRet.CreditCardInfo.ExpirationYear.SetValue(dbInt)
                    str = dt(0)(56)
                    If str <> "" Then QBRet.CreditCardInfo.NameOnCard.SetValue(Left(str, 41))
                    str = dt(0)(57)
                    If str <> "" Then QBRet.CreditCardInfo.CreditCardAddress.SetValue(Left(str, 41))
                    str = dt(0)(58)
                    If str <> "" Then QBRet.CreditCardInfo.CreditCardPostalCode.SetValue(Left(str, 41))
                    str = dt(0)(59)
                    If str <> "" Then QBRet.JobStatus.SetValue(CInt(str))
                    str = dt(0)(60)
                    If str <> "" AndAlso Date.TryParse(str, dbDate) Then QBRet.JobStartDate.SetValue(dbDate)
                    str = dt(0)(61)
                    If str <> "" AndAlso Date.TryParse(str, dbDate) Then QBRet.JobProjectedEndDate.SetValue(dbDate)
                    str = dt(0)(62)
                    If str <> "" AndAlso Date.TryParse(str, dbDate) Then QBRet.JobEndDate.SetValue(dbDate)
                    str = dt(0)(63)
                    If str <> "" Then QBRet.JobDesc.SetValue(Left(str, 99))
                    str = dt(0)(64)
                    If str <> "" Then
                        If QBUtilities.IsListID(str) Then
                            QBRet.JobTypeRef.ListID.SetValue(str)
                        Else
                            QBRet.JobTypeRef.FullName.SetValue(str)
                        End If
                    End If
                    str = dt(0)(65)
                    ' The text does not pass through QBUtilities.ParseBoolean here, so only what
                    ' Boolean.TryParse accepts, such as "true" or "FALSE", sets the flag; anything
                    ' else leaves it unset.
                    If str <> "" AndAlso Boolean.TryParse(str, dbBool) Then QBRet.IsActive.SetValue(dbBool)
                End If

                ' Sends whatever the set now holds: the add request, the modify request, or, after
                ' a failed lookup, the lookup request itself.
                Dim response As QBFC13Lib.IResponse = Connection.ProcessSingleRequest(requestMsgSet, "Quickbooks Customer", JobID)

                If response IsNot Nothing Then
                    ' Type 1016 is logged as an add and type 1057 as an update. In both cases the
                    ' detail is cast to a single customer so its full name can be logged, with
                    ' column 0 of the row as the log line's prefix.
                    If response.Type.GetValue = 1016 Then
                        Dim QBRet As QBFC13Lib.ICustomerRet = TryCast(response.Detail, QBFC13Lib.ICustomerRet)
                        LogHelper.Log(dt(0)(0) & " -> " & "Customer " & QBRet.FullName.GetValue & " added.", "QuickBooks Customer", JobID)
                        ' Each accepted record raises the export count once, whichever path
                        ' produced it.
                        JobResult.IncrementRecordExport()
                        Return
                    Else
                        If response.Type.GetValue = 1057 Then
                            Dim QBRet As QBFC13Lib.ICustomerRet = TryCast(response.Detail, QBFC13Lib.ICustomerRet)
                            LogHelper.Log(dt(0)(0) & " -> " & "Customer " & QBRet.FullName.GetValue & " updated.", "QuickBooks Customer", JobID)
                            JobResult.IncrementRecordExport()
                            Return
                        Else
                            ' Any other response type throws. The wording depends on the path
                            ' taken, and QuickBooks' status code and message are attached.
                            If dummyBoolean Then
                                Throw New ApplicationException("QB Customer was not added." & vbCrLf & "Status Code:" & response.StatusCode & vbCrLf & "Message:" & response.StatusMessage)
                            Else
                                Throw New ApplicationException("QB Customer was not updated." & vbCrLf & "Status Code:" & response.StatusCode & vbCrLf & "Message:" & response.StatusMessage)
                            End If
                        End If
                    End If
                Else
                    ' A null response is reported as a failure of its own, separate from a
                    ' rejected request.
                    Throw New ApplicationException("QB Customer: No response was received back from QuickBooks.")
                End If
                Return
            End If
            ' Reached only when ValidateTable returns False, because every branch inside the block
            ' above ends in Return or Throw.
            Throw New ApplicationException("QB Customer: At least one required field is empty, or the export format is incorrect.")
        End If
        ' Reached only when the connection reports that it is not connected.
        Throw New ApplicationException("QuickBooks is not connected.")
    End Sub

    ''' <summary>
    ''' Returns False for an empty table, or when any row has both column 9 and column 11 empty. One
    ''' such row fails the whole table, even a later row that AddRecord never exports.
    ''' </summary>
    Private Shared Function ValidateTable(dt As DataTable) As Boolean
        If dt.Rows.Count = 0 Then
            Return False
        End If
        Dim r As DataRow

        Dim Valid As Boolean = True
        For Each r In dt.Rows
            ' A row passes if either column holds text, so a modify needs only column 9 and an add
            ' needs only column 11.
            If (r(9) = "" And r(11) = "") Then
                Valid = False
                Exit For
            End If
        Next r
        Return Valid
    End Function


End Class
