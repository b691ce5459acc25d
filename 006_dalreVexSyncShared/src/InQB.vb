' Pulls list and transaction data from QB through the QBFC request/response API and reshapes it
' into ADO.NET tables named "Upload", plus a two-table "Dispatch" DataSet of sales orders and
' their lines. Each Get*Table method splits Job.SQLStatement into field names and keeps those
' found in the matching *Fields array or ending in "_Custom". It adds one column per kept name,
' requests only the elements those columns need, then copies each returned record into a row.
' Methods that build their own QBConnection disconnect it in Finally, while helpers handed a
' connection leave it open. The shared Vars.Inst.EndJobs flag is polled throughout, so a cancelled
' job returns a partly filled table.
Imports dalreVex.Sync.Model.JobDataSet
Imports QBFC13Lib

''' <summary>
''' Holds only Shared members and keeps no state of its own between calls. Each Get* method works on
''' a fresh DataTable or DataSet and its own request set, so calls do not depend on one another. The
''' one exception is MarkSalesOrderAsDispatched, which rewrites the custom field that later dispatch
''' reads select on.
''' </summary>
Public Class InQB

#Region "Fields"

    ''' <summary>
    ''' Allowlist for GetCustomerTable: a requested name becomes a column only if it matches an
    ''' entry here exactly. Enumerable.Contains on a String array compares case-sensitively, so
    ''' "listid" is dropped while "ListID" is kept. The array literal is built anew on every Get, so
    ''' callers cannot alter the list for later calls, and every Contains call made in a loop
    ''' allocates a fresh array.
    ''' </summary>
    Public Shared ReadOnly Property CustomerFields() As String()
        Get
            Return {
                "ListID", "FullName", "ItemSalesTax", "Taxable", "TaxRate", "BillAddress1", "BillAddress2",
                "BillAddress3", "BillAddress4", "BillCity", "BillState", "BillZip", "BillCountry",
                "ShipAddress1", "ShipAddress2", "ShipAddress3", "ShipAddress4", "ShipCity", "ShipState",
                "ShipZip", "ShipCountry", "Phone", "AltPhone", "CompanyName", "Salutation", "FirstName",
                "MiddleName", "LastName", "JobTitle", "Fax", "Email", "Cc", "Contact", "AltContact",
                "CustomerType", "Terms", "SalesRep", "AccountNumber", "PriceLevel", "IsActive",
                "BillAddressBlock1", "BillAddressBlock2", "BillAddressBlock3", "BillAddressBlock4", "BillAddressBlock5",
                "ShipAddressBlock1", "ShipAddressBlock2", "ShipAddressBlock3", "ShipAddressBlock4", "ShipAddressBlock5",
                "Balance", "TotalBalance", "Name"}
        End Get
    End Property

    ''' <summary>
    ''' Comma-separated field list in the same form the Get*Table methods read from
    ''' Job.SQLStatement. Every name in it appears in CustomerFields, so using it as a field list
    ''' yields the tax, tax-rate and billing-address columns with no names discarded.
    ''' </summary>
    Public Shared ReadOnly Property DefaultCustomerFields() As String
        Get
            Return "ListID,FullName,ItemSalesTax,Taxable,TaxRate," _
              & "BillAddress1,BillAddress2,BillAddress3,BillAddress4,BillCity,BillState,BillZip,BillCountry"
        End Get
    End Property

    ''' <summary>
    ''' Allowlist for GetItemTable. Unlike the other lists it carries "PriceLevel", which is not
    ''' read from the item query itself. When PriceLevel is chosen together with Price and ListID or
    ''' FullName, GetItemTable appends extra copies of each item row, one set per active
    ''' fixed-percentage or per-item price level.
    ''' </summary>
    Public Shared ReadOnly Property ItemFields() As String()
        Get
            Return {
                "ListID", "FullName", "Name", "Type", "Taxable", "Price", "SalesDescription", "PriceLevel",
                "IsActive", "QuantityOnHand", "QuantityOnOrder", "QuantityOnSalesOrder"}
        End Get
    End Property

    ''' <summary>
    ''' Default item field list; each name is in ItemFields. It leaves out PriceLevel, so the
    ''' default produces exactly one row per supported item and no price-level copies.
    ''' </summary>
    Public Shared ReadOnly Property DefaultItemFields() As String
        Get
            Return "ListID,FullName,Type,Taxable,Price"
        End Get
    End Property

    ''' <summary>
    ''' Allowlist for GetVendorTable. The eight VendorAddress1-4, VendorCity, VendorState, VendorZip
    ''' and VendorCountry names all come from the single VendorAddress aggregate, which is requested
    ''' whole when any one of them is chosen.
    ''' </summary>
    Public Shared ReadOnly Property VendorFields() As String()
        Get
            Return {
                "ListID", "Name", "VendorAddress1", "VendorAddress2", "VendorAddress3", "VendorAddress4",
                "VendorCity", "VendorState", "VendorZip", "VendorCountry", "IsActive", "Email"}
        End Get
    End Property

    ''' <summary>
    ''' Default vendor field list: list ID, name and the full vendor address, each present in
    ''' VendorFields.
    ''' </summary>
    Public Shared ReadOnly Property DefaultVendorFields() As String
        Get
            Return "ListID,Name,VendorAddress1,VendorAddress2,VendorAddress3,VendorAddress4" _
              & ",VendorCity,VendorState,VendorZip,VendorCountry"
        End Get
    End Property

    ''' <summary>
    ''' Allowlist for GetEmployeeTable. Addr1, Addr2, City, State and PostalCode are read from the
    ''' EmployeeAddress aggregate; there is no country or third address line here.
    ''' </summary>
    Public Shared ReadOnly Property EmployeeFields() As String()
        Get
            Return {
                "ListID", "Name", "Salutation", "FirstName", "MiddleName", "LastName", "JobTitle",
                "Department", "Phone", "Mobile", "AltPhone", "Fax", "Email", "AccountNumber",
                "Addr1", "Addr2", "City", "State", "PostalCode", "IsActive"}
        End Get
    End Property

    ''' <summary>
    ''' Smallest default list: the employee name, phone and email, each present in EmployeeFields.
    ''' </summary>
    Public Shared ReadOnly Property DefaultEmployeeFields() As String
        Get
            Return "Name,Phone,Email"
        End Get
    End Property

    ''' <summary>
    ''' Allowlist for GetShipToAddressTable. CustomerFullName and CustomerIsActive come from the
    ''' parent customer and repeat on every ship-to row of that customer. The remaining names come
    ''' from each individual ship-to entry. No "_Custom" names are honoured for this table.
    ''' </summary>
    Public Shared ReadOnly Property ShipToFields() As String()
        Get
            Return {
                "CustomerFullName", "Name", "Address1", "Address2", "Address3", "Address4", "City",
                "State", "PostalCode", "Country", "Note", "DefaultShipTo", "CustomerIsActive"}
        End Get
    End Property

    ''' <summary>
    ''' Default ship-to field list; each name is in ShipToFields. Address4, Country, Note,
    ''' DefaultShipTo and CustomerIsActive are left out.
    ''' </summary>
    Public Shared ReadOnly Property DefaultShipToFields() As String
        Get
            Return "CustomerFullName,Name,Address1,Address2,Address3,City,State,PostalCode"
        End Get
    End Property

    ''' <summary>
    ''' Allowlist for GetInvoiceTable. Names such as Customer, Class, Terms or InvoiceNumber are
    ''' column names, not QB element names. GetInvoiceTable maps each one to its element
    ''' (CustomerRef, ClassRef, TermsRef, RefNumber and so on) when it builds the request. For ref
    ''' elements it reads the ref's FullName back into the column.
    ''' </summary>
    Public Shared ReadOnly Property InvoiceFields() As String()
        Get
            Return {
                "TxnID", "Customer", "Class", "ARAccount", "Template", "InvoiceDate", "InvoiceNumber",
                "BillAddress1", "BillAddress2", "BillAddress3", "BillAddress4", "BillCity", "BillState",
                "BillZip", "BillCountry", "ShipAddress1", "ShipAddress2", "ShipAddress3", "ShipAddress4",
                "ShipCity", "ShipState", "ShipZip", "ShipCountry", "PONumber", "Terms", "DueDate", "SalesRep",
                "FOB", "ShipDate", "ShipMethod", "Subtotal", "ItemSalesTax", "SalesTaxPercentage",
                "SalesTaxTotal", "AppliedAmount", "BalanceRemaining", "Memo", "CustomerMsg", "CustomerSalesTaxCode",
                "SuggestedDiscountAmount", "SuggestedDiscountDate", "Other"}
        End Get
    End Property

    ''' <summary>
    ''' Default invoice field list: customer, AR account, date, number and three amount totals, each
    ''' present in InvoiceFields.
    ''' </summary>
    Public Shared ReadOnly Property DefaultInvoiceFields() As String
        Get
            Return "Customer,ARAccount,InvoiceDate,InvoiceNumber,Subtotal,SalesTaxTotal,BalanceRemaining"
        End Get
    End Property

#End Region

#Region "Methods"

    ''' <summary>
    ''' Builds an "Upload" table of invoices. Columns come from Job.SQLStatement, filtered through
    ''' InvoiceFields or the "_Custom" suffix. The invoice query is then limited to the matching
    ''' elements, and each returned invoice becomes one row in which every missing element is
    ''' written as an empty string. Paid invoices are left out unless Job.IncludeInactive is True.
    ''' When the connection is not up, the table comes back with no columns and no rows. Any failure
    ''' after connecting is rethrown as an ApplicationException once the connection has been closed.
    ''' </summary>
    Public Shared Function GetInvoiceTable(ByVal Job As JobRow) As DataTable

        Dim Table As New DataTable
        Table.TableName = "Upload"
        ' CaseSensitive False makes string comparisons inside the table, such as Select filters,
        ' sorting and unique checks, ignore case.
        Table.CaseSensitive = False

        ' The connection is built from Job.ExportPath and Job.JobID. When IsConnected is False the
        ' whole Try block is skipped, and the empty table is returned without calling Disconnect.
        Dim Connection As New QBConnection(Job.ExportPath, Job.JobID)
        If Connection.IsConnected Then
            Try
                'Process FieldList from SQLStatement 
                Dim FieldList As String() = Job.SQLStatement.Trim.Split(New String() {","}, StringSplitOptions.RemoveEmptyEntries)    'JOB_DETAIL.SQL_STATEMENT
                ' Set once at least one "_Custom" name is present; it decides whether DataExtRet
                ' and an owner ID are added to the request.
                Dim WithCustomFields As Boolean = False

                'Create fields in table for each expected field
                For Each Field As String In FieldList
                    ' A trimmed name found in InvoiceFields becomes a String column of the same
                    ' name. Giving the same name twice, such as "Memo,Memo", makes Columns.Add
                    ' throw a DuplicateNameException, which the outer Catch turns into an
                    ' ApplicationException.
                    If InvoiceFields.Contains(Field.Trim) Then
                        Table.Columns.Add(Field.Trim)
                    ElseIf Right(Field.Trim, 7) = "_Custom" Then
                        Table.Columns.Add(Field.Trim.Substring(0, Field.Trim.Length - 7))
                        WithCustomFields = True
                    End If
                Next

                ' Cancellation checkpoint. Returning here still runs Finally, so the connection is
                ' closed and the caller receives a table that has columns but no rows.
                If Vars.Inst.EndJobs Then Return Table

                'Set the Query Request
                Dim RequestSet As IMsgSetRequest = Connection.GetMsgSetRequest
                ' Cleared so the set holds only the invoice query appended next, and
                ' ProcessSingleRequest sends that one query.
                RequestSet.ClearRequests()

                If Vars.Inst.EndJobs Then Return Table

                'Add Invoice Request to RequestSet
                Dim RequestQuery As IInvoiceQuery = RequestSet.AppendInvoiceQueryRq()

                'Configure the field list of the query request based on Job detail fields
                If FieldList.Contains("TxnID") Then RequestQuery.IncludeRetElementList.Add("TxnID")
                ' Each selected column adds one element name to IncludeRetElementList, so QB
                ' returns only those parts of each invoice. Elements left out come back as Nothing
                ' and are written as empty strings below. Ref-type columns request the *Ref
                ' element, whose FullName is read later.
                If FieldList.Contains("Customer") Then RequestQuery.IncludeRetElementList.Add("CustomerRef")
                If FieldList.Contains("Class") Then RequestQuery.IncludeRetElementList.Add("ClassRef")
                If FieldList.Contains("ARAccount") Then RequestQuery.IncludeRetElementList.Add("ARAccountRef")
                If FieldList.Contains("Template") Then RequestQuery.IncludeRetElementList.Add("TemplateRef")
                If FieldList.Contains("InvoiceDate") Then RequestQuery.IncludeRetElementList.Add("TxnDate")
                If FieldList.Contains("InvoiceNumber") Then RequestQuery.IncludeRetElementList.Add("RefNumber")
                ' The bill address is one aggregate in the response, so choosing any of its eight
                ' parts requests the whole BillAddress element.
                If FieldList.Contains("BillAddress1") Or FieldList.Contains("BillAddress2") _
                  Or FieldList.Contains("BillAddress3") Or FieldList.Contains("BillAddress4") _
                  Or FieldList.Contains("BillCity") Or FieldList.Contains("BillState") _
                  Or FieldList.Contains("BillZip") Or FieldList.Contains("BillCountry") Then RequestQuery.IncludeRetElementList.Add("BillAddress")
                ' Same rule for the ship address: any one of its eight parts pulls in the whole
                ' ShipAddress aggregate.
                If FieldList.Contains("ShipAddress1") Or FieldList.Contains("ShipAddress2") _
                  Or FieldList.Contains("ShipAddress3") Or FieldList.Contains("ShipAddress4") _
                  Or FieldList.Contains("ShipCity") Or FieldList.Contains("ShipState") _
                  Or FieldList.Contains("ShipZip") Or FieldList.Contains("ShipCountry") Then RequestQuery.IncludeRetElementList.Add("ShipAddress")
                If FieldList.Contains("PONumber") Then RequestQuery.IncludeRetElementList.Add("PONumber")
                If FieldList.Contains("Terms") Then RequestQuery.IncludeRetElementList.Add("TermsRef")
                If FieldList.Contains("DueDate") Then RequestQuery.IncludeRetElementList.Add("DueDate")
                If FieldList.Contains("SalesRep") Then RequestQuery.IncludeRetElementList.Add("SalesRepRef")
                If FieldList.Contains("FOB") Then RequestQuery.IncludeRetElementList.Add("FOB")
                If FieldList.Contains("ShipDate") Then RequestQuery.IncludeRetElementList.Add("ShipDate")
                If FieldList.Contains("ShipMethod") Then RequestQuery.IncludeRetElementList.Add("ShipMethodRef")
                If FieldList.Contains("Subtotal") Then RequestQuery.IncludeRetElementList.Add("Subtotal")
                If FieldList.Contains("ItemSalesTax") Then RequestQuery.IncludeRetElementList.Add("ItemSalesTaxRef")
                If FieldList.Contains("SalesTaxPercentage") Then RequestQuery.IncludeRetElementList.Add("SalesTaxPercentage")
                If FieldList.Contains("SalesTaxTotal") Then RequestQuery.IncludeRetElementList.Add("SalesTaxTotal")
                If FieldList.Contains("AppliedAmount") Then RequestQuery.IncludeRetElementList.Add("AppliedAmount")
                If FieldList.Contains("BalanceRemaining") Then RequestQuery.IncludeRetElementList.Add("BalanceRemaining")
                If FieldList.Contains("Memo") Then RequestQuery.IncludeRetElementList.Add("Memo")
                If FieldList.Contains("CustomerMsg") Then RequestQuery.IncludeRetElementList.Add("CustomerMsgRef")
                If FieldList.Contains("CustomerSalesTaxCode") Then RequestQuery.IncludeRetElementList.Add("CustomerSalesTaxCodeRef")
                If FieldList.Contains("SuggestedDiscountAmount") Then RequestQuery.IncludeRetElementList.Add("SuggestedDiscountAmount")
                If FieldList.Contains("SuggestedDiscountDate") Then RequestQuery.IncludeRetElementList.Add("SuggestedDiscountDate")
                If FieldList.Contains("Other") Then RequestQuery.IncludeRetElementList.Add("Other")
                ' Custom-field values are requested by adding DataExtRet to the element list and
                ' owner ID "0" to OwnerIDList. Every custom-field query in this class, and the
                ' write in MarkSalesOrderAsDispatched, uses that same owner ID.
                If WithCustomFields Then
                    RequestQuery.IncludeRetElementList.Add("DataExtRet")
                    RequestQuery.OwnerIDList.Add("0")
                End If

                'Filter out paid invoices unless inactive objects are selected in the job parameters
                If Job.IsIncludeInactiveNull OrElse Not Job.IncludeInactive Then
                    ' For invoices the include-inactive flag controls paid status rather than
                    ' active status. A null or False flag keeps only unpaid invoices, and True
                    ' returns paid ones as well.
                    RequestQuery.ORInvoiceQuery.InvoiceFilter.PaidStatus.SetValue(ENPaidStatus.psNotPaidOnly)
                Else
                    RequestQuery.ORInvoiceQuery.InvoiceFilter.PaidStatus.SetValue(ENPaidStatus.psAll)
                End If

                ' A fixed, early lower bound on the modified date, set the same way in each list
                ' query of this class.
                RequestQuery.ORInvoiceQuery.InvoiceFilter.ORDateRangeFilter.ModifiedDateRangeFilter.FromModifiedDate.SetValue(Date.Parse("1/1/1971"), True)

                'Make the query request to QB and process the response
                Dim Response As IResponse = Connection.ProcessSingleRequest(RequestSet, "Invoice List", Job.JobID)
                ' A null response, or a response of any other type, skips the row loop. The caller
                ' then gets the columns with no rows rather than an error.
                If Not Response Is Nothing AndAlso Response.Type.GetValue = ENResponseType.rtInvoiceRetList Then
                    Dim RetList As IInvoiceRetList = CType(Response.Detail, IInvoiceRetList)
                    ' A RetList.Count of zero makes the loop run no times. A set EndJobs flag
                    ' stops the loop between invoices and keeps the rows already added.
                    For Index As Integer = 0 To RetList.Count - 1
                        If Vars.Inst.EndJobs Then Exit For

                        'add values to row
                        Dim Item As IInvoiceRet = RetList.GetAt(Index)

                        ' Address parts start as empty strings, so a missing aggregate or a
                        ' missing part still yields "" in the row rather than DBNull.
                        Dim BillAddr1 As String = ""
                        Dim BillAddr2 As String = ""
                        Dim BillAddr3 As String = ""
                        Dim BillAddr4 As String = ""
                        Dim BillCity As String = ""
                        Dim BillState As String = ""
                        Dim BillZip As String = ""
                        Dim BillCountry As String = ""


                        Dim ShipAddr1 As String = ""
                        Dim ShipAddr2 As String = ""
                        Dim ShipAddr3 As String = ""
                        Dim ShipAddr4 As String = ""
                        Dim ShipCity As String = ""
                        Dim ShipState As String = ""
                        Dim ShipZip As String = ""
                        Dim ShipCountry As String = ""

                        ' QBFC gives Nothing for an aggregate or element QB did not send, whether
                        ' it was not requested or the invoice has no value. Each level is
                        ' therefore checked before GetValue is called.
                        If Item.BillAddress IsNot Nothing Then
                            If Item.BillAddress.Addr1 IsNot Nothing Then BillAddr1 = Item.BillAddress.Addr1.GetValue
                            If Item.BillAddress.Addr2 IsNot Nothing Then BillAddr2 = Item.BillAddress.Addr2.GetValue
                            If Item.BillAddress.Addr3 IsNot Nothing Then BillAddr3 = Item.BillAddress.Addr3.GetValue
                            If Item.BillAddress.Addr4 IsNot Nothing Then BillAddr4 = Item.BillAddress.Addr4.GetValue
                            If Item.BillAddress.City IsNot Nothing Then BillCity = Item.BillAddress.City.GetValue
                            If Item.BillAddress.State IsNot Nothing Then BillState = Item.BillAddress.State.GetValue
                            If Item.BillAddress.PostalCode IsNot Nothing Then BillZip = Item.BillAddress.PostalCode.GetValue
                            If Item.BillAddress.Country IsNot Nothing Then BillCountry = Item.BillAddress.Country.GetValue
                        End If

                        If Item.ShipAddress IsNot Nothing Then
                            If Item.ShipAddress.Addr1 IsNot Nothing Then ShipAddr1 = Item.ShipAddress.Addr1.GetValue
                            If Item.ShipAddress.Addr2 IsNot Nothing Then ShipAddr2 = Item.ShipAddress.Addr2.GetValue
                            If Item.ShipAddress.Addr3 IsNot Nothing Then ShipAddr3 = Item.ShipAddress.Addr3.GetValue
                            If Item.ShipAddress.Addr4 IsNot Nothing Then ShipAddr4 = Item.ShipAddress.Addr4.GetValue
                            If Item.ShipAddress.City IsNot Nothing Then ShipCity = Item.ShipAddress.City.GetValue
                            If Item.ShipAddress.State IsNot Nothing Then ShipState = Item.ShipAddress.State.GetValue
                            If Item.ShipAddress.PostalCode IsNot Nothing Then ShipZip = Item.ShipAddress.PostalCode.GetValue
                            If Item.ShipAddress.Country IsNot Nothing Then ShipCountry = Item.ShipAddress.Country.GetValue
                        End If


                        'Create Row
                        Dim Row As DataRow = Table.NewRow
                        ' Values are written only for columns the job asked for. A column whose
                        ' element is Nothing receives "" instead of being left DBNull.
                        If Table.Columns.Contains("TxnID") Then Row("TxnID") = If(Item.TxnID Is Nothing, "", Item.TxnID.GetValue)
                        ' For ref elements only the referenced record's FullName is exported, not
                        ' its ListID.
                        If Table.Columns.Contains("Customer") Then Row("Customer") = If(Item.CustomerRef Is Nothing, "", Item.CustomerRef.FullName.GetValue)
                        If Table.Columns.Contains("Class") Then Row("Class") = If(Item.ClassRef Is Nothing, "", Item.ClassRef.FullName.GetValue)
                        If Table.Columns.Contains("ARAccount") Then Row("ARAccount") = If(Item.ARAccountRef Is Nothing, "", Item.ARAccountRef.FullName.GetValue)
                        If Table.Columns.Contains("Template") Then Row("Template") = If(Item.TemplateRef Is Nothing, "", Item.TemplateRef.FullName.GetValue)
                        ' Dates are formatted with ToShortDateString, so the text follows the
                        ' current culture of the process running the job.
                        If Table.Columns.Contains("InvoiceDate") Then Row("InvoiceDate") = If(Item.TxnDate Is Nothing, "", Item.TxnDate.GetValue.ToShortDateString)
                        If Table.Columns.Contains("InvoiceNumber") Then Row("InvoiceNumber") = If(Item.RefNumber Is Nothing, "", Item.RefNumber.GetValue)
                        If Table.Columns.Contains("BillAddress1") Then Row("BillAddress1") = BillAddr1
                        If Table.Columns.Contains("BillAddress2") Then Row("BillAddress2") = BillAddr2
                        If Table.Columns.Contains("BillAddress3") Then Row("BillAddress3") = BillAddr3
                        If Table.Columns.Contains("BillAddress4") Then Row("BillAddress4") = BillAddr4
                        If Table.Columns.Contains("BillCity") Then Row("BillCity") = BillCity
                        If Table.Columns.Contains("BillState") Then Row("BillState") = BillState
                        If Table.Columns.Contains("BillZip") Then Row("BillZip") = BillZip
                        If Table.Columns.Contains("BillCountry") Then Row("BillCountry") = BillCountry
                        If Table.Columns.Contains("ShipAddress1") Then Row("ShipAddress1") = ShipAddr1
                        If Table.Columns.Contains("ShipAddress2") Then Row("ShipAddress2") = ShipAddr2
                        If Table.Columns.Contains("ShipAddress3") Then Row("ShipAddress3") = ShipAddr3
                        If Table.Columns.Contains("ShipAddress4") Then Row("ShipAddress4") = ShipAddr4
                        If Table.Columns.Contains("ShipCity") Then Row("ShipCity") = ShipCity
                        If Table.Columns.Contains("ShipState") Then Row("ShipState") = ShipState
                        If Table.Columns.Contains("ShipZip") Then Row("ShipZip") = ShipZip
                        If Table.Columns.Contains("ShipCountry") Then Row("ShipCountry") = ShipCountry
                        ' The row indexer is given "PONUmber". DataColumnCollection falls back to
                        ' a case-insensitive name match when no exact one exists, so the value
                        ' lands in the "PONumber" column.
                        If Table.Columns.Contains("PONumber") Then Row("PONUmber") = If(Item.PONumber Is Nothing, "", Item.PONumber.GetValue)
                        If Table.Columns.Contains("Terms") Then Row("Terms") = If(Item.TermsRef Is Nothing, "", Item.TermsRef.FullName.GetValue)
                        If Table.Columns.Contains("DueDate") Then Row("DueDate") = If(Item.DueDate Is Nothing, "", Item.DueDate.GetValue.ToShortDateString)
                        If Table.Columns.Contains("SalesRep") Then Row("SalesRep") = If(Item.SalesRepRef Is Nothing, "", Item.SalesRepRef.FullName.GetValue)
                        If Table.Columns.Contains("FOB") Then Row("FOB") = If(Item.FOB Is Nothing, "", Item.FOB.GetValue)
                        If Table.Columns.Contains("ShipDate") Then Row("ShipDate") = If(Item.ShipDate Is Nothing, "", Item.ShipDate.GetValue.ToShortDateString)
                        If Table.Columns.Contains("ShipMethod") Then Row("ShipMethod") = If(Item.ShipMethodRef Is Nothing, "", Item.ShipMethodRef.FullName.GetValue)
                        ' The If expression yields either "" or the numeric value, and the String
                        ' column stores whichever it gets as text.
                        If Table.Columns.Contains("Subtotal") Then Row("Subtotal") = If(Item.Subtotal Is Nothing, "", Item.Subtotal.GetValue)
                        If Table.Columns.Contains("ItemSalesTax") Then Row("ItemSalesTax") = If(Item.ItemSalesTaxRef Is Nothing, "", Item.ItemSalesTaxRef.FullName.GetValue)
                        If Table.Columns.Contains("SalesTaxPercentage") Then Row("SalesTaxPercentage") = If(Item.SalesTaxPercentage Is Nothing, "", Item.SalesTaxPercentage.GetValue)
                        If Table.Columns.Contains("SalesTaxTotal") Then Row("SalesTaxTotal") = If(Item.SalesTaxTotal Is Nothing, "", Item.SalesTaxTotal.GetValue)
                        If Table.Columns.Contains("AppliedAmount") Then Row("AppliedAmount") = If(Item.AppliedAmount Is Nothing, "", Item.AppliedAmount.GetValue)
                        If Table.Columns.Contains("BalanceRemaining") Then Row("BalanceRemaining") = If(Item.BalanceRemaining Is Nothing, "", Item.BalanceRemaining.GetValue)
                        If Table.Columns.Contains("Memo") Then Row("Memo") = If(Item.Memo Is Nothing, "", Item.Memo.GetValue)
                        If Table.Columns.Contains("CustomerMsg") Then Row("CustomerMsg") = If(Item.CustomerMsgRef Is Nothing, "", Item.CustomerMsgRef.FullName.GetValue)
                        If Table.Columns.Contains("CustomerSalesTaxCode") Then Row("CustomerSalesTaxCode") = If(Item.CustomerSalesTaxCodeRef Is Nothing, "", Item.CustomerSalesTaxCodeRef.FullName.GetValue)
                        If Table.Columns.Contains("SuggestedDiscountAmount") Then Row("SuggestedDiscountAmount") = If(Item.SuggestedDiscountAmount Is Nothing, "", Item.SuggestedDiscountAmount.GetValue)
                        If Table.Columns.Contains("SuggestedDiscountDate") Then Row("SuggestedDiscountDate") = If(Item.SuggestedDiscountDate Is Nothing, "", Item.SuggestedDiscountDate.GetValue.ToShortDateString)
                        If Table.Columns.Contains("Other") Then Row("Other") = If(Item.Other Is Nothing, "", Item.Other.GetValue)

                        ' Only custom fields whose name matches an existing column are copied, so
                        ' extension values the job did not ask for are ignored. With
                        ' "Region_Custom" requested, a returned extension named "Region" fills the
                        ' Region column, while one named "Zone" is skipped.
                        If Item.DataExtRetList IsNot Nothing Then
                            For j As Integer = 0 To Item.DataExtRetList.Count - 1
                                Dim DataExt As IDataExtRet = Item.DataExtRetList.GetAt(j)
                                If Table.Columns.Contains(DataExt.DataExtName.GetValue) Then
                                    Row(DataExt.DataExtName.GetValue) = DataExt.DataExtValue.GetValue
                                End If
                            Next
                        End If

                        Table.Rows.Add(Row)
                    Next
                End If
            Catch ex As Exception
                ' Any failure after connecting, including duplicate columns or a QBFC error, is
                ' wrapped with the label "QB Invoice Import" and rethrown. Finally still runs
                ' first.
                Throw New ApplicationException("QB Invoice Import", ex)
            Finally
                ' Runs on success, on the early EndJobs returns and on exceptions, so the
                ' connection this method opened is always closed once it was up.
                Connection.Disconnect()
            End Try
        End If
        Return Table

    End Function

    ''' <summary>
    ''' Builds an "Upload" table of customer ship-to addresses with one row per ship-to entry, not
    ''' one per customer. The customer query always requests ShipAddress, and adds FullName and
    ''' IsActive when their columns are chosen. Each customer's ShipToAddressList is then flattened,
    ''' and the customer's name and active flag are copied onto every entry. Customers with no
    ''' ship-to list produce no rows. Active-only filtering follows Job.IncludeInactive.
    ''' </summary>
    Public Shared Function GetShipToAddressTable(ByVal Job As JobRow) As DataTable

        Dim Table As New DataTable
        Table.TableName = "Upload"
        Table.CaseSensitive = False

        Dim Connection As New QBConnection(Job.ExportPath, Job.JobID)
        If Connection.IsConnected Then
            Try
                'Process FieldList from SQLStatement 
                Dim FieldList As String() = Job.SQLStatement.Trim.Split(New String() {","}, StringSplitOptions.RemoveEmptyEntries)    'JOB_DETAIL.SQL_STATEMENT

                'Create fields in table for each expected field
                For Each Field As String In FieldList
                    ' Only names in ShipToFields become columns; "_Custom" names are not
                    ' recognised by this method and are dropped.
                    If ShipToFields.Contains(Field.Trim) Then
                        Table.Columns.Add(Field.Trim)
                    End If
                Next

                If Vars.Inst.EndJobs Then Return Table

                'Set the Query Request --------------------------------------
                Dim RequestSet As IMsgSetRequest = Connection.GetMsgSetRequest

                RequestSet.ClearRequests()

                If Vars.Inst.EndJobs Then Return Table

                'Add CustomerQuery Request to RequestSet
                Dim RequestQuery As ICustomerQuery = RequestSet.AppendCustomerQueryRq()

                'Configure the field list of the query request based on Job detail fields
                If FieldList.Contains("CustomerFullName") Then RequestQuery.IncludeRetElementList.Add("FullName")
                ' Added regardless of the field list, since every row below is built from a
                ' customer's ship-to entries.
                RequestQuery.IncludeRetElementList.Add("ShipAddress")
                ' IsActive is requested only when the CustomerIsActive column was chosen.
                ' Otherwise the flag stays at its default False, and no column shows it.
                If FieldList.Contains("CustomerIsActive") Then RequestQuery.IncludeRetElementList.Add("IsActive")

                'Filter out deactivated objects unless deactivate objects are selected in the job parameters
                If Job.IsIncludeInactiveNull OrElse Not Job.IncludeInactive Then
                    ' A null or False include-inactive flag keeps only active customers; True
                    ' requests active and inactive customers alike.
                    RequestQuery.ORCustomerListQuery.CustomerListFilter.ActiveStatus.SetValue(ENActiveStatus.asActiveOnly)
                Else
                    RequestQuery.ORCustomerListQuery.CustomerListFilter.ActiveStatus.SetValue(ENActiveStatus.asAll)
                End If

                RequestQuery.ORCustomerListQuery.CustomerListFilter.FromModifiedDate.SetValue(Date.Parse("1/1/1971"), True)

                'Make the query request to QB and process the response              
                Dim Response As IResponse = Connection.ProcessSingleRequest(RequestSet, "Customer Ship To List", Job.JobID)
                ' A null or unexpected response type leaves the table with its columns and no
                ' rows.
                If Not Response Is Nothing AndAlso Response.Type.GetValue = ENResponseType.rtCustomerRetList Then
                    Dim RetList As ICustomerRetList = CType(Response.Detail, ICustomerRetList)

                    For Index As Integer = 0 To RetList.Count - 1
                        If Vars.Inst.EndJobs Then Exit For
                        'add values to row
                        Dim Customer As ICustomerRet = RetList.GetAt(Index)
                        ' Customer-level values are read once per customer and then repeated on
                        ' each of that customer's ship-to rows.
                        Dim CustomerFullName As String = ""
                        ' Stays False when IsActive was not returned, which GetBoolean writes as
                        ' "0".
                        Dim CustomerIsActive As Boolean

                        If Customer.FullName IsNot Nothing Then CustomerFullName = Customer.FullName.GetValue
                        If Customer.IsActive IsNot Nothing Then CustomerIsActive = Customer.IsActive.GetValue

                        ' Each ship-to entry becomes its own row. A customer whose list is Nothing
                        ' contributes no rows at all.
                        If Customer.ShipToAddressList IsNot Nothing Then
                            For j As Integer = 0 To Customer.ShipToAddressList.Count - 1
                                Dim Item As IShipToAddress = Customer.ShipToAddressList.GetAt(j)
                                Dim Name As String = ""
                                Dim Address1 As String = ""
                                Dim Address2 As String = ""
                                Dim Address3 As String = ""
                                Dim Address4 As String = ""
                                Dim City As String = ""
                                Dim State As String = ""
                                Dim PostalCode As String = ""
                                Dim Country As String = ""
                                ' Left False when DefaultShipTo is absent, so the row shows "0"
                                ' for that column.
                                Dim DefaultShipTo As Boolean
                                Dim Note As String = ""

                                If Item.Name IsNot Nothing Then Name = Item.Name.GetValue
                                If Item.Addr1 IsNot Nothing Then Address1 = Item.Addr1.GetValue
                                If Item.Addr2 IsNot Nothing Then Address2 = Item.Addr2.GetValue
                                If Item.Addr3 IsNot Nothing Then Address3 = Item.Addr3.GetValue
                                If Item.Addr4 IsNot Nothing Then Address4 = Item.Addr4.GetValue
                                If Item.City IsNot Nothing Then City = Item.City.GetValue
                                If Item.State IsNot Nothing Then State = Item.State.GetValue
                                If Item.PostalCode IsNot Nothing Then PostalCode = Item.PostalCode.GetValue
                                If Item.Country IsNot Nothing Then Country = Item.Country.GetValue
                                If Item.DefaultShipTo IsNot Nothing Then DefaultShipTo = Item.DefaultShipTo.GetValue
                                If Item.Note IsNot Nothing Then Note = Item.Note.GetValue


                                'Create Row
                                Dim Row As DataRow = Table.NewRow
                                If Table.Columns.Contains("CustomerFullName") Then Row("CustomerFullName") = CustomerFullName
                                ' Booleans are exported as "1" or "0" text through GetBoolean, in
                                ' the same form as the other list tables.
                                If Table.Columns.Contains("CustomerIsActive") Then Row("CustomerIsActive") = GetBoolean(CustomerIsActive)
                                If Table.Columns.Contains("Name") Then Row("Name") = Name
                                If Table.Columns.Contains("Address1") Then Row("Address1") = Address1
                                If Table.Columns.Contains("Address2") Then Row("Address2") = Address2
                                If Table.Columns.Contains("Address3") Then Row("Address3") = Address3
                                If Table.Columns.Contains("Address4") Then Row("Address4") = Address4
                                If Table.Columns.Contains("City") Then Row("City") = City
                                If Table.Columns.Contains("State") Then Row("State") = State
                                If Table.Columns.Contains("PostalCode") Then Row("PostalCode") = PostalCode
                                If Table.Columns.Contains("Country") Then Row("Country") = Country
                                If Table.Columns.Contains("DefaultShipTo") Then Row("DefaultShipTo") = GetBoolean(DefaultShipTo)
                                If Table.Columns.Contains("Note") Then Row("Note") = Note
                                Table.Rows.Add(Row)
                            Next
                        End If
                    Next
                End If
            Catch ex As Exception
                ' Failures are rethrown with the label "QB Customer Ship To Import" after Finally
                ' closes the connection.
                Throw New ApplicationException("QB Customer Ship To Import", ex)
            Finally
                Connection.Disconnect()
            End Try
        End If
        Return Table

    End Function

    ''' <summary>
    ''' Builds an "Upload" table of customers. Before the customer query it may run up to two lookup
    ''' queries. An item sales tax list, run when TaxRate is chosen, gives a name-to-rate map. A
    ''' sales tax code list, run when Taxable is chosen, gives a name-to-taxable map. Each
    ''' customer's tax refs are resolved against those maps, so TaxRate and Taxable are computed
    ''' columns rather than copied fields. Lookup failures are logged and only blank those two
    ''' columns, while failures in the main query abort the import.
    ''' </summary>
    Public Shared Function GetCustomerTable(ByVal Job As JobRow) As DataTable

        Dim Table As New DataTable
        Table.TableName = "Upload"
        Table.CaseSensitive = False

        Dim Connection As New QBConnection(Job.ExportPath, Job.JobID)
        If Connection.IsConnected Then
            Try
                'Process FieldList from SQLStatement 
                Dim FieldList As String() = Job.SQLStatement.Trim.Split(New String() {","}, StringSplitOptions.RemoveEmptyEntries)    'JOB_DETAIL.SQL_STATEMENT
                Dim WithCustomFields As Boolean = False

                'Create fields in table for each expected field
                For Each Field As String In FieldList
                    If CustomerFields.Contains(Field.Trim) Then
                        Table.Columns.Add(Field.Trim)
                    ElseIf Right(Field.Trim, 7) = "_Custom" Then
                        Table.Columns.Add(Field.Trim.Substring(0, Field.Trim.Length - 7))
                        WithCustomFields = True
                    End If
                Next

                If Vars.Inst.EndJobs Then Return Table

                'Retrieve tax rates separately to avoid requiring all tax elements to be QB premium subs
                Dim TaxRates As New Dictionary(Of String, Double)
                ' TaxRates, declared just above, maps item sales tax names to rates; this map
                ' holds each code name's IsTaxable flag. Both stay empty when their field is not
                ' chosen or the lookup fails, so TaxRate becomes 0 and Taxable "0".
                Dim TaxableFlags As New Dictionary(Of String, Boolean)
                ' One request set is reused for up to three queries run one after another. It is
                ' cleared before each, so only one request is processed at a time.
                Dim RequestSet As IMsgSetRequest = Connection.GetMsgSetRequest
                RequestSet.ClearRequests()

                If Vars.Inst.EndJobs Then Return Table

                ' The rate lookup has its own Try, so a failure on the tax list is logged and the
                ' customer import goes on with an empty rate map.
                Try
                    If FieldList.Contains("TaxRate") Then
                        RequestSet.AppendItemSalesTaxQueryRq()
                        Dim TaxResponse As IResponse = Connection.ProcessSingleRequest(RequestSet, "Item Sales Tax List", Job.JobID)
                        If Not TaxResponse Is Nothing AndAlso TaxResponse.Type.GetValue = ENResponseType.rtItemSalesTaxRetList Then
                            Dim RetList As IItemSalesTaxRetList = CType(TaxResponse.Detail, IItemSalesTaxRetList)
                            For Index As Integer = 0 To RetList.Count - 1
                                If Vars.Inst.EndJobs Then Exit For
                                Dim TaxItem As IItemSalesTaxRet = RetList.GetAt(Index)
                                ' Keys are the tax items' Name values. Dictionary.Add throws on a
                                ' repeated name, which lands in the Catch below and leaves the map
                                ' with only the entries added before it.
                                TaxRates.Add(TaxItem.Name.GetValue, TaxItem.TaxRate.GetValue)
                            Next
                        End If
                    End If
                Catch qbEx As Exception
                    ' Logged under "CustomerListTaxRate" and not rethrown, so a missing rate map
                    ' only zeroes the TaxRate column.
                    LogHelper.Log(qbEx, "CustomerListTaxRate", Job.JobID)
                End Try

                If Vars.Inst.EndJobs Then Return Table

                Try
                    ' Same pattern for the taxable flags, run only when Taxable was requested. The
                    ' set is cleared again because it still holds the tax item query.
                    If FieldList.Contains("Taxable") Then
                        RequestSet.ClearRequests()
                        RequestSet.AppendSalesTaxCodeQueryRq()
                        Dim TaxResponse As IResponse = Connection.ProcessSingleRequest(RequestSet, "Sales Tax Code List", Job.JobID)
                        If Not TaxResponse Is Nothing AndAlso TaxResponse.Type.GetValue = ENResponseType.rtSalesTaxCodeRetList Then
                            Dim RetList As ISalesTaxCodeRetList = CType(TaxResponse.Detail, ISalesTaxCodeRetList)
                            For Index As Integer = 0 To RetList.Count - 1
                                If Vars.Inst.EndJobs Then Exit For
                                Dim TaxItem As ISalesTaxCodeRet = RetList.GetAt(Index)
                                ' Maps each sales tax code name to its IsTaxable value; GetTaxable
                                ' later turns a lookup into "1" or "0".
                                TaxableFlags.Add(TaxItem.Name.GetValue, TaxItem.IsTaxable.GetValue)
                            Next
                        End If
                    End If
                Catch qbEx As Exception
                    ' A failure here leaves the taxable map partial or empty. Customers whose code
                    ' is not in it are exported as not taxable.
                    LogHelper.Log(qbEx, "CustomerListTaxable", Job.JobID)
                End Try

                If Vars.Inst.EndJobs Then Return Table

                'Set the Query Request
                RequestSet.ClearRequests()

                'Add Customer Request to RequestSet
                Dim RequestQuery As ICustomerQuery = RequestSet.AppendCustomerQueryRq()

                'Configure the field list of the query request based on Job detail fields
                If FieldList.Contains("ListID") Then RequestQuery.IncludeRetElementList.Add("ListID")
                If FieldList.Contains("FullName") Then RequestQuery.IncludeRetElementList.Add("FullName")
                ' TaxRate has no element of its own. It is derived from the customer's item sales
                ' tax, so choosing either column requests ItemSalesTaxRef.
                If FieldList.Contains("ItemSalesTax") Or FieldList.Contains("TaxRate") Then RequestQuery.IncludeRetElementList.Add("ItemSalesTaxRef")
                ' Taxable likewise comes from the customer's sales tax code, resolved through
                ' TaxableFlags.
                If FieldList.Contains("Taxable") Then RequestQuery.IncludeRetElementList.Add("SalesTaxCodeRef")
                If FieldList.Contains("BillAddress1") Or FieldList.Contains("BillAddress2") _
                  Or FieldList.Contains("BillAddress3") Or FieldList.Contains("BillAddress4") _
                  Or FieldList.Contains("BillCity") Or FieldList.Contains("BillState") _
                  Or FieldList.Contains("BillZip") Or FieldList.Contains("BillCountry") Then RequestQuery.IncludeRetElementList.Add("BillAddress")
                ' BillAddressBlock is a separate aggregate from BillAddress and holds up to five
                ' lines. It is requested when any of its five columns is chosen.
                If FieldList.Contains("BillAddressBlock1") Or FieldList.Contains("BillAddressBlock2") _
                  Or FieldList.Contains("BillAddressBlock3") Or FieldList.Contains("BillAddressBlock4") _
                  Or FieldList.Contains("BillAddressBlock5") Then RequestQuery.IncludeRetElementList.Add("BillAddressBlock")
                If FieldList.Contains("ShipAddress1") Or FieldList.Contains("ShipAddress2") _
                  Or FieldList.Contains("ShipAddress3") Or FieldList.Contains("ShipAddress4") _
                  Or FieldList.Contains("ShipCity") Or FieldList.Contains("ShipState") _
                  Or FieldList.Contains("ShipZip") Or FieldList.Contains("ShipCountry") Then RequestQuery.IncludeRetElementList.Add("ShipAddress")
                If FieldList.Contains("ShipAddressBlock1") Or FieldList.Contains("ShipAddressBlock2") _
                  Or FieldList.Contains("ShipAddressBlock3") Or FieldList.Contains("ShipAddressBlock4") _
                  Or FieldList.Contains("ShipAddressBlock5") Then RequestQuery.IncludeRetElementList.Add("ShipAddressBlock")
                If FieldList.Contains("Phone") Then RequestQuery.IncludeRetElementList.Add("Phone")
                If FieldList.Contains("AltPhone") Then RequestQuery.IncludeRetElementList.Add("AltPhone")
                If FieldList.Contains("CompanyName") Then RequestQuery.IncludeRetElementList.Add("CompanyName")
                If FieldList.Contains("Salutation") Then RequestQuery.IncludeRetElementList.Add("Salutation")
                If FieldList.Contains("FirstName") Then RequestQuery.IncludeRetElementList.Add("FirstName")
                If FieldList.Contains("MiddleName") Then RequestQuery.IncludeRetElementList.Add("MiddleName")
                If FieldList.Contains("LastName") Then RequestQuery.IncludeRetElementList.Add("LastName")
                If FieldList.Contains("JobTitle") Then RequestQuery.IncludeRetElementList.Add("JobTitle")
                If FieldList.Contains("Fax") Then RequestQuery.IncludeRetElementList.Add("Fax")
                If FieldList.Contains("Email") Then RequestQuery.IncludeRetElementList.Add("Email")
                If FieldList.Contains("Cc") Then RequestQuery.IncludeRetElementList.Add("Cc")
                If FieldList.Contains("Contact") Then RequestQuery.IncludeRetElementList.Add("Contact")
                If FieldList.Contains("AltContact") Then RequestQuery.IncludeRetElementList.Add("AltContact")
                If FieldList.Contains("CustomerType") Then RequestQuery.IncludeRetElementList.Add("CustomerTypeRef")
                If FieldList.Contains("Terms") Then RequestQuery.IncludeRetElementList.Add("TermsRef")
                If FieldList.Contains("SalesRep") Then RequestQuery.IncludeRetElementList.Add("SalesRepRef")
                If FieldList.Contains("AccountNumber") Then RequestQuery.IncludeRetElementList.Add("AccountNumber")
                If FieldList.Contains("PriceLevel") Then RequestQuery.IncludeRetElementList.Add("PriceLevelRef")
                If FieldList.Contains("IsActive") Then RequestQuery.IncludeRetElementList.Add("IsActive")
                If FieldList.Contains("Balance") Then RequestQuery.IncludeRetElementList.Add("Balance")
                If FieldList.Contains("TotalBalance") Then RequestQuery.IncludeRetElementList.Add("TotalBalance")
                If FieldList.Contains("Name") Then RequestQuery.IncludeRetElementList.Add("Name")
                ' Custom fields use the same DataExtRet and owner ID "0" request as the other list
                ' tables.
                If WithCustomFields Then
                    RequestQuery.IncludeRetElementList.Add("DataExtRet")
                    RequestQuery.OwnerIDList.Add("0")
                End If

                'Filter out deactivated objects unless deactivate objects are selected in the job parameters
                If Job.IsIncludeInactiveNull OrElse Not Job.IncludeInactive Then
                    RequestQuery.ORCustomerListQuery.CustomerListFilter.ActiveStatus.SetValue(ENActiveStatus.asActiveOnly)
                Else
                    RequestQuery.ORCustomerListQuery.CustomerListFilter.ActiveStatus.SetValue(ENActiveStatus.asAll)
                End If

                RequestQuery.ORCustomerListQuery.CustomerListFilter.FromModifiedDate.SetValue(Date.Parse("1/1/1971"), True)

                'Make the query request to QB and process the response              
                Dim Response As IResponse = Connection.ProcessSingleRequest(RequestSet, "Customer List", Job.JobID)
                If Not Response Is Nothing AndAlso Response.Type.GetValue = ENResponseType.rtCustomerRetList Then
                    Dim RetList As ICustomerRetList = CType(Response.Detail, ICustomerRetList)
                    ' Declared outside the loop but reassigned for every customer before use, so
                    ' no value carries over from one customer to the next.
                    Dim CustomerTaxable As String = "0"
                    For Index As Integer = 0 To RetList.Count - 1
                        If Vars.Inst.EndJobs Then Exit For
                        'add values to row
                        Dim Customer As ICustomerRet = RetList.GetAt(Index)
                        ' Per-customer values start empty or zero, so an element QB did not return
                        ' shows as "", 0 or "0" in the row.
                        Dim CustomerTaxCode As String = ""
                        Dim CustomerTaxRate As Double = 0
                        Dim CustomerFullName As String = ""
                        Dim CustomerName As String = ""
                        Dim CustomerBalance As Double = 0
                        Dim CustomerTotalBalance As Double = 0
                        Dim CustomerBillAddress1 As String = ""
                        Dim CustomerBillAddress2 As String = ""
                        Dim CustomerBillAddress3 As String = ""
                        Dim CustomerBillAddress4 As String = ""
                        Dim CustomerBillCity As String = ""
                        Dim CustomerBillState As String = ""
                        Dim CustomerBillZip As String = ""
                        Dim CustomerBillCountry As String = ""
                        Dim CustomerSalesTaxCode As String = ""
                        Dim CustomerBillAddressBlock1 As String = ""
                        Dim CustomerBillAddressBlock2 As String = ""
                        Dim CustomerBillAddressBlock3 As String = ""
                        Dim CustomerBillAddressBlock4 As String = ""
                        Dim CustomerBillAddressBlock5 As String = ""
                        Dim CustomerShipAddress1 As String = ""
                        Dim CustomerShipAddress2 As String = ""
                        Dim CustomerShipAddress3 As String = ""
                        Dim CustomerShipAddress4 As String = ""
                        Dim CustomerShipCity As String = ""
                        Dim CustomerShipState As String = ""
                        Dim CustomerShipZip As String = ""
                        Dim CustomerShipCountry As String = ""
                        Dim CustomerShipAddressBlock1 As String = ""
                        Dim CustomerShipAddressBlock2 As String = ""
                        Dim CustomerShipAddressBlock3 As String = ""
                        Dim CustomerShipAddressBlock4 As String = ""
                        Dim CustomerShipAddressBlock5 As String = ""
                        Dim CustomerPhone As String = ""
                        Dim CustomerAltPhone As String = ""
                        Dim CustomerCompanyName As String = ""
                        Dim CustomerSalutation As String = ""
                        Dim CustomerFirstName As String = ""
                        Dim CustomerMiddleName As String = ""
                        Dim CustomerLastName As String = ""
                        Dim CustomerJobTitle As String = ""
                        Dim CustomerFax As String = ""
                        Dim CustomerEmail As String = ""
                        Dim CustomerCc As String = ""
                        Dim CustomerContact As String = ""
                        Dim CustomerAltContact As String = ""
                        Dim CustomerType As String = ""
                        Dim CustomerTerms As String = ""
                        Dim CustomerSalesRep As String = ""
                        Dim CustomerAccountNumber As String = ""
                        Dim CustomerPriceLevel As String = ""
                        Dim CustomerIsActive As Boolean
                        If Customer.FullName IsNot Nothing Then CustomerFullName = Customer.FullName.GetValue
                        ' CustomerTaxCode holds the FullName of the customer's item sales tax. It
                        ' is both the ItemSalesTax column value and the key into TaxRates.
                        If Customer.ItemSalesTaxRef IsNot Nothing Then CustomerTaxCode = Customer.ItemSalesTaxRef.FullName.GetValue
                        If Customer.SalesTaxCodeRef IsNot Nothing Then CustomerSalesTaxCode = Customer.SalesTaxCodeRef.FullName.GetValue
                        ' Rate lookup: with TaxRates holding "State" mapped to 6.5, a customer
                        ' whose item sales tax is "State" gets 6.5. One with no tax ref, or a name
                        ' not in the map, keeps 0.
                        If CustomerTaxCode <> "" AndAlso TaxRates.ContainsKey(CustomerTaxCode) Then CustomerTaxRate = TaxRates(CustomerTaxCode)
                        ' Taxable is recomputed for every customer, even when the Taxable column
                        ' is absent; an empty code gives "0".
                        CustomerTaxable = GetTaxable(TaxableFlags, CustomerSalesTaxCode)
                        If Customer.BillAddress IsNot Nothing Then
                            If Customer.BillAddress.Addr1 IsNot Nothing Then CustomerBillAddress1 = Customer.BillAddress.Addr1.GetValue
                            If Customer.BillAddress.Addr2 IsNot Nothing Then CustomerBillAddress2 = Customer.BillAddress.Addr2.GetValue
                            If Customer.BillAddress.Addr3 IsNot Nothing Then CustomerBillAddress3 = Customer.BillAddress.Addr3.GetValue
                            If Customer.BillAddress.Addr4 IsNot Nothing Then CustomerBillAddress4 = Customer.BillAddress.Addr4.GetValue
                            If Customer.BillAddress.City IsNot Nothing Then CustomerBillCity = Customer.BillAddress.City.GetValue
                            If Customer.BillAddress.State IsNot Nothing Then CustomerBillState = Customer.BillAddress.State.GetValue
                            If Customer.BillAddress.PostalCode IsNot Nothing Then CustomerBillZip = Customer.BillAddress.PostalCode.GetValue
                            If Customer.BillAddress.Country IsNot Nothing Then CustomerBillCountry = Customer.BillAddress.Country.GetValue
                        End If
                        ' The address block is the five-line form of the address, copied line by
                        ' line into BillAddressBlock1 to BillAddressBlock5.
                        If Customer.BillAddressBlock IsNot Nothing Then
                            If Customer.BillAddressBlock.Addr1 IsNot Nothing Then CustomerBillAddressBlock1 = Customer.BillAddressBlock.Addr1.GetValue
                            If Customer.BillAddressBlock.Addr2 IsNot Nothing Then CustomerBillAddressBlock2 = Customer.BillAddressBlock.Addr2.GetValue
                            If Customer.BillAddressBlock.Addr3 IsNot Nothing Then CustomerBillAddressBlock3 = Customer.BillAddressBlock.Addr3.GetValue
                            If Customer.BillAddressBlock.Addr4 IsNot Nothing Then CustomerBillAddressBlock4 = Customer.BillAddressBlock.Addr4.GetValue
                            If Customer.BillAddressBlock.Addr5 IsNot Nothing Then CustomerBillAddressBlock5 = Customer.BillAddressBlock.Addr5.GetValue
                        End If
                        If Customer.ShipAddress IsNot Nothing Then
                            If Customer.ShipAddress.Addr1 IsNot Nothing Then CustomerShipAddress1 = Customer.ShipAddress.Addr1.GetValue
                            If Customer.ShipAddress.Addr2 IsNot Nothing Then CustomerShipAddress2 = Customer.ShipAddress.Addr2.GetValue
                            If Customer.ShipAddress.Addr3 IsNot Nothing Then CustomerShipAddress3 = Customer.ShipAddress.Addr3.GetValue
                            If Customer.ShipAddress.Addr4 IsNot Nothing Then CustomerShipAddress4 = Customer.ShipAddress.Addr4.GetValue
                            If Customer.ShipAddress.City IsNot Nothing Then CustomerShipCity = Customer.ShipAddress.City.GetValue
                            If Customer.ShipAddress.State IsNot Nothing Then CustomerShipState = Customer.ShipAddress.State.GetValue
                            If Customer.ShipAddress.PostalCode IsNot Nothing Then CustomerShipZip = Customer.ShipAddress.PostalCode.GetValue
                            If Customer.ShipAddress.Country IsNot Nothing Then CustomerShipCountry = Customer.ShipAddress.Country.GetValue
                        End If
                        If Customer.ShipAddressBlock IsNot Nothing Then
                            If Customer.ShipAddressBlock.Addr1 IsNot Nothing Then CustomerShipAddressBlock1 = Customer.ShipAddressBlock.Addr1.GetValue
                            If Customer.ShipAddressBlock.Addr2 IsNot Nothing Then CustomerShipAddressBlock2 = Customer.ShipAddressBlock.Addr2.GetValue
                            If Customer.ShipAddressBlock.Addr3 IsNot Nothing Then CustomerShipAddressBlock3 = Customer.ShipAddressBlock.Addr3.GetValue
                            If Customer.ShipAddressBlock.Addr4 IsNot Nothing Then CustomerShipAddressBlock4 = Customer.ShipAddressBlock.Addr4.GetValue
                            If Customer.ShipAddressBlock.Addr5 IsNot Nothing Then CustomerShipAddressBlock5 = Customer.ShipAddressBlock.Addr5.GetValue
                        End If
                        If Customer.Phone IsNot Nothing Then CustomerPhone = Customer.Phone.GetValue
                        If Customer.AltPhone IsNot Nothing Then CustomerAltPhone = Customer.AltPhone.GetValue
                        If Customer.CompanyName IsNot Nothing Then CustomerCompanyName = Customer.CompanyName.GetValue
                        If Customer.Salutation IsNot Nothing Then CustomerSalutation = Customer.Salutation.GetValue
                        If Customer.FirstName IsNot Nothing Then CustomerFirstName = Customer.FirstName.GetValue
                        If Customer.MiddleName IsNot Nothing Then CustomerMiddleName = Customer.MiddleName.GetValue
                        If Customer.LastName IsNot Nothing Then CustomerLastName = Customer.LastName.GetValue
                        If Customer.JobTitle IsNot Nothing Then CustomerJobTitle = Customer.JobTitle.GetValue
                        If Customer.Fax IsNot Nothing Then CustomerFax = Customer.Fax.GetValue
                        If Customer.Email IsNot Nothing Then CustomerEmail = Customer.Email.GetValue
                        If Customer.Cc IsNot Nothing Then CustomerCc = Customer.Cc.GetValue
                        If Customer.Contact IsNot Nothing Then CustomerContact = Customer.Contact.GetValue
                        If Customer.AltContact IsNot Nothing Then CustomerAltContact = Customer.AltContact.GetValue
                        If Customer.CustomerTypeRef IsNot Nothing Then CustomerType = Customer.CustomerTypeRef.FullName.GetValue
                        If Customer.TermsRef IsNot Nothing Then CustomerTerms = Customer.TermsRef.FullName.GetValue
                        If Customer.SalesRepRef IsNot Nothing Then CustomerSalesRep = Customer.SalesRepRef.FullName.GetValue
                        If Customer.AccountNumber IsNot Nothing Then CustomerAccountNumber = Customer.AccountNumber.GetValue
                        If Customer.PriceLevelRef IsNot Nothing Then CustomerPriceLevel = Customer.PriceLevelRef.FullName.GetValue
                        ' Left False when IsActive was not requested or not returned.
                        If Customer.IsActive IsNot Nothing Then CustomerIsActive = Customer.IsActive.GetValue
                        If Customer.Balance IsNot Nothing Then CustomerBalance = Customer.Balance.GetValue
                        If Customer.TotalBalance IsNot Nothing Then CustomerTotalBalance = Customer.TotalBalance.GetValue
                        If Customer.Name IsNot Nothing Then CustomerName = Customer.Name.GetValue

                        'Create Row
                        Dim Row As DataRow = Table.NewRow
                        If Table.Columns.Contains("ListID") Then Row("ListID") = Customer.ListID.GetValue
                        If Table.Columns.Contains("FullName") Then Row("FullName") = CustomerFullName
                        If Table.Columns.Contains("ItemSalesTax") Then Row("ItemSalesTax") = CustomerTaxCode
                        ' Written as the "1" or "0" text produced by GetTaxable.
                        If Table.Columns.Contains("Taxable") Then Row("Taxable") = CustomerTaxable
                        ' Double rate from the TaxRates lookup, or 0 when none was found.
                        If Table.Columns.Contains("TaxRate") Then Row("TaxRate") = CustomerTaxRate
                        If Table.Columns.Contains("BillAddress1") Then Row("BillAddress1") = CustomerBillAddress1
                        If Table.Columns.Contains("BillAddress2") Then Row("BillAddress2") = CustomerBillAddress2
                        If Table.Columns.Contains("BillAddress3") Then Row("BillAddress3") = CustomerBillAddress3
                        If Table.Columns.Contains("BillAddress4") Then Row("BillAddress4") = CustomerBillAddress4
                        If Table.Columns.Contains("BillCity") Then Row("BillCity") = CustomerBillCity
                        If Table.Columns.Contains("BillState") Then Row("BillState") = CustomerBillState
                        If Table.Columns.Contains("BillZip") Then Row("BillZip") = CustomerBillZip
                        If Table.Columns.Contains("BillCountry") Then Row("BillCountry") = CustomerBillCountry
                        If Table.Columns.Contains("BillAddressBlock1") Then Row("BillAddressBlock1") = CustomerBillAddressBlock1
                        If Table.Columns.Contains("BillAddressBlock2") Then Row("BillAddressBlock2") = CustomerBillAddressBlock2
                        If Table.Columns.Contains("BillAddressBlock3") Then Row("BillAddressBlock3") = CustomerBillAddressBlock3
                        If Table.Columns.Contains("BillAddressBlock4") Then Row("BillAddressBlock4") = CustomerBillAddressBlock4
                        If Table.Columns.Contains("BillAddressBlock5") Then Row("BillAddressBlock5") = CustomerBillAddressBlock5
                        If Table.Columns.Contains("ShipAddress1") Then Row("ShipAddress1") = CustomerShipAddress1
                        If Table.Columns.Contains("ShipAddress2") Then Row("ShipAddress2") = CustomerShipAddress2
                        If Table.Columns.Contains("ShipAddress3") Then Row("ShipAddress3") = CustomerShipAddress3
                        If Table.Columns.Contains("ShipAddress4") Then Row("ShipAddress4") = CustomerShipAddress4
                        If Table.Columns.Contains("ShipCity") Then Row("ShipCity") = CustomerShipCity
                        If Table.Columns.Contains("ShipState") Then Row("ShipState") = CustomerShipState
                        If Table.Columns.Contains("ShipZip") Then Row("ShipZip") = CustomerShipZip
                        If Table.Columns.Contains("ShipCountry") Then Row("ShipCountry") = CustomerShipCountry
                        If Table.Columns.Contains("ShipAddressBlock1") Then Row("ShipAddressBlock1") = CustomerShipAddressBlock1
                        If Table.Columns.Contains("ShipAddressBlock2") Then Row("ShipAddressBlock2") = CustomerShipAddressBlock2
                        If Table.Columns.Contains("ShipAddressBlock3") Then Row("ShipAddressBlock3") = CustomerShipAddressBlock3
                        If Table.Columns.Contains("ShipAddressBlock4") Then Row("ShipAddressBlock4") = CustomerShipAddressBlock4
                        If Table.Columns.Contains("ShipAddressBlock5") Then Row("ShipAddressBlock5") = CustomerShipAddressBlock5
                        If Table.Columns.Contains("Phone") Then Row("Phone") = CustomerPhone
                        If Table.Columns.Contains("AltPhone") Then Row("AltPhone") = CustomerAltPhone
                        If Table.Columns.Contains("CompanyName") Then Row("CompanyName") = CustomerCompanyName
                        If Table.Columns.Contains("Salutation") Then Row("Salutation") = CustomerSalutation
                        If Table.Columns.Contains("FirstName") Then Row("FirstName") = CustomerFirstName
                        If Table.Columns.Contains("MiddleName") Then Row("MiddleName") = CustomerMiddleName
                        If Table.Columns.Contains("LastName") Then Row("LastName") = CustomerLastName
                        If Table.Columns.Contains("JobTitle") Then Row("JobTitle") = CustomerJobTitle
                        If Table.Columns.Contains("Fax") Then Row("Fax") = CustomerFax
                        If Table.Columns.Contains("Email") Then Row("Email") = CustomerEmail
                        If Table.Columns.Contains("Cc") Then Row("Cc") = CustomerCc
                        If Table.Columns.Contains("Contact") Then Row("Contact") = CustomerContact
                        If Table.Columns.Contains("AltContact") Then Row("AltContact") = CustomerAltContact
                        If Table.Columns.Contains("CustomerType") Then Row("CustomerType") = CustomerType
                        If Table.Columns.Contains("Terms") Then Row("Terms") = CustomerTerms
                        If Table.Columns.Contains("SalesRep") Then Row("SalesRep") = CustomerSalesRep
                        If Table.Columns.Contains("AccountNumber") Then Row("AccountNumber") = CustomerAccountNumber
                        If Table.Columns.Contains("PriceLevel") Then Row("PriceLevel") = CustomerPriceLevel
                        If Table.Columns.Contains("IsActive") Then Row("IsActive") = GetBoolean(CustomerIsActive)
                        If Table.Columns.Contains("Balance") Then Row("Balance") = CustomerBalance
                        If Table.Columns.Contains("TotalBalance") Then Row("TotalBalance") = CustomerTotalBalance
                        If Table.Columns.Contains("Name") Then Row("Name") = CustomerName

                        ' Extension values fill only custom columns with a matching name; all
                        ' others are skipped.
                        If Customer.DataExtRetList IsNot Nothing Then
                            For j As Integer = 0 To Customer.DataExtRetList.Count - 1
                                Dim DataExt As IDataExtRet = Customer.DataExtRetList.GetAt(j)
                                If Table.Columns.Contains(DataExt.DataExtName.GetValue) Then
                                    Row(DataExt.DataExtName.GetValue) = DataExt.DataExtValue.GetValue
                                End If
                            Next
                        End If

                        Table.Rows.Add(Row)

                    Next
                End If
            Catch ex As Exception
                ' Wrapped as "QB Customer Import". Failures of the two tax lookups never reach
                ' here, because they are caught and logged above.
                Throw New ApplicationException("QB Customer Import", ex)
            Finally
                Connection.Disconnect()
            End Try
        End If
        Return Table

    End Function

    ''' <summary>
    ''' Builds an "Upload" table of vendors in the same steps as the other list tables. Columns come
    ''' from VendorFields or "_Custom" names, and the vendor query is restricted to those elements.
    ''' An active-only filter applies unless Job.IncludeInactive is True. Each returned vendor
    ''' becomes one row, with missing values written as "" or "0". Custom field values are copied
    ''' only into columns created for them.
    ''' </summary>
    Public Shared Function GetVendorTable(ByVal Job As JobRow) As DataTable

        Dim Table As New DataTable
        Table.TableName = "Upload"
        Table.CaseSensitive = False

        Dim Connection As New QBConnection(Job.ExportPath, Job.JobID)
        If Connection.IsConnected Then
            Try
                'Process FieldList from SQLStatement 
                Dim FieldList As String() = Job.SQLStatement.Trim.Split(New String() {","}, StringSplitOptions.RemoveEmptyEntries)    'JOB_DETAIL.SQL_STATEMENT
                Dim WithCustomFields As Boolean = False

                'Create fields in table for each expected field
                For Each Field As String In FieldList
                    ' Names not in VendorFields and not ending in "_Custom" are dropped.
                    If VendorFields.Contains(Field.Trim) Then
                        Table.Columns.Add(Field.Trim)
                    ElseIf Right(Field.Trim, 7) = "_Custom" Then
                        Table.Columns.Add(Field.Trim.Substring(0, Field.Trim.Length - 7))
                        WithCustomFields = True
                    End If
                Next

                If Vars.Inst.EndJobs Then Return Table

                'Set the Query Request
                Dim RequestSet As IMsgSetRequest = Connection.GetMsgSetRequest
                RequestSet.ClearRequests()

                If Vars.Inst.EndJobs Then Return Table

                'Add Vendor Request to RequestSet
                Dim RequestQuery As IVendorQuery = RequestSet.AppendVendorQueryRq()

                'Configure the field list of the query request based on Job detail fields
                If FieldList.Contains("ListID") Then RequestQuery.IncludeRetElementList.Add("ListID")
                If FieldList.Contains("Name") Then RequestQuery.IncludeRetElementList.Add("Name")
                ' Any one of the eight vendor address columns requests the whole VendorAddress
                ' aggregate.
                If FieldList.Contains("VendorAddress1") Or FieldList.Contains("VendorAddress2") _
                  Or FieldList.Contains("VendorAddress3") Or FieldList.Contains("VendorAddress4") _
                  Or FieldList.Contains("VendorCity") Or FieldList.Contains("VendorState") _
                  Or FieldList.Contains("VendorZip") Or FieldList.Contains("VendorCountry") Then RequestQuery.IncludeRetElementList.Add("VendorAddress")
                If FieldList.Contains("IsActive") Then RequestQuery.IncludeRetElementList.Add("IsActive")
                If FieldList.Contains("Email") Then RequestQuery.IncludeRetElementList.Add("Email")
                If WithCustomFields Then
                    RequestQuery.IncludeRetElementList.Add("DataExtRet")
                    RequestQuery.OwnerIDList.Add("0")
                End If

                'Filter out deactivated objects unless deactivate objects are selected in the job parameters
                If Job.IsIncludeInactiveNull OrElse Not Job.IncludeInactive Then
                    RequestQuery.ORVendorListQuery.VendorListFilter.ActiveStatus.SetValue(ENActiveStatus.asActiveOnly)
                Else
                    RequestQuery.ORVendorListQuery.VendorListFilter.ActiveStatus.SetValue(ENActiveStatus.asAll)
                End If

                RequestQuery.ORVendorListQuery.VendorListFilter.FromModifiedDate.SetValue(Date.Parse("1/1/1971"), True)

                'Make the query request to QB and process the response
                Dim Response As IResponse = Connection.ProcessSingleRequest(RequestSet, "Vendor List", Job.JobID)
                If Not Response Is Nothing AndAlso Response.Type.GetValue = ENResponseType.rtVendorRetList Then
                    Dim RetList As IVendorRetList = CType(Response.Detail, IVendorRetList)
                    For Index As Integer = 0 To RetList.Count - 1
                        ' Stops between vendors when the job is cancelled, keeping the rows
                        ' already added.
                        If Vars.Inst.EndJobs Then Exit For

                        'add values to row
                        Dim Vendor As IVendorRet = RetList.GetAt(Index)
                        Dim VendorName As String = ""
                        Dim VendorEmail As String = ""
                        Dim VendorAddress1 As String = ""
                        Dim VendorAddress2 As String = ""
                        Dim VendorAddress3 As String = ""
                        Dim VendorAddress4 As String = ""
                        Dim VendorCity As String = ""
                        Dim VendorState As String = ""
                        Dim VendorZip As String = ""
                        Dim VendorCountry As String = ""
                        ' Left False when IsActive was not returned, and then exported as "0".
                        Dim VendorIsActive As Boolean
                        If Vendor.Name IsNot Nothing Then VendorName = Vendor.Name.GetValue
                        If Vendor.Email IsNot Nothing Then VendorEmail = Vendor.Email.GetValue
                        If Vendor.VendorAddress IsNot Nothing Then
                            If Vendor.VendorAddress.Addr1 IsNot Nothing Then VendorAddress1 = Vendor.VendorAddress.Addr1.GetValue
                            If Vendor.VendorAddress.Addr2 IsNot Nothing Then VendorAddress2 = Vendor.VendorAddress.Addr2.GetValue
                            If Vendor.VendorAddress.Addr3 IsNot Nothing Then VendorAddress3 = Vendor.VendorAddress.Addr3.GetValue
                            If Vendor.VendorAddress.Addr4 IsNot Nothing Then VendorAddress4 = Vendor.VendorAddress.Addr4.GetValue
                            If Vendor.VendorAddress.City IsNot Nothing Then VendorCity = Vendor.VendorAddress.City.GetValue
                            If Vendor.VendorAddress.State IsNot Nothing Then VendorState = Vendor.VendorAddress.State.GetValue
                            If Vendor.VendorAddress.PostalCode IsNot Nothing Then VendorZip = Vendor.VendorAddress.PostalCode.GetValue
                            If Vendor.VendorAddress.Country IsNot Nothing Then VendorCountry = Vendor.VendorAddress.Country.GetValue
                        End If
                        If Vendor.IsActive IsNot Nothing Then VendorIsActive = Vendor.IsActive.GetValue

                        'Create Row
                        Dim Row As DataRow = Table.NewRow
                        If Table.Columns.Contains("ListID") Then Row("ListID") = Vendor.ListID.GetValue
                        If Table.Columns.Contains("Name") Then Row("Name") = VendorName
                        If Table.Columns.Contains("VendorAddress1") Then Row("VendorAddress1") = VendorAddress1
                        If Table.Columns.Contains("VendorAddress2") Then Row("VendorAddress2") = VendorAddress2
                        If Table.Columns.Contains("VendorAddress3") Then Row("VendorAddress3") = VendorAddress3
                        If Table.Columns.Contains("VendorAddress4") Then Row("VendorAddress4") = VendorAddress4
                        If Table.Columns.Contains("VendorCity") Then Row("VendorCity") = VendorCity
                        If Table.Columns.Contains("VendorState") Then Row("VendorState") = VendorState
                        If Table.Columns.Contains("VendorZip") Then Row("VendorZip") = VendorZip
                        If Table.Columns.Contains("VendorCountry") Then Row("VendorCountry") = VendorCountry
                        If Table.Columns.Contains("Email") Then Row("Email") = VendorEmail
                        ' Active flag written as "1" or "0" text.
                        If Table.Columns.Contains("IsActive") Then Row("IsActive") = GetBoolean(VendorIsActive)

                        If Vendor.DataExtRetList IsNot Nothing Then
                            For j As Integer = 0 To Vendor.DataExtRetList.Count - 1
                                Dim DataExt As IDataExtRet = Vendor.DataExtRetList.GetAt(j)
                                If Table.Columns.Contains(DataExt.DataExtName.GetValue) Then
                                    Row(DataExt.DataExtName.GetValue) = DataExt.DataExtValue.GetValue
                                End If
                            Next
                        End If

                        Table.Rows.Add(Row)
                    Next
                End If
            Catch ex As Exception
                ' Wrapped as "QB Vendor Import" after Finally closes the connection.
                Throw New ApplicationException("QB Vendor Import", ex)
            Finally
                Connection.Disconnect()
            End Try
        End If
        Return Table

    End Function

    ''' <summary>
    ''' Looks up one sales order with its line items by reference number, on a connection the caller
    ''' owns; the connection is not closed here. When QB returns several orders with the same
    ''' number, an information entry is logged and the first is returned. When it returns none, the
    ''' result is Nothing. Nothing is also returned when the connection is down or the response is
    ''' null or of another type.
    ''' </summary>
    Public Shared Function GetSalesOrder(ByVal JobID As Guid, ByVal Connection As QBConnection, ByVal RefNumber As String) As ISalesOrderRet
        If Connection.IsConnected Then
            ' Uses the connection's temporary request set rather than GetMsgSetRequest, and clears
            ' it so only this query is sent.
            Dim RequestSet As IMsgSetRequest = Connection.GetTempMsgSetRequest
            RequestSet.ClearRequests()
            Dim rq As ISalesOrderQuery = RequestSet.AppendSalesOrderQueryRq
            rq.ORTxnNoAccountQuery.RefNumberList.Add(RefNumber)
            ' IncludeLineItems is set so the returned order carries its lines.
            rq.IncludeLineItems.SetValue(True)
            Dim Response As IResponse = Connection.ProcessSingleRequest(RequestSet, "SalesOrder", JobID)
            If Not Response Is Nothing AndAlso Response.Type.GetValue = ENResponseType.rtSalesOrderRetList Then
                ' TryCast gives Nothing rather than throwing when Detail is not a sales order
                ' list.
                Dim rs As ISalesOrderRetList = TryCast(Response.Detail, ISalesOrderRetList)
                If rs.Count > 1 Then
                    LogHelper.Log("More than one Sales Order found with RefNumber='" & RefNumber & "'. Returning first result...", "QB", JobID, TraceEventType.Information)
                End If
                If rs.Count > 0 Then
                    Return rs.GetAt(0)
                Else
                    LogHelper.Log("No Sales Order found with RefNumber='" & RefNumber & "'. Returning nothing...", "QB", JobID, TraceEventType.Information)
                End If
            End If
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Builds the "Dispatch" DataSet of sales orders selected for dispatch. It queries orders
    ''' modified since a start time derived from Job.BeginDate. The first order having both lines
    ''' and custom fields, or the last order if none has both, sets the layout of the "Sales Order"
    ''' and "Sales Order Line" tables. Then every order whose custom field named Job.TableName
    ''' equals Job.ExportFile, ignoring case, is added. For each such order the customer and the
    ''' sales rep's employee record are fetched separately to fill contact columns.
    ''' </summary>
    Public Shared Function GetSalesOrderDataSetForDispatch(ByVal Job As JobRow) As DataSet
        Dim Dispatch As New DataSet("Dispatch")
        Dim Connection As New QBConnection(Job.ExportPath, Job.JobID)
        If Connection.IsConnected Then
            Try
                Dim Response As IResponse
                ' When the connection reports simulateConnection, the response is parsed from a
                ' local XML file instead of sending a request. The rest of the method then runs
                ' unchanged without a live QB session.
                If Connection.simulateConnection Then
                    Dim soXML As String = System.IO.File.ReadAllText("C:\Users\DevUser\Downloads\SalesOrder.xml")
                    Dim sm As New QBSessionManager
                    Dim qbXml As String = soXML
                    ' ToMsgSetResponse parses qbXML text into a response set; only its first
                    ' response is used.
                    Response = sm.ToMsgSetResponse(qbXml, "US", 1, 0).ResponseList.GetAt(0)
                Else   'GET DATA FROM QB
                    Dim RequestSet As IMsgSetRequest = Connection.GetTempMsgSetRequest
                    RequestSet.ClearRequests()
                    Dim RequestQuery As ISalesOrderQuery = RequestSet.AppendSalesOrderQueryRq
                    Dim bd As Date
                    ' The modified-date window starts seven days before UtcNow when BeginDate is
                    ' null or Date.MinValue. Otherwise it starts one hour before BeginDate, so
                    ' orders modified up to an hour before that time are also included.
                    If Job.IsBeginDateNull Then
                        bd = Date.UtcNow.AddDays(-7)
                    Else
                        If Job.BeginDate = Date.MinValue Then
                            bd = Date.UtcNow.AddDays(-7)
                        Else
                            ' Example: a BeginDate at 14:30 starts the window at 13:30 on the same
                            ' day.
                            bd = Job.BeginDate.AddHours(-1)
                        End If
                    End If
                    ' ToLocalTime treats a value whose Kind is not Local as UTC. It converts the
                    ' value to the machine's local time zone before it becomes FromModifiedDate.
                    SetSalesOrderRequestQuery(bd.ToLocalTime, RequestQuery)
                    Response = Connection.ProcessSingleRequest(RequestSet, "SalesOrderDispatch", Job.JobID)
                End If

                ' A null response still builds the two empty tables and their relation. A non-null
                ' response of any other type leaves the DataSet with no tables.
                If Not Response Is Nothing Then
                    If Response.Type.GetValue = ENResponseType.rtSalesOrderRetList Then
                        Dim RetList As ISalesOrderRetList = CType(Response.Detail, ISalesOrderRetList)
                        ' This first pass only chooses the order whose custom fields and first
                        ' line shape the columns. That is the first order having both a line list
                        ' and custom fields, or failing that the last order. An empty list builds
                        ' no tables, and the second pass then adds nothing.
                        For Index As Integer = 0 To RetList.Count - 1
                            Dim Item As ISalesOrderRet = RetList.GetAt(Index)
                            If (Item.ORSalesOrderLineRetList IsNot Nothing) And (Item.DataExtRetList IsNot Nothing) Then
                                BuildSalesOrderDispatchDataSet(Job.JobID, Item, Dispatch)
                                Exit For
                            ElseIf Index = RetList.Count - 1 Then
                                BuildSalesOrderDispatchDataSet(Job.JobID, Item, Dispatch)
                                Exit For
                            End If
                        Next
                        ' Second pass: every order is checked, not only the layout order. An order
                        ' is kept when it has a custom field named Job.TableName whose value
                        ' equals Job.ExportFile, ignoring case. Each match is enriched and added.
                        For Index As Integer = 0 To RetList.Count - 1
                            Dim Item As ISalesOrderRet = RetList.GetAt(Index)
                            If Item.DataExtRetList IsNot Nothing Then
                                For i As Integer = 0 To Item.DataExtRetList.Count - 1
                                    Dim dj As IDataExtRet = Item.DataExtRetList.GetAt(i)
                                    ' Example: with TableName "Dispatch" and ExportFile "Crew A",
                                    ' an order whose "Dispatch" field holds "crew a" is included,
                                    ' and one holding "Crew B" is not. MarkSalesOrderAsDispatched
                                    ' overwrites this same field, which changes whether the order
                                    ' matches on later runs.
                                    If dj.DataExtName.GetValue = Job.TableName AndAlso dj.DataExtValue.GetValue.ToLower = Job.ExportFile.ToLower Then
                                        ' The customer and sales rep lookups each return Nothing
                                        ' on failure. AddSalesOrderToDispatch then leaves their
                                        ' columns unset.
                                        Dim Customer = GetCustomer(Job.JobID, Connection, Item.CustomerRef, Item.RefNumber.GetValue)
                                        Dim SalesRep = GetSalesRep(Job.JobID, Connection, Item.SalesRepRef, Item.RefNumber.GetValue)
                                        AddSalesOrderToDispatch(Job.JobID, Connection, Item, Customer, SalesRep, Dispatch)
                                    End If
                                Next
                            End If
                        Next
                    End If
                Else
                    BuildSalesOrderDispatchDataSet(Job.JobID, Nothing, Dispatch)
                End If
            Catch ex As Exception
                ' Rethrown as "QB Sales Order Dispatch Import" after Finally closes the
                ' connection.
                Throw New ApplicationException("QB Sales Order Dispatch Import", ex)
            Finally
                Connection.Disconnect()
            End Try
        End If

        Return Dispatch
    End Function

    ''' <summary>
    ''' Fetches the full customer record behind a sales order's CustomerRef by ListID, or parses a
    ''' local XML file in simulation mode. The record is returned only when exactly one customer
    ''' comes back. A null ref, a closed connection, an unexpected response type or any exception
    ''' gives Nothing. Exceptions are logged as an information entry naming the sales order number,
    ''' and the connection stays open for the caller.
    ''' </summary>
    Private Shared Function GetCustomer(ByVal JobID As Guid, ByVal cn As QBConnection, ByVal CustomerRef As IQBBaseRef, ByVal SalesOrderNumber As String) As ICustomerRet
        If Not CustomerRef Is Nothing Then
            If cn.IsConnected Then
                Try
                    Dim Response As IResponse
                    If cn.simulateConnection Then
                        Dim contents As String = System.IO.File.ReadAllText("C:\Users\DevUser\Downloads\Customer.xml")
                        Dim sm As New QBSessionManager
                        Dim qbXml As String = contents
                        Response = sm.ToMsgSetResponse(qbXml, "US", 1, 0).ResponseList.GetAt(0)
                    Else
                        Dim RequestSet As IMsgSetRequest = cn.GetTempMsgSetRequest
                        RequestSet.ClearRequests()
                        RequestSet.AppendCustomerQueryRq.ORCustomerListQuery.ListIDList.Add(CustomerRef.ListID.GetValue)
                        Response = cn.ProcessSingleRequest(RequestSet, "CustomerQuery", JobID)
                    End If

                    ' Response is used without a null check; a null response raises an exception
                    ' that the Catch logs as a missing customer.
                    If Response.Type.GetValue = ENResponseType.rtCustomerRetList Then
                        Dim rs As ICustomerRetList = CType(Response.Detail, ICustomerRetList)
                        If rs.Count = 1 Then
                            Return CType(rs.GetAt(0), ICustomerRet)
                        End If
                    End If
                Catch ex As Exception
                    LogHelper.Log("No customer record found for the customer assigned to Sales Order " & SalesOrderNumber & ".", "QB Dispatch", JobID, TraceEventType.Information)
                End Try
            End If
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Resolves a sales rep reference to an employee record in two queries. The sales rep list
    ''' entry is fetched by ListID, then its SalesRepEntityRef ListID is used in an employee query.
    ''' Each step must return exactly one record, otherwise the result is Nothing; the same happens
    ''' when the rep's entity is not found as an employee. Exceptions are logged as information, not
    ''' rethrown, and the caller's connection stays open.
    ''' </summary>
    Public Shared Function GetSalesRep(ByVal JobID As Guid, ByVal cn As QBConnection, ByVal SalesRepRef As IQBBaseRef, ByVal SalesOrderNumber As String) As IEmployeeRet
        If Not SalesRepRef Is Nothing Then
            If cn.IsConnected Then
                Try
                    Dim RequestSet As IMsgSetRequest = cn.GetTempMsgSetRequest
                    RequestSet.ClearRequests()
                    RequestSet.AppendSalesRepQueryRq.ORListQuery.ListIDList.Add(SalesRepRef.ListID.GetValue)
                    Dim Response As IResponse = cn.ProcessSingleRequest(RequestSet, "SalesRepQuery", JobID)
                    If Response.Type.GetValue = ENResponseType.rtSalesRepRetList Then
                        Dim rs As ISalesRepRetList = CType(Response.Detail, ISalesRepRetList)
                        If rs.Count = 1 Then
                            Dim SalesRep As ISalesRepRet = rs.GetAt(0)
                            RequestSet.ClearRequests()
                            ' The request set is cleared and reused for the employee query. That
                            ' query is keyed by the rep's entity ListID, not by the rep's own
                            ' ListID.
                            RequestSet.AppendEmployeeQueryRq.ORListQuery.ListIDList.Add(SalesRep.SalesRepEntityRef.ListID.GetValue)
                            Response = cn.ProcessSingleRequest(RequestSet, "EmployeeQuery", JobID)
                            If Response.Type.GetValue = ENResponseType.rtEmployeeRetList Then
                                Dim rs2 As IEmployeeRetList = CType(Response.Detail, IEmployeeRetList)
                                If rs2.Count = 1 Then
                                    Return DirectCast(rs2.GetAt(0), IEmployeeRet)
                                End If
                            End If
                        End If
                    End If
                Catch ex As Exception
                    ' Logged as information with the sales order number; the caller goes on
                    ' without rep details.
                    LogHelper.Log("No employee record found for the sales rep assigned to Sales Order " & SalesOrderNumber & ".", "QB Dispatch", JobID, TraceEventType.Information)
                End Try
            End If
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Sets the modified-date lower bound and a fixed element list for dispatch order queries. The
    ''' list is not driven by job fields, because BuildSalesOrderDispatchDataSet and
    ''' AddSalesOrderToDispatch always fill the same columns. rq is passed ByRef, but only its
    ''' members are changed.
    ''' </summary>
    Private Shared Sub SetSalesOrderRequestQuery(ByVal BeginDate As Date, ByRef rq As ISalesOrderQuery)
        ' FromModifiedDate receives the start time computed by the caller, already converted to
        ' local time.
        rq.ORTxnNoAccountQuery.TxnFilterNoAccount.ORDateRangeFilter.ModifiedDateRangeFilter.FromModifiedDate.SetValue(BeginDate, False)

        'result fields
        rq.OwnerIDList.Add("0")
        ' IncludeLineItems adds the order lines that AddSalesOrderToDispatch turns into "Sales
        ' Order Line" rows.
        rq.IncludeLineItems.SetValue(True)
        rq.IncludeRetElementList.Add("CustomerRef")
        rq.IncludeRetElementList.Add("ClassRef")
        rq.IncludeRetElementList.Add("TxnDate")
        rq.IncludeRetElementList.Add("RefNumber")
        rq.IncludeRetElementList.Add("BillAddress")
        rq.IncludeRetElementList.Add("ShipAddress")
        rq.IncludeRetElementList.Add("PONumber")
        rq.IncludeRetElementList.Add("TermsRef")
        rq.IncludeRetElementList.Add("DueDate")
        rq.IncludeRetElementList.Add("SalesRepRef")
        rq.IncludeRetElementList.Add("FOB")
        rq.IncludeRetElementList.Add("ShipDate")
        rq.IncludeRetElementList.Add("ShipMethodRef")
        rq.IncludeRetElementList.Add("Subtotal")
        rq.IncludeRetElementList.Add("ItemSalesTaxRef")
        rq.IncludeRetElementList.Add("SalesTaxPercentage")
        rq.IncludeRetElementList.Add("SalesTaxTotal")
        ' TotalAmount feeds the Total column of the dispatch table.
        rq.IncludeRetElementList.Add("TotalAmount")
        rq.IncludeRetElementList.Add("Memo")
        rq.IncludeRetElementList.Add("CustomerMsgRef")
        rq.IncludeRetElementList.Add("CustomerSalesTaxCodeRef")
        rq.IncludeRetElementList.Add("Other")
        ' DataExtRet, together with the owner ID added above, brings back the custom field that
        ' dispatch selection matches on Job.TableName. It also brings the values copied into the
        ' extra columns.
        rq.IncludeRetElementList.Add("DataExtRet")
        ' Both group line and single line elements are requested, since AddSalesOrderToDispatch
        ' expands group lines as well as single ones.
        rq.IncludeRetElementList.Add("SalesOrderLineGroupRet")
        rq.IncludeRetElementList.Add("SalesOrderLineRet")
    End Sub

    ''' <summary>
    ''' Creates the "Sales Order" and "Sales Order Line" tables inside ds with fixed String columns.
    ''' It then adds one column per custom field of the layout order so, which may be Nothing. Line
    ''' custom columns are taken from that order's first line only. Custom names that clash with a
    ''' fixed column are logged and skipped. A relation finally links the tables on Sales Order
    ''' Number. It must run once per DataSet, since adding an existing table name throws.
    ''' </summary>
    Private Shared Sub BuildSalesOrderDispatchDataSet(ByVal JobID As Guid, ByVal so As ISalesOrderRet, ByRef ds As DataSet)
        Dim soTbl As DataTable = ds.Tables.Add("Sales Order")
        soTbl.Columns.Add("Customer")
        soTbl.Columns.Add("Customer Type")
        soTbl.Columns.Add("Customer Phone")
        soTbl.Columns.Add("Customer Alt Phone")
        soTbl.Columns.Add("Customer Mobile")
        soTbl.Columns.Add("Customer Email")
        soTbl.Columns.Add("Customer Account")
        soTbl.Columns.Add("Customer Price Level")
        soTbl.Columns.Add("Customer Preferred Payment")
        soTbl.Columns.Add("Job Description")
        soTbl.Columns.Add("Job Type")
        soTbl.Columns.Add("Job Status")
        soTbl.Columns.Add("Job Start")
        soTbl.Columns.Add("Job Projected End")
        soTbl.Columns.Add("Job End")
        soTbl.Columns.Add("Class")
        soTbl.Columns.Add("Sales Rep")
        soTbl.Columns.Add("Sales Rep Name")
        soTbl.Columns.Add("Sales Rep Main Phone")
        soTbl.Columns.Add("Sales Rep Mobile Phone")
        soTbl.Columns.Add("Sales Rep Alt Phone")
        soTbl.Columns.Add("Ship Method")
        soTbl.Columns.Add("Tax")
        soTbl.Columns.Add("Customer Tax")
        soTbl.Columns.Add("Terms")
        soTbl.Columns.Add("Message")
        soTbl.Columns.Add("Sales Order Number")
        soTbl.Columns.Add("Date")
        soTbl.Columns.Add("Memo")
        soTbl.Columns.Add("Bill Address 1")
        soTbl.Columns.Add("Bill Address 2")
        soTbl.Columns.Add("Bill Address 3")
        soTbl.Columns.Add("Bill Address 4")
        soTbl.Columns.Add("Bill City")
        soTbl.Columns.Add("Bill State")
        soTbl.Columns.Add("Bill Postal Code")
        soTbl.Columns.Add("Bill Country")
        soTbl.Columns.Add("Bill Address Note")
        soTbl.Columns.Add("Ship Address 1")
        soTbl.Columns.Add("Ship Address 2")
        soTbl.Columns.Add("Ship Address 3")
        soTbl.Columns.Add("Ship Address 4")
        soTbl.Columns.Add("Ship City")
        soTbl.Columns.Add("Ship State")
        soTbl.Columns.Add("Ship Postal Code")
        soTbl.Columns.Add("Ship Country")
        soTbl.Columns.Add("Ship Address Note")
        soTbl.Columns.Add("PO Number")
        soTbl.Columns.Add("Due Date")
        soTbl.Columns.Add("FOB")
        soTbl.Columns.Add("Other")
        soTbl.Columns.Add("Subtotal")
        soTbl.Columns.Add("Tax Rate")
        soTbl.Columns.Add("Tax Amount")
        soTbl.Columns.Add("Total")
        If Not so Is Nothing Then
            If Not so.DataExtRetList Is Nothing Then
                For x As Integer = 0 To so.DataExtRetList.Count - 1
                    Dim DataExt As IDataExtRet = so.DataExtRetList.GetAt(x)
                    Try
                        ' Columns.Add throws when the name already exists, for example a custom
                        ' field called "Memo". The Try logs that and keeps the fixed column.
                        soTbl.Columns.Add(DataExt.DataExtName.GetValue)
                    Catch ex As Exception
                        LogHelper.Log("Could not add column " & DataExt.DataExtName.GetValue & " to Sales Order table.", "QB Dispatch", JobID, TraceEventType.Information)
                    End Try
                Next
            End If
        End If

        Dim slTbl As DataTable = ds.Tables.Add("Sales Order Line")
        slTbl.Columns.Add("Sales Order Number")
        slTbl.Columns.Add("Item")
        slTbl.Columns.Add("Description")
        slTbl.Columns.Add("Qty")
        slTbl.Columns.Add("Rate")
        slTbl.Columns.Add("Class")
        slTbl.Columns.Add("Other 1")
        slTbl.Columns.Add("Other 2")
        slTbl.Columns.Add("Amount")
        slTbl.Columns.Add("Tax Code")
        slTbl.Columns.Add("Tax Amount")
        If Not so Is Nothing Then
            ' Only the first entry of the order's line list is inspected. If it is a group line,
            ' no line custom columns are added here, and AddLineToSalesOrderTable adds any missing
            ' ones as lines arrive.
            If Not so.ORSalesOrderLineRetList Is Nothing AndAlso so.ORSalesOrderLineRetList.Count > 0 Then
                Dim sol As IORSalesOrderLineRet = so.ORSalesOrderLineRetList.GetAt(0)
                If Not sol.SalesOrderLineRet Is Nothing Then
                    If Not sol.SalesOrderLineRet.DataExtRetList Is Nothing Then
                        For x As Integer = 0 To sol.SalesOrderLineRet.DataExtRetList.Count - 1
                            Dim DataExt As IDataExtRet = sol.SalesOrderLineRet.DataExtRetList.GetAt(x)
                            Try
                                slTbl.Columns.Add(DataExt.DataExtName.GetValue)
                            Catch ex As Exception
                                LogHelper.Log("Could not add column " & DataExt.DataExtName.GetValue & " to Sales Order Line table.", "QB Dispatch", JobID, TraceEventType.Information)
                            End Try
                        Next
                    End If
                End If
            End If
        End If
        ' Adding the relation with default settings also creates a unique constraint on the
        ' parent's Sales Order Number and a foreign-key constraint on the child's. Two orders with
        ' the same number therefore cannot both be added, and a line can only be added after its
        ' order row exists.
        ds.Relations.Add("OrderLines", ds.Tables("Sales Order").Columns("Sales Order Number"), ds.Tables("Sales Order Line").Columns("Sales Order Number"))
    End Sub

    ''' <summary>
    ''' Adds one order row and its line rows to the Dispatch tables. Custom field columns missing
    ''' from the layout are added first, so every order's custom values have a column. Order fields
    ''' come from so, and contact fields from cust and rep when they are not Nothing; absent values
    ''' are written as "". The order row is added before any lines, as the OrderLines relation
    ''' requires. Group lines are expanded into their member lines, and every line goes through
    ''' AddLineToSalesOrderTable, which may skip it.
    ''' </summary>
    Private Shared Sub AddSalesOrderToDispatch(ByVal JobID As Guid, ByVal Connection As QBConnection, ByVal so As ISalesOrderRet, ByVal cust As ICustomerRet, ByVal rep As IEmployeeRet, ByRef ds As DataSet)
        Dim soTbl As DataTable = ds.Tables("Sales Order")
        If Not so Is Nothing Then
            If Not so.DataExtRetList Is Nothing Then
                For x As Integer = 0 To so.DataExtRetList.Count - 1
                    Dim DataExt As IDataExtRet = so.DataExtRetList.GetAt(x)
                    Try
                        ' Only names not yet present are added, so a later order with the same
                        ' custom fields does not throw.
                        If Not soTbl.Columns.Contains(DataExt.DataExtName.GetValue) Then
                            soTbl.Columns.Add(DataExt.DataExtName.GetValue)
                        End If
                    Catch ex As Exception
                        LogHelper.Log("Could not add column " & DataExt.DataExtName.GetValue & " to Sales Order table.", "QB Dispatch", JobID, TraceEventType.Information)
                    End Try
                Next
            End If
        End If
        ' Columns not set below stay DBNull, for example the customer and rep columns when those
        ' records could not be fetched.
        Dim soRow As DataRow = soTbl.NewRow
        soRow("Customer") = If(so.CustomerRef Is Nothing, "", so.CustomerRef.FullName.GetValue)
        soRow("Class") = If(so.ClassRef Is Nothing, "", so.ClassRef.FullName.GetValue)
        soRow("Sales Rep") = If(so.SalesRepRef Is Nothing, "", so.SalesRepRef.FullName.GetValue)
        soRow("Ship Method") = If(so.ShipMethodRef Is Nothing, "", so.ShipMethodRef.FullName.GetValue)
        soRow("Tax") = If(so.ItemSalesTaxRef Is Nothing, "", so.ItemSalesTaxRef.FullName.GetValue)
        soRow("Customer Tax") = If(so.CustomerSalesTaxCodeRef Is Nothing, "", so.CustomerSalesTaxCodeRef.FullName.GetValue)
        soRow("Terms") = If(so.TermsRef Is Nothing, "", so.TermsRef.FullName.GetValue)
        soRow("Message") = If(so.CustomerMsgRef Is Nothing, "", so.CustomerMsgRef.FullName.GetValue)
        ' Sales Order Number is the relation key shared with the line rows. An order with no
        ' RefNumber is stored as "", and a second such order would violate the unique constraint
        ' and throw.
        soRow("Sales Order Number") = If(so.RefNumber Is Nothing, "", so.RefNumber.GetValue)
        soRow("Date") = If(so.TxnDate Is Nothing, "", so.TxnDate.GetValue.ToShortDateString)
        soRow("Memo") = If(so.Memo Is Nothing, "", so.Memo.GetValue)
        ' Each address part is checked at both levels, the aggregate and the part, so a missing
        ' address or a missing line yields "".
        soRow("Bill Address 1") = If(so.BillAddress Is Nothing, "", If(so.BillAddress.Addr1 Is Nothing, "", so.BillAddress.Addr1.GetValue))
        soRow("Bill Address 2") = If(so.BillAddress Is Nothing, "", If(so.BillAddress.Addr2 Is Nothing, "", so.BillAddress.Addr2.GetValue))
        soRow("Bill Address 3") = If(so.BillAddress Is Nothing, "", If(so.BillAddress.Addr3 Is Nothing, "", so.BillAddress.Addr3.GetValue))
        soRow("Bill Address 4") = If(so.BillAddress Is Nothing, "", If(so.BillAddress.Addr4 Is Nothing, "", so.BillAddress.Addr4.GetValue))
        soRow("Bill City") = If(so.BillAddress Is Nothing, "", If(so.BillAddress.City Is Nothing, "", so.BillAddress.City.GetValue))
        soRow("Bill State") = If(so.BillAddress Is Nothing, "", If(so.BillAddress.State Is Nothing, "", so.BillAddress.State.GetValue))
        soRow("Bill Postal Code") = If(so.BillAddress Is Nothing, "", If(so.BillAddress.PostalCode Is Nothing, "", so.BillAddress.PostalCode.GetValue))
        soRow("Bill Country") = If(so.BillAddress Is Nothing, "", If(so.BillAddress.Country Is Nothing, "", so.BillAddress.Country.GetValue))
        soRow("Bill Address Note") = If(so.BillAddress Is Nothing, "", If(so.BillAddress.Note Is Nothing, "", so.BillAddress.Note.GetValue))
        soRow("Ship Address 1") = If(so.ShipAddress Is Nothing, "", If(so.ShipAddress.Addr1 Is Nothing, "", so.ShipAddress.Addr1.GetValue))
        soRow("Ship Address 2") = If(so.ShipAddress Is Nothing, "", If(so.ShipAddress.Addr2 Is Nothing, "", so.ShipAddress.Addr2.GetValue))
        soRow("Ship Address 3") = If(so.ShipAddress Is Nothing, "", If(so.ShipAddress.Addr3 Is Nothing, "", so.ShipAddress.Addr3.GetValue))
        soRow("Ship Address 4") = If(so.ShipAddress Is Nothing, "", If(so.ShipAddress.Addr4 Is Nothing, "", so.ShipAddress.Addr4.GetValue))
        soRow("Ship City") = If(so.ShipAddress Is Nothing, "", If(so.ShipAddress.City Is Nothing, "", so.ShipAddress.City.GetValue))
        soRow("Ship State") = If(so.ShipAddress Is Nothing, "", If(so.ShipAddress.State Is Nothing, "", so.ShipAddress.State.GetValue))
        soRow("Ship Postal Code") = If(so.ShipAddress Is Nothing, "", If(so.ShipAddress.PostalCode Is Nothing, "", so.ShipAddress.PostalCode.GetValue))
        soRow("Ship Country") = If(so.ShipAddress Is Nothing, "", If(so.ShipAddress.Country Is Nothing, "", so.ShipAddress.Country.GetValue))
        soRow("Ship Address Note") = If(so.ShipAddress Is Nothing, "", If(so.ShipAddress.Note Is Nothing, "", so.ShipAddress.Note.GetValue))
        soRow("PO Number") = If(so.PONumber Is Nothing, "", so.PONumber.GetValue)
        soRow("Due Date") = If(so.DueDate Is Nothing, "", so.DueDate.GetValue.ToShortDateString)
        soRow("FOB") = If(so.FOB Is Nothing, "", so.FOB.GetValue)
        soRow("Other") = If(so.Other Is Nothing, "", so.Other.GetValue)
        soRow("Subtotal") = If(so.Subtotal Is Nothing, "", so.Subtotal.GetValue)
        ' Tax Rate holds SalesTaxPercentage as returned, and Total holds TotalAmount, which
        ' SetSalesOrderRequestQuery requests.
        soRow("Tax Rate") = If(so.SalesTaxPercentage Is Nothing, "", so.SalesTaxPercentage.GetValue)
        soRow("Tax Amount") = If(so.SalesTaxTotal Is Nothing, "", so.SalesTaxTotal.GetValue)
        soRow("Total") = If(so.TotalAmount Is Nothing, "", so.TotalAmount.GetValue)

        ' Each custom value goes into its own column. A failure, such as a value the column cannot
        ' store, is logged with its name and value, and the rest continue.
        If Not so.DataExtRetList Is Nothing Then
            For x As Integer = 0 To so.DataExtRetList.Count - 1
                Dim DataExt As IDataExtRet = so.DataExtRetList.GetAt(x)
                Try
                    soRow(DataExt.DataExtName.GetValue) = DataExt.DataExtValue.GetValue
                Catch ex As Exception
                    LogHelper.Log("Could not set " & DataExt.DataExtName.GetValue & " = " & DataExt.DataExtValue.GetValue & " in Sales Order table.", "QB Dispatch", JobID, TraceEventType.Information)
                End Try
            Next
        End If

        ' Customer contact and job columns are filled only when GetCustomer found exactly one
        ' record. Job Status uses GetAsString, so the enum is written in its text form.
        If Not cust Is Nothing Then
            soRow("Customer Phone") = If(cust.Phone Is Nothing, "", cust.Phone.GetValue)
            soRow("Customer Type") = If(cust.CustomerTypeRef Is Nothing, "", cust.CustomerTypeRef.FullName.GetValue)
            soRow("Customer Alt Phone") = If(cust.AltPhone Is Nothing, "", cust.AltPhone.GetValue)
            soRow("Customer Mobile") = If(cust.Mobile Is Nothing, "", cust.Mobile.GetValue)
            soRow("Customer Email") = If(cust.Email Is Nothing, "", cust.Email.GetValue)
            soRow("Customer Account") = If(cust.AccountNumber Is Nothing, "", cust.AccountNumber.GetValue)
            soRow("Customer Price Level") = If(cust.PriceLevelRef Is Nothing, "", cust.PriceLevelRef.FullName.GetValue)
            soRow("Customer Preferred Payment") = If(cust.PreferredPaymentMethodRef Is Nothing, "", cust.PreferredPaymentMethodRef.FullName.GetValue)
            soRow("Job Description") = If(cust.JobDesc Is Nothing, "", cust.JobDesc.GetValue)
            soRow("Job Type") = If(cust.JobTypeRef Is Nothing, "", cust.JobTypeRef.FullName.GetValue)
            soRow("Job Status") = If(cust.JobStatus Is Nothing, "", cust.JobStatus.GetAsString)
            soRow("Job Start") = If(cust.JobStartDate Is Nothing, "", cust.JobStartDate.GetValue.ToShortDateString)
            soRow("Job Projected End") = If(cust.JobProjectedEndDate Is Nothing, "", cust.JobProjectedEndDate.GetValue.ToShortDateString)
            soRow("Job End") = If(cust.JobEndDate Is Nothing, "", cust.JobEndDate.GetValue.ToShortDateString)
        End If

        ' Sales rep columns come from the employee record found by GetSalesRep, not from the sales
        ' rep list entry.
        If Not rep Is Nothing Then
            soRow("Sales Rep Name") = If(rep.Name Is Nothing, "", rep.Name.GetValue)
            soRow("Sales Rep Main Phone") = If(rep.Phone Is Nothing, "", rep.Phone.GetValue)
            soRow("Sales Rep Mobile Phone") = If(rep.Mobile Is Nothing, "", rep.Mobile.GetValue)
            soRow("Sales Rep Alt Phone") = If(rep.AltPhone Is Nothing, "", rep.AltPhone.GetValue)
        End If
        ' The order row goes in before its lines, because the OrderLines foreign-key constraint
        ' rejects a line whose order number has no parent row.
        ds.Tables("Sales Order").Rows.Add(soRow)
        If Not so.ORSalesOrderLineRetList Is Nothing Then
            For x As Integer = 0 To so.ORSalesOrderLineRetList.Count - 1
                Dim sol As IORSalesOrderLineRet = so.ORSalesOrderLineRetList.GetAt(x)
                If Not sol Is Nothing Then
                    ' A group line contributes each of its member lines; the group entry itself is
                    ' not exported.
                    If Not sol.SalesOrderLineGroupRet Is Nothing Then
                        If Not sol.SalesOrderLineGroupRet.SalesOrderLineRetList Is Nothing Then
                            For y As Integer = 0 To sol.SalesOrderLineGroupRet.SalesOrderLineRetList.Count - 1
                                AddLineToSalesOrderTable(JobID, Connection, so, sol.SalesOrderLineGroupRet.SalesOrderLineRetList.GetAt(y), ds)
                            Next
                        End If
                    End If
                    ' A single line is passed on as is. An entry is checked for both forms, group
                    ' and single.
                    If Not sol.SalesOrderLineRet Is Nothing Then
                        AddLineToSalesOrderTable(JobID, Connection, so, sol.SalesOrderLineRet, ds)
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Adds one row to "Sales Order Line" for a line that has an item or a description. When the
    ''' line has an item, GetItem looks it up by ListID. Subtotal and group items are skipped, while
    ''' a failed lookup is logged and the line is kept. Custom field columns are created on demand,
    ''' and Rate takes the fixed rate or the percent rate. The row's Sales Order Number ties it to
    ''' its order row through the OrderLines relation.
    ''' </summary>
    Private Shared Sub AddLineToSalesOrderTable(ByVal JobID As Guid, ByVal Connection As QBConnection, ByVal so As ISalesOrderRet, ByVal sl As ISalesOrderLineRet, ByRef ds As DataSet)
        If Not sl Is Nothing Then
            ' A line with neither an item reference nor a description is ignored.
            If Not sl.ItemRef Is Nothing Or Not sl.Desc Is Nothing Then
                Dim addLine As Boolean = True
                If Not sl.ItemRef Is Nothing Then
                    Try
                        ' One extra item query per line that has an item, run on the caller's
                        ' connection. In simulation mode GetItem reads a local XML file instead.
                        Dim i = GetItem(JobID, Connection, sl.ItemRef.ListID.GetValue, True)
                        If Not i Is Nothing Then
                            ' Subtotal and group items are left out of the line table. A lookup
                            ' that returns Nothing leaves addLine True.
                            If i.ortype = ENORItemRet.orirItemSubtotalRet OrElse i.ortype = ENORItemRet.orirItemGroupRet Then
                                addLine = False
                            End If
                        End If
                    Catch ex As Exception
                        LogHelper.Log(ex, "QB Add Sales Order Line Dispatch", JobID)
                    End Try
                End If
                If addLine Then
                    Dim slTbl As DataTable = ds.Tables("Sales Order Line")
                    If Not sl.DataExtRetList Is Nothing Then
                        For x As Integer = 0 To sl.DataExtRetList.Count - 1
                            Dim DataExt As IDataExtRet = sl.DataExtRetList.GetAt(x)
                            Try
                                If Not slTbl.Columns.Contains(DataExt.DataExtName.GetValue) Then
                                    slTbl.Columns.Add(DataExt.DataExtName.GetValue)
                                End If
                            Catch ex As Exception
                                LogHelper.Log("Could not add " & DataExt.DataExtName.GetValue & "to Sales Order Line table.", "QB Dispatch", JobID, TraceEventType.Information)
                            End Try
                        Next
                    End If
                    Dim slRow As DataRow = slTbl.NewRow()
                    slRow("Sales Order Number") = If(so.RefNumber Is Nothing, "", so.RefNumber.GetValue)
                    slRow("Item") = If(sl.ItemRef Is Nothing, "", sl.ItemRef.FullName.GetValue)
                    slRow("Description") = If(sl.Desc Is Nothing, "", sl.Desc.GetValue)
                    slRow("Qty") = If(sl.Quantity Is Nothing, "", sl.Quantity.GetValue)
                    ' Rate stays DBNull when neither a fixed rate nor a percentage is present.
                    ' When Rate is present it is used, and RatePercent is not read.
                    If Not sl.ORRate Is Nothing Then
                        If Not sl.ORRate.Rate Is Nothing Then
                            slRow("Rate") = sl.ORRate.Rate.GetValue
                        ElseIf Not sl.ORRate.RatePercent Is Nothing Then
                            slRow("Rate") = sl.ORRate.RatePercent.GetValue
                        End If
                    End If
                    slRow("Class") = If(sl.ClassRef Is Nothing, "", sl.ClassRef.FullName.GetValue)
                    slRow("Other 1") = If(sl.Other1 Is Nothing, "", sl.Other1.GetValue)
                    slRow("Other 2") = If(sl.Other2 Is Nothing, "", sl.Other2.GetValue)
                    slRow("Amount") = If(sl.Amount Is Nothing, "", sl.Amount.GetValue)
                    slRow("Tax Code") = If(sl.SalesTaxCodeRef Is Nothing, "", sl.SalesTaxCodeRef.FullName.GetValue)
                    slRow("Tax Amount") = If(sl.TaxAmount Is Nothing, "", sl.TaxAmount.GetValue)
                    If Not sl.DataExtRetList Is Nothing Then
                        For y As Integer = 0 To sl.DataExtRetList.Count - 1
                            Dim DataExt As IDataExtRet = sl.DataExtRetList.GetAt(y)
                            Try
                                slRow(DataExt.DataExtName.GetValue) = DataExt.DataExtValue.GetValue
                            Catch ex As Exception
                                LogHelper.Log("Could not set " & DataExt.DataExtName.GetValue & " = " & DataExt.DataExtValue.GetValue & " in Sales Order Line table.", "QB Dispatch", JobID, TraceEventType.Information)
                            End Try
                        Next
                    End If
                    ' Adding checks the OrderLines constraint, so the order row with this number
                    ' must already be in "Sales Order".
                    ds.Tables("Sales Order Line").Rows.Add(slRow)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Records a dispatch status on a sales order in QB. The order is found by reference number.
    ''' Only when exactly one match comes back is a custom field change sent for its TxnID, with
    ''' owner ID "0". It writes DispatchStatusName and DispatchStatusDate, joined by a space, into
    ''' the field named Job.TableName. Nothing happens when the connection is down or the number
    ''' matches zero or several orders.
    ''' </summary>
    Public Shared Sub MarkSalesOrderAsDispatched(ByVal Job As JobRow, ByRef cn As QBConnection, ByVal SalesOrderNumber As String, ByVal DispatchStatusName As String, ByVal DispatchStatusDate As String)
        If cn.IsConnected Then
            Dim RequestSet As IMsgSetRequest
            RequestSet = cn.GetTempMsgSetRequest
            RequestSet.ClearRequests()
            RequestSet.AppendSalesOrderQueryRq.ORTxnNoAccountQuery.RefNumberList.Add(SalesOrderNumber)
            Dim Response As IResponse = cn.ProcessSingleRequest(RequestSet, "SalesOrderQuery", Job.JobID)
            If Response.Type.GetValue = ENResponseType.rtSalesOrderRetList Then
                Dim rs As ISalesOrderRetList = CType(Response.Detail, ISalesOrderRetList)
                If rs.Count = 1 Then
                    Dim TxnID As String = rs.GetAt(0).TxnID.GetValue
                    RequestSet.ClearRequests()
                    Dim emr As IDataExtMod = RequestSet.AppendDataExtModRq
                    emr.OwnerID.SetValue("0")
                    ' The change targets a transaction custom field on a sales order, identified
                    ' by the TxnID found above rather than by reference number.
                    emr.ORListTxn.TxnDataExt.TxnDataExtType.SetValue(ENTxnDataExtType.tdetSalesOrder)
                    emr.ORListTxn.TxnDataExt.TxnID.SetValue(TxnID)
                    ' The field name is Job.TableName, the same name
                    ' GetSalesOrderDataSetForDispatch compares against Job.ExportFile.
                    emr.DataExtName.SetValue(Job.TableName)
                    ' The joined text is cut to its first 30 characters. A 12-character name, a
                    ' space and a 20-character date make 33 characters, of which the last 3 are
                    ' dropped.
                    emr.DataExtValue.SetValue(Left(DispatchStatusName & " " & DispatchStatusDate, 30))
                    cn.ProcessSingleRequest(RequestSet, "SalesOrderDispatch", Job.JobID)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Looks up a single item by ListID when IsListID is True, otherwise by full name, on the
    ''' caller's connection. In simulation mode a local XML file stands in for the response. Only
    ''' the ListID element is requested; AddLineToSalesOrderTable uses only the returned item's
    ''' ortype. Exactly one match is returned, and zero or several matches, a null response or
    ''' another response type give Nothing.
    ''' </summary>
    Public Shared Function GetItem(ByVal JobID As Guid, ByVal Connection As QBConnection, ByVal NameOrListID As String, ByVal IsListID As Boolean) As IORItemRet
        If Connection.IsConnected Then
            Dim Response As IResponse
            If Connection.simulateConnection Then
                Dim contents As String = System.IO.File.ReadAllText("C:\Users\DevUser\Downloads\Item.xml")
                Dim sm As New QBSessionManager
                Dim qbXml As String = contents
                Response = sm.ToMsgSetResponse(qbXml, "US", 1, 0).ResponseList.GetAt(0)
            Else
                Dim RequestSet As IMsgSetRequest = Connection.GetTempMsgSetRequest
                RequestSet.ClearRequests()
                Dim RequestQuery As IItemQuery = RequestSet.AppendItemQueryRq()
                If IsListID Then
                    RequestQuery.ORListQuery.ListIDList.Add(NameOrListID)
                Else
                    RequestQuery.ORListQuery.FullNameList.Add(NameOrListID)
                End If
                RequestQuery.IncludeRetElementList.Add("ListID")
                Response = Connection.ProcessSingleRequest(RequestSet, "Item", JobID)
            End If
            If Not Response Is Nothing AndAlso Response.Type.GetValue = ENResponseType.rtORItemRetList Then
                Dim RetList As IORItemRetList = CType(Response.Detail, IORItemRetList)
                If RetList.Count = 1 Then
                    Return RetList.GetAt(0)
                End If
            End If
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Item kinds stored in GetItemTable's temporary InternalType column, with the implicit values
    ''' Discount = 0 through SubTotal = 6. AddFixedPercentagePriceLevel reads the value back to
    ''' decide whether a price may be scaled.
    ''' </summary>
    Private Enum ItemType
        Discount
        Assembly
        Inventory
        NonInventory
        OtherCharge
        [Service]
        SubTotal
    End Enum

    ''' <summary>
    ''' Builds an "Upload" table of items. Columns come from ItemFields or "_Custom" names, plus an
    ''' integer InternalType column recording each row's item kind. A sales tax code lookup supplies
    ''' taxable flags. The item query returns mixed kinds, which a Select Case reduces to one set of
    ''' values, and unsupported kinds are skipped. When PriceLevel is chosen with Price and ListID
    ''' or FullName, rows are appended for every active fixed-percentage or per-item price level.
    ''' InternalType is removed before the normal return.
    ''' </summary>
    Public Shared Function GetItemTable(ByVal Job As JobRow) As DataTable

        Dim Table As New DataTable
        Table.TableName = "Upload"
        Table.CaseSensitive = False

        Dim Connection As New QBConnection(Job.ExportPath, Job.JobID)

        If Connection.IsConnected Then
            Try
                'Process FieldList from SQLStatement
                Dim TaxableFlags As New Dictionary(Of String, Boolean)
                Dim WithCustomFields As Boolean = False
                Dim FieldList As String() = Job.SQLStatement.Trim.Split(New String() {","}, StringSplitOptions.RemoveEmptyEntries)
                'Create fields in table for each expected field
                Dim RequestSet As IMsgSetRequest
                For Each Field As String In FieldList
                    If ItemFields.Contains(Field.Trim) Then
                        Table.Columns.Add(Field.Trim)
                    ElseIf Right(Field.Trim, 7) = "_Custom" Then
                        Table.Columns.Add(Field.Trim.Substring(0, Field.Trim.Length - 7))
                        WithCustomFields = True
                    End If
                Next
                ' Integer column holding each row's ItemType, used only by
                ' AddFixedPercentagePriceLevel and removed at the end. The early EndJobs returns
                ' hand back the table with this column still present.
                Table.Columns.Add("InternalType", GetType(Integer))
                If Vars.Inst.EndJobs Then Return Table

                'Retrieve tax rates separately to avoid requiring all tax elements to be QB premium subs
                RequestSet = Connection.GetMsgSetRequest
                RequestSet.ClearRequests()
                If Vars.Inst.EndJobs Then Return Table
                Try
                    ' Taxable flags are loaded only when the Taxable column is chosen. A failure
                    ' is logged under "ItemListTaxCode", and every item whose code is missing from
                    ' the map shows Taxable "0".
                    If FieldList.Contains("Taxable") Then
                        RequestSet.AppendSalesTaxCodeQueryRq()
                        Dim TaxResponse As IResponse = Connection.ProcessSingleRequest(RequestSet, "Sales Tax Code List", Job.JobID)
                        If Not TaxResponse Is Nothing AndAlso TaxResponse.Type.GetValue = ENResponseType.rtSalesTaxCodeRetList Then
                            Dim RetList As ISalesTaxCodeRetList = CType(TaxResponse.Detail, ISalesTaxCodeRetList)
                            For Index As Integer = 0 To RetList.Count - 1
                                If Vars.Inst.EndJobs Then Exit For
                                Dim TaxItem As ISalesTaxCodeRet = RetList.GetAt(Index)
                                ' Dictionary.Add throws on a repeated code name, which ends the
                                ' lookup through the Catch below.
                                TaxableFlags.Add(TaxItem.Name.GetValue, TaxItem.IsTaxable.GetValue)
                            Next
                        End If
                    End If

                Catch qbEx As Exception
                    LogHelper.Log(qbEx, "ItemListTaxCode", Job.JobID)
                End Try

                If Vars.Inst.EndJobs Then Return Table

                ' Set the Query Request
                RequestSet.ClearRequests()

                ' Add ItemQuery Request to RequestSet
                Dim RequestQuery As IItemQuery = RequestSet.AppendItemQueryRq()

                'Configure the field list of the query request based on Job detail fields
                If FieldList.Contains("ListID") Then RequestQuery.IncludeRetElementList.Add("ListID")
                ' FullName also requests Name, which the subtotal branch needs because it fills
                ' itemFullName from Name.
                If FieldList.Contains("FullName") Then
                    RequestQuery.IncludeRetElementList.Add("FullName")
                    RequestQuery.IncludeRetElementList.Add("Name")
                ElseIf FieldList.Contains("Name") Then
                    RequestQuery.IncludeRetElementList.Add("Name")
                End If
                If FieldList.Contains("Taxable") Then RequestQuery.IncludeRetElementList.Add("SalesTaxCodeRef")
                If FieldList.Contains("SalesDescription") Then RequestQuery.IncludeRetElementList.Add("SalesDesc")
                ' Price comes from different elements depending on the item kind. Inventory and
                ' assembly items use SalesPrice, discounts use DiscountRate or
                ' DiscountRatePercent, and other kinds use the price inside their sales/purchase
                ' aggregates.
                If FieldList.Contains("Price") Then
                    RequestQuery.IncludeRetElementList.Add("SalesPrice")
                    RequestQuery.IncludeRetElementList.Add("DiscountRate")
                    RequestQuery.IncludeRetElementList.Add("DiscountRatePercent")
                End If
                ' Non-inventory, other charge and service items keep their sales price and
                ' description inside SalesOrPurchase or SalesAndPurchase, so these aggregates are
                ' needed for either column.
                If FieldList.Contains("SalesDescription") Or FieldList.Contains("Price") Then
                    RequestQuery.IncludeRetElementList.Add("SalesOrPurchase")
                    RequestQuery.IncludeRetElementList.Add("SalesAndPurchase")
                End If
                If FieldList.Contains("IsActive") Then RequestQuery.IncludeRetElementList.Add("IsActive")
                If FieldList.Contains("QuantityOnHand") Then RequestQuery.IncludeRetElementList.Add("QuantityOnHand")
                If FieldList.Contains("QuantityOnOrder") Then RequestQuery.IncludeRetElementList.Add("QuantityOnOrder")
                If FieldList.Contains("QuantityOnSalesOrder") Then RequestQuery.IncludeRetElementList.Add("QuantityOnSalesOrder")
                If WithCustomFields Then
                    RequestQuery.IncludeRetElementList.Add("DataExtRet")
                    RequestQuery.OwnerIDList.Add("0")
                End If

                'Filter out deactivated objects unless deactivate objects are selected in the job parameters
                If Job.IsIncludeInactiveNull OrElse Not Job.IncludeInactive Then
                    ' Same active-status rule as the other lists: a null or False flag keeps
                    ' active items only.
                    RequestQuery.ORListQuery.ListFilter.ActiveStatus.SetValue(ENActiveStatus.asActiveOnly)
                Else
                    RequestQuery.ORListQuery.ListFilter.ActiveStatus.SetValue(ENActiveStatus.asAll)
                End If

                RequestQuery.ORListQuery.ListFilter.FromModifiedDate.SetValue(Date.Parse("1/1/1971"), True)

                'Make the query request to QB and process the response
                Dim Response As IResponse = Connection.ProcessSingleRequest(RequestSet, "Item List", Job.JobID)
                If Not Response Is Nothing AndAlso Response.Type.GetValue = ENResponseType.rtORItemRetList Then
                    Dim RetList As IORItemRetList = CType(Response.Detail, IORItemRetList)

                    For Index As Integer = 0 To RetList.Count - 1
                        If Vars.Inst.EndJobs Then Exit For
                        'add values to row
                        Dim Item As IORItemRet = RetList.GetAt(Index)
                        Dim itemListID As String = ""
                        Dim itemFullName As String = ""
                        Dim itemName As String = ""
                        Dim itemTypeName As String = ""
                        Dim itemTaxable As String = "0"
                        Dim itemPrice As String = "0"
                        Dim itemSalesDescription As String = ""
                        Dim IsItem As Boolean = False
                        Dim itemQuantityOnHand As Double = 0
                        Dim itemQuantityOnOrder As Double = 0
                        Dim itemQuantityOnSalesOrder As Double = 0
                        Dim intType As ItemType
                        Dim itemIsActive As Boolean
                        ' Reduces each kind of item to the same set of local values. Only the
                        ' seven kinds below set IsItem, so any other ortype returned by the item
                        ' query produces no row.
                        Select Case Item.ortype
                            Case ENORItemRet.orirItemDiscountRet
                                intType = ItemType.Discount
                                itemTypeName = "Discount"
                                If Item.ItemDiscountRet.ListID IsNot Nothing Then itemListID = Item.ItemDiscountRet.ListID.GetValue
                                If Item.ItemDiscountRet.FullName IsNot Nothing Then itemFullName = Item.ItemDiscountRet.FullName.GetValue
                                If Item.ItemDiscountRet.Name IsNot Nothing Then itemName = Item.ItemDiscountRet.Name.GetValue
                                If Item.ItemDiscountRet.ItemDesc IsNot Nothing Then itemSalesDescription = Item.ItemDiscountRet.ItemDesc.GetValue
                                ' A missing tax code ref means not taxable; otherwise the code's
                                ' name is resolved through GetTaxable.
                                If Item.ItemDiscountRet.SalesTaxCodeRef Is Nothing Then itemTaxable = "0" Else itemTaxable = GetTaxable(TaxableFlags, Item.ItemDiscountRet.SalesTaxCodeRef.FullName.GetValue)
                                ' Discount prices are written as negative text: a DiscountRate of
                                ' 5 gives "-5", and a DiscountRatePercent of 10 gives "-10"
                                ' without a percent sign.
                                If Item.ItemDiscountRet.ORDiscountRate IsNot Nothing Then
                                    If Item.ItemDiscountRet.ORDiscountRate.DiscountRate IsNot Nothing Then
                                        itemPrice = "-" & Item.ItemDiscountRet.ORDiscountRate.DiscountRate.GetAsString
                                    Else
                                        itemPrice = "-" & Item.ItemDiscountRet.ORDiscountRate.DiscountRatePercent.GetAsString
                                    End If
                                End If
                                If Item.ItemDiscountRet.IsActive IsNot Nothing Then itemIsActive = Item.ItemDiscountRet.IsActive.GetValue
                                IsItem = True
                            Case ENORItemRet.orirItemInventoryAssemblyRet
                                intType = ItemType.Assembly
                                itemTypeName = "Inventory Assembly"
                                If Item.ItemInventoryAssemblyRet.ListID IsNot Nothing Then itemListID = Item.ItemInventoryAssemblyRet.ListID.GetValue
                                If Item.ItemInventoryAssemblyRet.FullName IsNot Nothing Then itemFullName = Item.ItemInventoryAssemblyRet.FullName.GetValue
                                If Item.ItemInventoryAssemblyRet.Name IsNot Nothing Then itemName = Item.ItemInventoryAssemblyRet.Name.GetValue
                                If Item.ItemInventoryAssemblyRet.SalesDesc IsNot Nothing Then itemSalesDescription = Item.ItemInventoryAssemblyRet.SalesDesc.GetValue
                                If Item.ItemInventoryAssemblyRet.SalesTaxCodeRef Is Nothing Then itemTaxable = "0" Else itemTaxable = GetTaxable(TaxableFlags, Item.ItemInventoryAssemblyRet.SalesTaxCodeRef.FullName.GetValue)
                                ' Inventory and assembly items hold one SalesPrice; when it is
                                ' absent the price is "0".
                                If Item.ItemInventoryAssemblyRet.SalesPrice Is Nothing Then itemPrice = CStr(0) Else itemPrice = CStr(Item.ItemInventoryAssemblyRet.SalesPrice.GetValue)
                                If Item.ItemInventoryAssemblyRet.IsActive IsNot Nothing Then itemIsActive = Item.ItemInventoryAssemblyRet.IsActive.GetValue
                                If Item.ItemInventoryAssemblyRet.QuantityOnHand IsNot Nothing Then itemQuantityOnHand = Item.ItemInventoryAssemblyRet.QuantityOnHand.GetValue
                                If Item.ItemInventoryAssemblyRet.QuantityOnOrder IsNot Nothing Then itemQuantityOnOrder = Item.ItemInventoryAssemblyRet.QuantityOnOrder.GetValue
                                If Item.ItemInventoryAssemblyRet.QuantityOnSalesOrder IsNot Nothing Then itemQuantityOnSalesOrder = Item.ItemInventoryAssemblyRet.QuantityOnSalesOrder.GetValue
                                IsItem = True
                            Case ENORItemRet.orirItemInventoryRet
                                intType = ItemType.Inventory
                                itemTypeName = "Inventory Part"
                                If Item.ItemInventoryRet.ListID IsNot Nothing Then itemListID = Item.ItemInventoryRet.ListID.GetValue
                                If Item.ItemInventoryRet.FullName IsNot Nothing Then itemFullName = Item.ItemInventoryRet.FullName.GetValue
                                If Item.ItemInventoryRet.Name IsNot Nothing Then itemName = Item.ItemInventoryRet.Name.GetValue
                                If Item.ItemInventoryRet.SalesDesc IsNot Nothing Then itemSalesDescription = Item.ItemInventoryRet.SalesDesc.GetValue
                                If Item.ItemInventoryRet.SalesTaxCodeRef Is Nothing Then itemTaxable = "0" Else itemTaxable = GetTaxable(TaxableFlags, Item.ItemInventoryRet.SalesTaxCodeRef.FullName.GetValue)
                                If Item.ItemInventoryRet.SalesPrice Is Nothing Then itemPrice = CStr(0) Else itemPrice = CStr(Item.ItemInventoryRet.SalesPrice.GetValue)
                                If Item.ItemInventoryRet.IsActive IsNot Nothing Then itemIsActive = Item.ItemInventoryRet.IsActive.GetValue
                                If Item.ItemInventoryRet.QuantityOnHand IsNot Nothing Then itemQuantityOnHand = Item.ItemInventoryRet.QuantityOnHand.GetValue
                                If Item.ItemInventoryRet.QuantityOnOrder IsNot Nothing Then itemQuantityOnOrder = Item.ItemInventoryRet.QuantityOnOrder.GetValue
                                If Item.ItemInventoryRet.QuantityOnSalesOrder IsNot Nothing Then itemQuantityOnSalesOrder = Item.ItemInventoryRet.QuantityOnSalesOrder.GetValue
                                IsItem = True
                            Case ENORItemRet.orirItemNonInventoryRet
                                intType = ItemType.NonInventory
                                itemTypeName = "Non-inventory Part"
                                If Item.ItemNonInventoryRet.ListID IsNot Nothing Then itemListID = Item.ItemNonInventoryRet.ListID.GetValue
                                If Item.ItemNonInventoryRet.FullName IsNot Nothing Then itemFullName = Item.ItemNonInventoryRet.FullName.GetValue
                                If Item.ItemNonInventoryRet.Name IsNot Nothing Then itemName = Item.ItemNonInventoryRet.Name.GetValue
                                If Item.ItemNonInventoryRet.SalesTaxCodeRef Is Nothing Then itemTaxable = "0" Else itemTaxable = GetTaxable(TaxableFlags, Item.ItemNonInventoryRet.SalesTaxCodeRef.FullName.GetValue)
                                ' These items keep sales data either in SalesOrPurchase, with one
                                ' price or percentage and a description, or in SalesAndPurchase,
                                ' with separate sales and purchase sides. Only the sales side is
                                ' read.
                                If Item.ItemNonInventoryRet.ORSalesPurchase IsNot Nothing Then
                                    If Item.ItemNonInventoryRet.ORSalesPurchase.SalesOrPurchase IsNot Nothing Then
                                        If Item.ItemNonInventoryRet.ORSalesPurchase.SalesOrPurchase.ORPrice IsNot Nothing Then
                                            If Item.ItemNonInventoryRet.ORSalesPurchase.SalesOrPurchase.ORPrice.Price IsNot Nothing Then
                                                itemPrice = CStr(Item.ItemNonInventoryRet.ORSalesPurchase.SalesOrPurchase.ORPrice.Price.GetValue)
                                            Else
                                                ' A percentage price keeps a trailing percent sign,
                                                ' so a PricePercent of 15 gives "15%".
                                                itemPrice = Item.ItemNonInventoryRet.ORSalesPurchase.SalesOrPurchase.ORPrice.PricePercent.GetAsString & "%"
                                            End If
                                        End If
                                        If Item.ItemNonInventoryRet.ORSalesPurchase.SalesOrPurchase.Desc IsNot Nothing Then itemSalesDescription = Item.ItemNonInventoryRet.ORSalesPurchase.SalesOrPurchase.Desc.GetValue
                                    ElseIf Item.ItemNonInventoryRet.ORSalesPurchase.SalesAndPurchase IsNot Nothing Then
                                        If Item.ItemNonInventoryRet.ORSalesPurchase.SalesAndPurchase.SalesPrice IsNot Nothing Then itemPrice = CStr(Item.ItemNonInventoryRet.ORSalesPurchase.SalesAndPurchase.SalesPrice.GetValue)
                                        If Item.ItemNonInventoryRet.ORSalesPurchase.SalesAndPurchase.SalesDesc IsNot Nothing Then itemSalesDescription = Item.ItemNonInventoryRet.ORSalesPurchase.SalesAndPurchase.SalesDesc.GetValue
                                    End If
                                End If

                                If Item.ItemNonInventoryRet.IsActive IsNot Nothing Then itemIsActive = Item.ItemNonInventoryRet.IsActive.GetValue
                                IsItem = True
                            Case ENORItemRet.orirItemOtherChargeRet
                                intType = ItemType.OtherCharge
                                itemTypeName = "Other Charge"
                                If Item.ItemOtherChargeRet.ListID IsNot Nothing Then itemListID = Item.ItemOtherChargeRet.ListID.GetValue
                                If Item.ItemOtherChargeRet.FullName IsNot Nothing Then itemFullName = Item.ItemOtherChargeRet.FullName.GetValue
                                If Item.ItemOtherChargeRet.Name IsNot Nothing Then itemName = Item.ItemOtherChargeRet.Name.GetValue
                                If Item.ItemOtherChargeRet.SalesTaxCodeRef Is Nothing Then itemTaxable = "0" Else itemTaxable = GetTaxable(TaxableFlags, Item.ItemOtherChargeRet.SalesTaxCodeRef.FullName.GetValue)
                                If Item.ItemOtherChargeRet.ORSalesPurchase IsNot Nothing Then
                                    If Item.ItemOtherChargeRet.ORSalesPurchase.SalesOrPurchase IsNot Nothing Then
                                        If Item.ItemOtherChargeRet.ORSalesPurchase.SalesOrPurchase.ORPrice IsNot Nothing Then
                                            If Item.ItemOtherChargeRet.ORSalesPurchase.SalesOrPurchase.ORPrice.Price IsNot Nothing Then
                                                itemPrice = CStr(Item.ItemOtherChargeRet.ORSalesPurchase.SalesOrPurchase.ORPrice.Price.GetValue)
                                            Else
                                                itemPrice = Item.ItemOtherChargeRet.ORSalesPurchase.SalesOrPurchase.ORPrice.PricePercent.GetAsString & "%"
                                            End If
                                        End If

                                        If Item.ItemOtherChargeRet.ORSalesPurchase.SalesOrPurchase.Desc IsNot Nothing Then itemSalesDescription = Item.ItemOtherChargeRet.ORSalesPurchase.SalesOrPurchase.Desc.GetValue
                                    ElseIf Item.ItemOtherChargeRet.ORSalesPurchase.SalesAndPurchase IsNot Nothing Then
                                        If Item.ItemOtherChargeRet.ORSalesPurchase.SalesAndPurchase.SalesPrice IsNot Nothing Then itemPrice = CStr(Item.ItemOtherChargeRet.ORSalesPurchase.SalesAndPurchase.SalesPrice.GetValue)
                                        If Item.ItemOtherChargeRet.ORSalesPurchase.SalesAndPurchase.SalesDesc IsNot Nothing Then itemSalesDescription = Item.ItemOtherChargeRet.ORSalesPurchase.SalesAndPurchase.SalesDesc.GetValue
                                    End If
                                End If

                                If Item.ItemOtherChargeRet.IsActive IsNot Nothing Then itemIsActive = Item.ItemOtherChargeRet.IsActive.GetValue
                                IsItem = True
                            Case ENORItemRet.orirItemServiceRet
                                intType = ItemType.Service
                                itemTypeName = "Service"
                                If Item.ItemServiceRet.ListID IsNot Nothing Then itemListID = Item.ItemServiceRet.ListID.GetValue
                                If Item.ItemServiceRet.FullName IsNot Nothing Then itemFullName = Item.ItemServiceRet.FullName.GetValue
                                If Item.ItemServiceRet.Name IsNot Nothing Then itemName = Item.ItemServiceRet.Name.GetValue
                                If Item.ItemServiceRet.SalesTaxCodeRef Is Nothing Then itemTaxable = "0" Else itemTaxable = GetTaxable(TaxableFlags, Item.ItemServiceRet.SalesTaxCodeRef.FullName.GetValue)
                                If Item.ItemServiceRet.ORSalesPurchase IsNot Nothing Then
                                    If Item.ItemServiceRet.ORSalesPurchase.SalesOrPurchase IsNot Nothing Then
                                        If Item.ItemServiceRet.ORSalesPurchase.SalesOrPurchase.ORPrice IsNot Nothing Then
                                            If Item.ItemServiceRet.ORSalesPurchase.SalesOrPurchase.ORPrice.Price IsNot Nothing Then
                                                itemPrice = CStr(Item.ItemServiceRet.ORSalesPurchase.SalesOrPurchase.ORPrice.Price.GetValue)
                                            Else
                                                itemPrice = Item.ItemServiceRet.ORSalesPurchase.SalesOrPurchase.ORPrice.PricePercent.GetAsString & "%"
                                            End If
                                        End If
                                        If Item.ItemServiceRet.ORSalesPurchase.SalesOrPurchase.Desc IsNot Nothing Then itemSalesDescription = Item.ItemServiceRet.ORSalesPurchase.SalesOrPurchase.Desc.GetValue
                                    ElseIf Item.ItemServiceRet.ORSalesPurchase.SalesAndPurchase IsNot Nothing Then
                                        If Item.ItemServiceRet.ORSalesPurchase.SalesAndPurchase.SalesPrice IsNot Nothing Then itemPrice = CStr(Item.ItemServiceRet.ORSalesPurchase.SalesAndPurchase.SalesPrice.GetValue)
                                        If Item.ItemServiceRet.ORSalesPurchase.SalesAndPurchase.SalesDesc IsNot Nothing Then itemSalesDescription = Item.ItemServiceRet.ORSalesPurchase.SalesAndPurchase.SalesDesc.GetValue
                                    End If
                                End If
                                If Item.ItemServiceRet.IsActive IsNot Nothing Then itemIsActive = Item.ItemServiceRet.IsActive.GetValue
                                IsItem = True
                            ' For a subtotal item, Name fills both FullName and Name. Tax, price
                            ' and description are fixed at "0", "0" and "".
                            Case ENORItemRet.orirItemSubtotalRet
                                intType = ItemType.SubTotal
                                itemTypeName = "Subtotal"
                                If Item.ItemSubtotalRet.ListID IsNot Nothing Then itemListID = Item.ItemSubtotalRet.ListID.GetValue
                                If Item.ItemSubtotalRet.Name IsNot Nothing Then itemFullName = Item.ItemSubtotalRet.Name.GetValue
                                If Item.ItemSubtotalRet.Name IsNot Nothing Then itemName = Item.ItemSubtotalRet.Name.GetValue
                                itemTaxable = "0"
                                itemPrice = "0"
                                itemSalesDescription = ""
                                If Item.ItemSubtotalRet.IsActive IsNot Nothing Then itemIsActive = Item.ItemSubtotalRet.IsActive.GetValue
                                IsItem = True
                        End Select

                        If IsItem Then
                            'Create Row
                            Dim Row As DataRow = Table.NewRow
                            If Table.Columns.Contains("ListID") Then Row("ListID") = itemListID
                            If Table.Columns.Contains("FullName") Then Row("FullName") = itemFullName
                            If Table.Columns.Contains("Name") Then Row("Name") = itemName
                            If Table.Columns.Contains("Type") Then Row("Type") = itemTypeName
                            If Table.Columns.Contains("Taxable") Then Row("Taxable") = itemTaxable
                            If Table.Columns.Contains("Price") Then Row("Price") = itemPrice
                            If Table.Columns.Contains("SalesDescription") Then Row("SalesDescription") = itemSalesDescription
                            If Table.Columns.Contains("IsActive") Then Row("IsActive") = GetBoolean(itemIsActive)
                            If Table.Columns.Contains("QuantityOnHand") Then Row("QuantityOnHand") = itemQuantityOnHand
                            If Table.Columns.Contains("QuantityOnOrder") Then Row("QuantityOnOrder") = itemQuantityOnOrder
                            If Table.Columns.Contains("QuantityOnSalesOrder") Then Row("QuantityOnSalesOrder") = itemQuantityOnSalesOrder

                            ' Stores the enum as its integer value in InternalType.
                            Row("InternalType") = intType
                            ' Custom values are copied per item kind because each kind exposes its
                            ' own DataExtRetList. Subtotal items have no case here, so their rows
                            ' carry no custom values.
                            Select Case Item.ortype
                                Case ENORItemRet.orirItemDiscountRet
                                    If Item.ItemDiscountRet.DataExtRetList IsNot Nothing Then
                                        For j As Integer = 0 To Item.ItemDiscountRet.DataExtRetList.Count - 1
                                            Dim DataExt As IDataExtRet = Item.ItemDiscountRet.DataExtRetList.GetAt(j)
                                            If Table.Columns.Contains(DataExt.DataExtName.GetValue) Then
                                                Row(DataExt.DataExtName.GetValue) = DataExt.DataExtValue.GetValue
                                            End If
                                        Next
                                    End If
                                Case ENORItemRet.orirItemInventoryAssemblyRet
                                    If Item.ItemInventoryAssemblyRet.DataExtRetList IsNot Nothing Then
                                        For j As Integer = 0 To Item.ItemInventoryAssemblyRet.DataExtRetList.Count - 1
                                            Dim DataExt As IDataExtRet = Item.ItemInventoryAssemblyRet.DataExtRetList.GetAt(j)
                                            If Table.Columns.Contains(DataExt.DataExtName.GetValue) Then
                                                Row(DataExt.DataExtName.GetValue) = DataExt.DataExtValue.GetValue
                                            End If
                                        Next
                                    End If
                                Case ENORItemRet.orirItemInventoryRet
                                    If Item.ItemInventoryRet.DataExtRetList IsNot Nothing Then
                                        For j As Integer = 0 To Item.ItemInventoryRet.DataExtRetList.Count - 1
                                            Dim DataExt As IDataExtRet = Item.ItemInventoryRet.DataExtRetList.GetAt(j)
                                            If Table.Columns.Contains(DataExt.DataExtName.GetValue) Then
                                                Row(DataExt.DataExtName.GetValue) = DataExt.DataExtValue.GetValue
                                            End If
                                        Next
                                    End If
                                Case ENORItemRet.orirItemNonInventoryRet
                                    If Item.ItemNonInventoryRet.DataExtRetList IsNot Nothing Then
                                        For j As Integer = 0 To Item.ItemNonInventoryRet.DataExtRetList.Count - 1
                                            Dim DataExt As IDataExtRet = Item.ItemNonInventoryRet.DataExtRetList.GetAt(j)
                                            If Table.Columns.Contains(DataExt.DataExtName.GetValue) Then
                                                Row(DataExt.DataExtName.GetValue) = DataExt.DataExtValue.GetValue
                                            End If
                                        Next
                                    End If
                                Case ENORItemRet.orirItemOtherChargeRet
                                    If Item.ItemOtherChargeRet.DataExtRetList IsNot Nothing Then
                                        For j As Integer = 0 To Item.ItemOtherChargeRet.DataExtRetList.Count - 1
                                            Dim DataExt As IDataExtRet = Item.ItemOtherChargeRet.DataExtRetList.GetAt(j)
                                            If Table.Columns.Contains(DataExt.DataExtName.GetValue) Then
                                                Row(DataExt.DataExtName.GetValue) = DataExt.DataExtValue.GetValue
                                            End If
                                        Next
                                    End If
                                Case ENORItemRet.orirItemServiceRet
                                    If Item.ItemServiceRet.DataExtRetList IsNot Nothing Then
                                        For j As Integer = 0 To Item.ItemServiceRet.DataExtRetList.Count - 1
                                            Dim DataExt As IDataExtRet = Item.ItemServiceRet.DataExtRetList.GetAt(j)
                                            If Table.Columns.Contains(DataExt.DataExtName.GetValue) Then
                                                Row(DataExt.DataExtName.GetValue) = DataExt.DataExtValue.GetValue
                                            End If
                                        Next
                                    End If
                            End Select
                            Table.Rows.Add(Row)
                        End If
                    Next
                End If
                ' Cancellation here skips the price levels and leaves InternalType in the returned
                ' table.
                If Vars.Inst.EndJobs Then Return Table
                Try
                    ' Price-level rows are extra: this Try logs any failure under "PriceLevel" and
                    ' keeps the rows already built.
                    If FieldList.Contains("PriceLevel") Then
                        ' Price levels need a price to change and a key to match items on. When
                        ' Price is missing, or neither ListID nor FullName was chosen, only an
                        ' information entry is logged.
                        If (FieldList.Contains("FullName") Or FieldList.Contains("ListID")) And FieldList.Contains("Price") Then
                            'id fullname                                where fullname
                            'fixed percentage of current qb item price  where pricelevel(fullname) and pricelevelfixedpercentage
                            'per item price (where isactive)            where pricelevel(fullname) and pricelevelperitem("item:fullname" & customprice)

                            Dim UseID As Boolean = False
                            Dim bestKey As String = "FullName"
                            ' ListID is preferred as the match key whenever that column exists,
                            ' otherwise FullName. UseID tells AddPerItemPriceLevel which of the
                            ' item ref's values to compare.
                            If Table.Columns.Contains("ListID") Then bestKey = "ListID" : UseID = True
                            RequestSet.ClearRequests()
                            ' Only active price levels are queried, regardless of
                            ' Job.IncludeInactive.
                            RequestSet.AppendPriceLevelQueryRq.ORPriceLevelQuery.PriceLevelFilter.ActiveStatus.SetValue(ENActiveStatus.asActiveOnly)
                            Dim RSponse As IResponse = Connection.ProcessSingleRequest(RequestSet, "Price Level List", Job.JobID)
                            If Not RSponse Is Nothing AndAlso RSponse.Type.GetValue = ENResponseType.rtPriceLevelRetList Then
                                ' The copy is taken before any price-level rows are added, so each
                                ' level is applied to the base item rows only, never to another
                                ' level's rows. With 3 items and 2 levels, the table ends with 3 +
                                ' 3 + 3 = 9 rows.
                                Dim baseTable As DataTable = Table.Copy
                                Dim RetList As IPriceLevelRetList = CType(RSponse.Detail, IPriceLevelRetList)
                                For Index As Integer = 0 To RetList.Count - 1
                                    If Vars.Inst.EndJobs Then Exit For
                                    Dim LevelItem As IPriceLevelRet = RetList.GetAt(Index)
                                    ' Only fixed-percentage and per-item levels add rows; any
                                    ' other level type is ignored.
                                    Select Case LevelItem.PriceLevelType.GetValue
                                        Case ENPriceLevelType.pltFixedPercentage
                                            AddFixedPercentagePriceLevel(Job.JobID, bestKey, UseID, LevelItem.Name.GetValue, LevelItem.ORPriceLevelRet.PriceLevelFixedPercentage.GetValue, baseTable, Table)
                                        Case ENPriceLevelType.pltPerItem
                                            AddPerItemPriceLevel(Job.JobID, bestKey, UseID, LevelItem.Name.GetValue, LevelItem.ORPriceLevelRet.PriceLevelPerItemRetCurrency.PriceLevelPerItemRetList, baseTable, Table)
                                    End Select
                                Next
                            End If
                        Else
                            LogHelper.Log("PriceLevel field included without ListID, FullName or Price fields.", "PriceLevel", Job.JobID, TraceEventType.Information)
                        End If
                    End If
                Catch ex As Exception
                    LogHelper.Log(ex, "PriceLevel", Job.JobID)
                End Try

                ' The column exists only to carry the item kind into AddFixedPercentagePriceLevel,
                ' so it is dropped before the table leaves this method.
                Table.Columns.Remove("InternalType")
            Catch ex As Exception
                ' Wrapped as "QBItem Import" after Finally closes the connection.
                Throw New ApplicationException("QBItem Import", ex)
            Finally
                Connection.Disconnect()
            End Try
        End If
        Return Table

    End Function

    ''' <summary>
    ''' Appends one row per base item for a per-item price level. Each row copies the base values
    ''' and sets PriceLevel to the level's name. When the level's item list holds the item, Price is
    ''' replaced with that custom price, and items not in the list keep their base price. The item
    ''' ref's ListID is compared when UseId is True, otherwise its FullName, against the row's
    ''' KeyField value. One Try wraps the whole loop, so an error stops this level's remaining rows
    ''' and is logged.
    ''' </summary>
    Private Shared Sub AddPerItemPriceLevel(ByVal JobID As Guid, ByVal KeyField As String, ByVal UseId As Boolean, ByVal PriceLevel As String, ByVal ItemList As IPriceLevelPerItemRetList, ByVal BaseTable As DataTable, ByRef ItemTable As DataTable)
        Try
            For Each row As DataRow In BaseTable.Rows
                Dim newRow As DataRow = ItemTable.NewRow
                For Each column As DataColumn In row.Table.Columns
                    newRow(column.ColumnName) = row(column.ColumnName)
                Next
                newRow("PriceLevel") = PriceLevel
                Dim keyvalue As String = CStr(row(KeyField))
                For i As Integer = 0 To ItemList.Count - 1
                    Dim plRow As IPriceLevelPerItemRet = ItemList.GetAt(i)
                    ' With UseId, a non-matching ListID jumps to the next entry, so the FullName
                    ' comparison below is reached only when UseId is False.
                    If UseId Then
                        If plRow.ItemRef.ListID.GetValue <> keyvalue Then Continue For
                        ' Example: a base Price of "20" and a list entry for this item with custom
                        ' price 18 give 18 in the new row.
                        newRow("Price") = plRow.ORORCustomPrice.CustomPrice.GetValue
                        Exit For
                    End If
                    If plRow.ItemRef.FullName.GetValue = keyvalue Then
                        newRow("Price") = plRow.ORORCustomPrice.CustomPrice.GetValue
                        Exit For
                    End If
                Next
                ItemTable.Rows.Add(newRow)
            Next
        Catch ex As Exception
            LogHelper.Log(ex, "ItemPriceLevel", JobID)
        End Try
    End Sub

    ''' <summary>
    ''' Appends one row per base item for a fixed-percentage price level. Price is scaled by the
    ''' percentage for every kind except Discount and OtherCharge, which keep their base price. Each
    ''' row has its own Try, so a row whose Price cannot be converted to Double is logged and left
    ''' out while the others are still added. New rows copy all base columns, InternalType included,
    ''' and get PriceLevel set to the level name.
    ''' </summary>
    Private Shared Sub AddFixedPercentagePriceLevel(ByVal JobID As Guid, ByVal KeyField As String, ByVal UseId As Boolean, ByVal PriceLevel As String, ByVal Percentage As Double, ByVal BaseTable As DataTable, ByRef ItemTable As DataTable)
        For Each row As DataRow In BaseTable.Rows
            Try
                Dim newRow As DataRow = ItemTable.NewRow
                For Each column As DataColumn In row.Table.Columns
                    newRow(column.ColumnName) = row(column.ColumnName)
                Next
                newRow("PriceLevel") = PriceLevel
                Select Case CType(row("InternalType"), ItemType)
                    Case ItemType.Discount, ItemType.OtherCharge
                    Case Else
                        Dim newPrice As Double
                        newPrice = CDbl(row("Price"))
                        ' The percentage is applied as a change on the base price: 20 with 10
                        ' gives 20 * 110 / 100 = 22, and 20 with -10 gives 18.
                        newPrice = newPrice * (100 + Percentage) / 100.0
                        newRow("Price") = newPrice
                End Select
                ItemTable.Rows.Add(newRow)
            Catch ex As Exception
                LogHelper.Log(ex, "PercentPriceLevel", JobID)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Builds an "Upload" table of employees in the same way as the other list tables.
    ''' EmployeeFields or "_Custom" names become columns, and the employee query requests the
    ''' matching elements. An active-only filter applies unless Job.IncludeInactive is True. Each
    ''' returned employee becomes one row, with missing values written as "" or "0".
    ''' </summary>
    Public Shared Function GetEmployeeTable(ByVal Job As JobRow) As DataTable

        Dim Table As New DataTable
        Table.TableName = "Upload"
        Table.CaseSensitive = False

        Dim Connection As New QBConnection(Job.ExportPath, Job.JobID)
        If Connection.IsConnected Then
            Try
                'Process FieldList from SQLStatement 
                Dim FieldList As String() = Job.SQLStatement.Trim.Split(New String() {","}, StringSplitOptions.RemoveEmptyEntries)    'JOB_DETAIL.SQL_STATEMENT
                Dim WithCustomFields As Boolean = False

                'Create fields in table for each expected field
                For Each Field As String In FieldList
                    If EmployeeFields.Contains(Field.Trim) Then
                        Table.Columns.Add(Field.Trim)
                    ElseIf Right(Field.Trim, 7) = "_Custom" Then
                        Table.Columns.Add(Field.Trim.Substring(0, Field.Trim.Length - 7))
                        WithCustomFields = True
                    End If
                Next

                If Vars.Inst.EndJobs Then Return Table

                'Set the Query Request
                Dim RequestSet As IMsgSetRequest = Connection.GetMsgSetRequest
                RequestSet.ClearRequests()

                If Vars.Inst.EndJobs Then Return Table

                'Add Employee Request to RequestSet
                Dim RequestQuery As IEmployeeQuery = RequestSet.AppendEmployeeQueryRq()

                'Configure the field list of the query request based on Job detail fields
                If FieldList.Contains("ListID") Then RequestQuery.IncludeRetElementList.Add("ListID")
                If FieldList.Contains("Name") Then RequestQuery.IncludeRetElementList.Add("Name")
                If FieldList.Contains("Salutation") Then RequestQuery.IncludeRetElementList.Add("Salutation")
                If FieldList.Contains("FirstName") Then RequestQuery.IncludeRetElementList.Add("FirstName")
                If FieldList.Contains("MiddleName") Then RequestQuery.IncludeRetElementList.Add("MiddleName")
                If FieldList.Contains("LastName") Then RequestQuery.IncludeRetElementList.Add("LastName")
                If FieldList.Contains("JobTitle") Then RequestQuery.IncludeRetElementList.Add("JobTitle")
                If FieldList.Contains("Department") Then RequestQuery.IncludeRetElementList.Add("Department")
                If FieldList.Contains("Phone") Then RequestQuery.IncludeRetElementList.Add("Phone")
                If FieldList.Contains("Mobile") Then RequestQuery.IncludeRetElementList.Add("Mobile")
                If FieldList.Contains("AltPhone") Then RequestQuery.IncludeRetElementList.Add("AltPhone")
                If FieldList.Contains("Fax") Then RequestQuery.IncludeRetElementList.Add("Fax")
                If FieldList.Contains("Email") Then RequestQuery.IncludeRetElementList.Add("Email")
                If FieldList.Contains("AccountNumber") Then RequestQuery.IncludeRetElementList.Add("AccountNumber")
                ' Any of the five address columns requests the whole EmployeeAddress aggregate.
                If FieldList.Contains("Addr1") Or FieldList.Contains("Addr2") _
                  Or FieldList.Contains("City") Or FieldList.Contains("State") _
                  Or FieldList.Contains("PostalCode") Then RequestQuery.IncludeRetElementList.Add("EmployeeAddress")
                If FieldList.Contains("IsActive") Then RequestQuery.IncludeRetElementList.Add("IsActive")
                If WithCustomFields Then
                    RequestQuery.IncludeRetElementList.Add("DataExtRet")
                    RequestQuery.OwnerIDList.Add("0")
                End If

                'Filter out deactivated objects unless deactivate objects are selected in the job parameters
                If Job.IsIncludeInactiveNull OrElse Not Job.IncludeInactive Then
                    RequestQuery.ORListQuery.ListFilter.ActiveStatus.SetValue(ENActiveStatus.asActiveOnly)
                Else
                    RequestQuery.ORListQuery.ListFilter.ActiveStatus.SetValue(ENActiveStatus.asAll)
                End If

                RequestQuery.ORListQuery.ListFilter.FromModifiedDate.SetValue(Date.Parse("1/1/1971"), True)

                'Make the query request to QB and process the response
                Dim Response As IResponse = Connection.ProcessSingleRequest(RequestSet, "Employee List", Job.JobID)
                If Not Response Is Nothing AndAlso Response.Type.GetValue = ENResponseType.rtEmployeeRetList Then
                    Dim RetList As IEmployeeRetList = CType(Response.Detail, IEmployeeRetList)
                    For Index As Integer = 0 To RetList.Count - 1
                        If Vars.Inst.EndJobs Then Exit For
                        'add values to row
                        Dim Employee As IEmployeeRet = RetList.GetAt(Index)
                        Dim EmployeeListID As String = ""
                        Dim EmployeeName As String = ""
                        Dim EmployeeSalutation As String = ""
                        Dim EmployeeFirstName As String = ""
                        Dim EmployeeMiddleName As String = ""
                        Dim EmployeeLastName As String = ""
                        Dim EmployeeJobTitle As String = ""
                        Dim EmployeeDepartment As String = ""
                        Dim EmployeePhone As String = ""
                        Dim EmployeeMobile As String = ""
                        Dim EmployeeAltPhone As String = ""
                        Dim EmployeeFax As String = ""
                        Dim EmployeeEmail As String = ""
                        Dim EmployeeAccountNumber As String = ""
                        Dim EmployeeAddr1 As String = ""
                        Dim EmployeeAddr2 As String = ""
                        Dim EmployeeCity As String = ""
                        Dim EmployeeState As String = ""
                        Dim EmployeePostalCode As String = ""
                        Dim EmployeeIsActive As Boolean
                        ' Every value is read with a Nothing check, so an element that was not
                        ' requested simply leaves its default.
                        If Employee.ListID IsNot Nothing Then EmployeeListID = Employee.ListID.GetValue
                        If Employee.Name IsNot Nothing Then EmployeeName = Employee.Name.GetValue
                        If Employee.Salutation IsNot Nothing Then EmployeeSalutation = Employee.Salutation.GetValue
                        If Employee.FirstName IsNot Nothing Then EmployeeFirstName = Employee.FirstName.GetValue
                        If Employee.MiddleName IsNot Nothing Then EmployeeMiddleName = Employee.MiddleName.GetValue
                        If Employee.LastName IsNot Nothing Then EmployeeLastName = Employee.LastName.GetValue
                        If Employee.JobTitle IsNot Nothing Then EmployeeJobTitle = Employee.JobTitle.GetValue
                        If Employee.Department IsNot Nothing Then EmployeeDepartment = Employee.Department.GetValue
                        If Employee.Phone IsNot Nothing Then EmployeePhone = Employee.Phone.GetValue
                        If Employee.Mobile IsNot Nothing Then EmployeeMobile = Employee.Mobile.GetValue
                        If Employee.AltPhone IsNot Nothing Then EmployeeAltPhone = Employee.AltPhone.GetValue
                        If Employee.Fax IsNot Nothing Then EmployeeFax = Employee.Fax.GetValue
                        If Employee.Email IsNot Nothing Then EmployeeEmail = Employee.Email.GetValue
                        If Employee.AccountNumber IsNot Nothing Then EmployeeAccountNumber = Employee.AccountNumber.GetValue
                        If Employee.EmployeeAddress IsNot Nothing Then
                            If Employee.EmployeeAddress.Addr1 IsNot Nothing Then EmployeeAddr1 = Employee.EmployeeAddress.Addr1.GetValue
                            If Employee.EmployeeAddress.Addr2 IsNot Nothing Then EmployeeAddr2 = Employee.EmployeeAddress.Addr2.GetValue
                            If Employee.EmployeeAddress.City IsNot Nothing Then EmployeeCity = Employee.EmployeeAddress.City.GetValue
                            If Employee.EmployeeAddress.State IsNot Nothing Then EmployeeState = Employee.EmployeeAddress.State.GetValue
                            If Employee.EmployeeAddress.PostalCode IsNot Nothing Then EmployeePostalCode = Employee.EmployeeAddress.PostalCode.GetValue
                        End If
                        If Employee.IsActive IsNot Nothing Then EmployeeIsActive = Employee.IsActive.GetValue

                        'Create Row
                        Dim Row As DataRow = Table.NewRow
                        If Table.Columns.Contains("ListID") Then Row("ListID") = EmployeeListID
                        If Table.Columns.Contains("Name") Then Row("Name") = EmployeeName
                        If Table.Columns.Contains("Salutation") Then Row("Salutation") = EmployeeSalutation
                        If Table.Columns.Contains("FirstName") Then Row("FirstName") = EmployeeFirstName
                        If Table.Columns.Contains("MiddleName") Then Row("MiddleName") = EmployeeMiddleName
                        If Table.Columns.Contains("LastName") Then Row("LastName") = EmployeeLastName
                        If Table.Columns.Contains("JobTitle") Then Row("JobTitle") = EmployeeJobTitle
                        If Table.Columns.Contains("Department") Then Row("Department") = EmployeeDepartment
                        If Table.Columns.Contains("Phone") Then Row("Phone") = EmployeePhone
                        If Table.Columns.Contains("Mobile") Then Row("Mobile") = EmployeeMobile
                        If Table.Columns.Contains("AltPhone") Then Row("AltPhone") = EmployeeAltPhone
                        If Table.Columns.Contains("Fax") Then Row("Fax") = EmployeeFax
                        If Table.Columns.Contains("Email") Then Row("Email") = EmployeeEmail
                        If Table.Columns.Contains("AccountNumber") Then Row("AccountNumber") = EmployeeAccountNumber
                        If Table.Columns.Contains("Addr1") Then Row("Addr1") = EmployeeAddr1
                        If Table.Columns.Contains("Addr2") Then Row("Addr2") = EmployeeAddr2
                        If Table.Columns.Contains("City") Then Row("City") = EmployeeCity
                        If Table.Columns.Contains("State") Then Row("State") = EmployeeState
                        If Table.Columns.Contains("PostalCode") Then Row("PostalCode") = EmployeePostalCode
                        If Table.Columns.Contains("IsActive") Then Row("IsActive") = GetBoolean(EmployeeIsActive)

                        If Employee.DataExtRetList IsNot Nothing Then
                            For j As Integer = 0 To Employee.DataExtRetList.Count - 1
                                Dim DataExt As IDataExtRet = Employee.DataExtRetList.GetAt(j)
                                If Table.Columns.Contains(DataExt.DataExtName.GetValue) Then
                                    Row(DataExt.DataExtName.GetValue) = DataExt.DataExtValue.GetValue
                                End If
                            Next
                        End If

                        Table.Rows.Add(Row)
                    Next
                End If
            Catch ex As Exception
                ' Wrapped as "QB Employee Import" after Finally closes the connection.
                Throw New ApplicationException("QB Employee Import", ex)
            Finally
                Connection.Disconnect()
            End Try
        End If
        Return Table

    End Function

    ''' <summary>
    ''' Turns a sales tax code name into "1" or "0". It returns "1" only when the name is non-empty,
    ''' present in TaxCodes and mapped to True. With "Tax" mapped to True and "Non" mapped to False,
    ''' "Tax" gives "1", while "Non", "Other" and "" all give "0".
    ''' </summary>
    Private Shared Function GetTaxable(ByVal TaxCodes As Dictionary(Of String, Boolean), ByVal TaxCode As String) As String
        If TaxCode <> "" AndAlso TaxCodes.ContainsKey(TaxCode) Then
            If TaxCodes(TaxCode) Then
                Return "1"
            Else
                Return "0"
            End If
        Else : Return "0"
        End If
    End Function

    ''' <summary>
    ''' Exports a Boolean as "1" or "0" text, the form used for the IsActive, DefaultShipTo and
    ''' CustomerIsActive columns.
    ''' </summary>
    Private Shared Function GetBoolean(ByVal Value As Boolean) As String
        If Value Then
            Return "1"
        Else
            Return "0"
        End If
    End Function

#End Region

End Class
