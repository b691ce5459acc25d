''' <summary>
''' Declares the column layout for a QuickBooks Online bill export, registering table columns 9 to
''' 37 with display labels taken from the QBO resource strings. Vendor, document number, dates,
''' department, AP account, terms, rate, note, tax calculation and three custom fields occupy 9 to
''' 21. Expense-line columns follow at 22 to 28, and item-line columns at 29 to 37.
''' </summary>
Public Class QBOBill
    Public Shared Sub LoadSchema(ByVal dt As Model.SchemaDataSet)
        ' Clearing first makes repeated loads replace the column rows instead of appending to
        ' them.
        dt.Clear()

        ' The fourth argument is the column index. The last argument is 3 on the two dates, 2 on
        ' the rate, amounts, unit price and quantity, 0 on both billable status columns, and 4
        ' elsewhere.
        dt.Schema.AddSchemaRow("", 0, False, 9, False, My.Resources.QBO.VendorRef, 4)
        dt.Schema.AddSchemaRow("", 0, False, 10, False, My.Resources.QBO.DocumentNumber, 4)
        dt.Schema.AddSchemaRow("", 0, False, 11, False, My.Resources.QBO.TxnDateBill, 3)
        dt.Schema.AddSchemaRow("", 0, False, 12, False, My.Resources.QBO.DepartmentRef, 4)
        dt.Schema.AddSchemaRow("", 0, False, 13, False, My.Resources.QBO.APAccount, 4)
        dt.Schema.AddSchemaRow("", 0, False, 14, False, My.Resources.QBO.TermsRef, 4)
        dt.Schema.AddSchemaRow("", 0, False, 15, False, My.Resources.QBO.DueDate, 3)
        dt.Schema.AddSchemaRow("", 0, False, 16, False, My.Resources.QBO.ExchangeRate, 2)
        dt.Schema.AddSchemaRow("", 0, False, 17, False, My.Resources.QBO.PrivateNote, 4)
        dt.Schema.AddSchemaRow("", 0, False, 18, False, My.Resources.QBO.GlobalTaxCalculation, 4)
        dt.Schema.AddSchemaRow("", 0, False, 19, False, My.Resources.QBO.Custom1, 4)
        dt.Schema.AddSchemaRow("", 0, False, 20, False, My.Resources.QBO.Custom2, 4)
        dt.Schema.AddSchemaRow("", 0, False, 21, False, My.Resources.QBO.Custom3, 4)
        dt.Schema.AddSchemaRow("", 0, False, 22, False, My.Resources.QBO.ExpenseAccountRef, 4)
        dt.Schema.AddSchemaRow("", 0, False, 23, False, My.Resources.QBO.ExpenseClassRef, 4)
        dt.Schema.AddSchemaRow("", 0, False, 24, False, My.Resources.QBO.ExpenseCustomerRef, 4)
        dt.Schema.AddSchemaRow("", 0, False, 25, False, My.Resources.QBO.ExpenseDescription, 4)
        dt.Schema.AddSchemaRow("", 0, False, 26, False, My.Resources.QBO.ExpenseTaxCodeRef, 4)
        dt.Schema.AddSchemaRow("", 0, False, 27, False, My.Resources.QBO.ExpenseAmount, 2)
        dt.Schema.AddSchemaRow("", 0, False, 28, False, My.Resources.QBO.ExpenseBillableStatus, 0)
        dt.Schema.AddSchemaRow("", 0, False, 29, False, My.Resources.QBO.ItemRef, 4)
        dt.Schema.AddSchemaRow("", 0, False, 30, False, My.Resources.QBO.ItemClassRef, 4)
        dt.Schema.AddSchemaRow("", 0, False, 31, False, My.Resources.QBO.ItemCustomerRef, 4)
        dt.Schema.AddSchemaRow("", 0, False, 32, False, My.Resources.QBO.ItemDescription, 4)
        dt.Schema.AddSchemaRow("", 0, False, 33, False, My.Resources.QBO.ItemUnitPrice, 2)
        dt.Schema.AddSchemaRow("", 0, False, 34, False, My.Resources.QBO.ItemQty, 2)
        dt.Schema.AddSchemaRow("", 0, False, 35, False, My.Resources.QBO.ItemAmount, 2)
        dt.Schema.AddSchemaRow("", 0, False, 36, False, My.Resources.QBO.ItemTaxCodeRef, 4)
        dt.Schema.AddSchemaRow("", 0, False, 37, False, My.Resources.QBO.ItemBillableStatus, 0)
    End Sub
End Class
