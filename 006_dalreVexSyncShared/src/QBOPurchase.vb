''' <summary>
''' Lays out the fields of a purchase in a schema data set supplied by the caller. The single shared
''' method clears the set and appends 34 rows numbered 9 to 42. Vendor, document number, dates,
''' accounts, terms and exchange rate come first, then tax calculation and custom fields, payment
''' details, and two line groups, one expense-based and one item-based. Each row pairs a QBO
''' resource string with a form type, and its number follows the order of the calls.
''' </summary>
Public Class QBOPurchase

    ''' <summary>
    ''' Stateless: it rewrites the given dt in place and returns nothing.
    ''' </summary>
    Public Shared Sub LoadSchema(dt As Model.SchemaDataSet)
        ' Clearing first means that repeated calls, or calls after another entity's layout was
        ' loaded, leave only these 34 rows.
        dt.Clear()

        ' Unlike the estimate and invoice layouts, the document number is part of the header here
        ' at 10 rather than a trailing row.
        dt.Schema.AddSchemaRow("", 0, False, 9, False, My.Resources.QBO.VendorRef, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 10, False, My.Resources.QBO.DocumentNumber, Model.SchemaDefinition.enuFormTypes.Text)
        ' The purchase date reuses the TxnDateInvoice resource from the invoice layout, here at 11
        ' instead of 25.
        dt.Schema.AddSchemaRow("", 0, False, 11, False, My.Resources.QBO.TxnDateInvoice, Model.SchemaDefinition.enuFormTypes.DateType)
        dt.Schema.AddSchemaRow("", 0, False, 12, False, My.Resources.QBO.DepartmentRef, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 13, False, My.Resources.QBO.APAccount, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 14, False, My.Resources.QBO.TermsRef, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 15, False, My.Resources.QBO.DueDate, Model.SchemaDefinition.enuFormTypes.DateType)
        ' ExchangeRate at 16 is the one Numeric header row. In 9 to 17, everything else is Text
        ' except the two DateType rows at 11 and 15.
        dt.Schema.AddSchemaRow("", 0, False, 16, False, My.Resources.QBO.ExchangeRate, Model.SchemaDefinition.enuFormTypes.Numeric)
        dt.Schema.AddSchemaRow("", 0, False, 17, False, My.Resources.QBO.PrivateNote, Model.SchemaDefinition.enuFormTypes.Text)


        'AdditionalInfo
        dt.Schema.AddSchemaRow("", 0, False, 18, False, My.Resources.QBO.GlobalTaxCalculation, Model.SchemaDefinition.enuFormTypes.Text)
        ' The three custom fields take 19 to 21, right after GlobalTaxCalculation at 18.
        dt.Schema.AddSchemaRow("", 0, False, 19, False, My.Resources.QBO.Custom1, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 20, False, My.Resources.QBO.Custom2, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 21, False, My.Resources.QBO.Custom3, Model.SchemaDefinition.enuFormTypes.Text)
        'PaymentDetail
        dt.Schema.AddSchemaRow("", 0, False, 22, False, My.Resources.QBO.CheckBankAccountRef, Model.SchemaDefinition.enuFormTypes.Text)
        ' Payment details run 22 to 26, and the check print flag at 23 is the only Bool among
        ' them.
        dt.Schema.AddSchemaRow("", 0, False, 23, False, My.Resources.QBO.CheckIsToBePrinted, Model.SchemaDefinition.enuFormTypes.Bool)
        dt.Schema.AddSchemaRow("", 0, False, 24, False, My.Resources.QBO.CreditCardAccountRef, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 25, False, My.Resources.QBO.PaymentRefNum, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 26, False, My.Resources.QBO.PaymentMemo, Model.SchemaDefinition.enuFormTypes.Text)
        'DetailExpense
        dt.Schema.AddSchemaRow("", 0, False, 27, False, My.Resources.QBO.ExpenseAccountRef, Model.SchemaDefinition.enuFormTypes.Text)
        ' Expense detail rows take 27 to 33, all seven as Text, and each resource carries the
        ' Expense prefix that separates it from the Item-prefixed rows that follow.
        dt.Schema.AddSchemaRow("", 0, False, 28, False, My.Resources.QBO.ExpenseClassRef, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 29, False, My.Resources.QBO.ExpenseCustomerRef, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 30, False, My.Resources.QBO.ExpenseDescription, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 31, False, My.Resources.QBO.ExpenseTaxCodeRef, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 32, False, My.Resources.QBO.ExpenseAmount, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 33, False, My.Resources.QBO.ExpenseBillableStatus, Model.SchemaDefinition.enuFormTypes.Text)
        'DetailItem
        dt.Schema.AddSchemaRow("", 0, False, 34, False, My.Resources.QBO.ItemRef, Model.SchemaDefinition.enuFormTypes.Text)
        ' Item detail rows take 34 to 42. Unit price, quantity and amount at 38 to 40 are Numeric,
        ' and billable status at 42 is Bool.
        dt.Schema.AddSchemaRow("", 0, False, 35, False, My.Resources.QBO.ItemClassRef, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 36, False, My.Resources.QBO.ItemCustomerRef, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 37, False, My.Resources.QBO.ItemDescription, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 38, False, My.Resources.QBO.ItemUnitPrice, Model.SchemaDefinition.enuFormTypes.Numeric)
        dt.Schema.AddSchemaRow("", 0, False, 39, False, My.Resources.QBO.ItemQty, Model.SchemaDefinition.enuFormTypes.Numeric)
        dt.Schema.AddSchemaRow("", 0, False, 40, False, My.Resources.QBO.ItemAmount, Model.SchemaDefinition.enuFormTypes.Numeric)
        dt.Schema.AddSchemaRow("", 0, False, 41, False, My.Resources.QBO.ItemTaxCodeRef, Model.SchemaDefinition.enuFormTypes.Text)
        ' ItemBillableStatus at 42 ends the layout, giving 42 - 9 + 1 = 34 rows.
        dt.Schema.AddSchemaRow("", 0, False, 42, False, My.Resources.QBO.ItemBillableStatus, Model.SchemaDefinition.enuFormTypes.Bool)

    End Sub
End Class
