' Fills a schema dataset with the invoice field list: header fields, then payment fields, then
' fields prefixed "Line:" for each invoice line. LoadSchema clears the dataset and adds one row
' per field. The rows are numbered consecutively from 9 to 54 in the order they are added, so a
' row's position and its number move together. Across all rows, only the fourth argument, the
' label and the last argument change.
Imports dalreVex.Sync.Model

Public Class SG50Invoice
    Public Shared Sub LoadSchema(ByVal dt As SchemaDataSet)
        ' Clearing first lets LoadSchema run repeatedly on the same dataset without duplicating
        ' rows, and it drops any schema loaded before.
        dt.Clear()
        ' "Customer" and "Line: Item" are the only labels here with "*" after "‡"; the other
        ' labels carry "‡" alone or no marker.
        dt.Schema.AddSchemaRow("", 0, False, 9, False, "Customer ‡*", 4)
        dt.Schema.AddSchemaRow("", 0, False, 10, False, "Invoice Number", 4)
        dt.Schema.AddSchemaRow("", 0, False, 11, False, "Ship To Name ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 12, False, "Ship To Address 1", 4)
        dt.Schema.AddSchemaRow("", 0, False, 13, False, "Ship To Address 2", 4)
        dt.Schema.AddSchemaRow("", 0, False, 14, False, "Ship To City", 4)
        dt.Schema.AddSchemaRow("", 0, False, 15, False, "Ship To State", 4)
        dt.Schema.AddSchemaRow("", 0, False, 16, False, "Ship To Zip", 4)
        dt.Schema.AddSchemaRow("", 0, False, 17, False, "Ship To Country", 4)
        ' The last argument is 3 on every label ending in "Date", 2 on every amount, quantity,
        ' price and tax, 0 only on Drop Ship and 4 on every other row.
        dt.Schema.AddSchemaRow("", 0, False, 18, False, "Invoice Date", 3)
        dt.Schema.AddSchemaRow("", 0, False, 19, False, "Due Date", 3)
        dt.Schema.AddSchemaRow("", 0, False, 20, False, "Drop Ship", 0)
        dt.Schema.AddSchemaRow("", 0, False, 21, False, "Customer PO", 4)
        dt.Schema.AddSchemaRow("", 0, False, 22, False, "Ship Via ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 23, False, "Discount Date", 3)
        dt.Schema.AddSchemaRow("", 0, False, 24, False, "Discount Amount", 2)
        dt.Schema.AddSchemaRow("", 0, False, 25, False, "Terms Description", 4)
        dt.Schema.AddSchemaRow("", 0, False, 26, False, "Sales Representative ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 27, False, "Account ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 28, False, "Sales Tax Code ‡", 4)
        ' Numbers 29 through 46 hold the payment fields, including the card details.
        dt.Schema.AddSchemaRow("", 0, False, 29, False, "Payment Amount", 2)
        dt.Schema.AddSchemaRow("", 0, False, 30, False, "Payment Deposit Ticket", 4)
        dt.Schema.AddSchemaRow("", 0, False, 31, False, "Payment Reference", 4)
        dt.Schema.AddSchemaRow("", 0, False, 32, False, "Payment Receipt Number", 4)
        dt.Schema.AddSchemaRow("", 0, False, 33, False, "Payment Account ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 34, False, "Payment Date", 3)
        dt.Schema.AddSchemaRow("", 0, False, 35, False, "Payment Method ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 36, False, "Payment CC Last Four Digits", 4)
        dt.Schema.AddSchemaRow("", 0, False, 37, False, "Payment CC Expire Date", 3)
        dt.Schema.AddSchemaRow("", 0, False, 38, False, "Payment CC Name", 4)
        dt.Schema.AddSchemaRow("", 0, False, 39, False, "Payment CC Address 1", 4)
        dt.Schema.AddSchemaRow("", 0, False, 40, False, "Payment CC Address 2", 4)
        dt.Schema.AddSchemaRow("", 0, False, 41, False, "Payment CC City", 4)
        dt.Schema.AddSchemaRow("", 0, False, 42, False, "Payment CC State", 4)
        dt.Schema.AddSchemaRow("", 0, False, 43, False, "Payment CC Zip", 4)
        dt.Schema.AddSchemaRow("", 0, False, 44, False, "Payment CC Country", 4)
        dt.Schema.AddSchemaRow("", 0, False, 45, False, "Payment CC Authorize Code", 4)
        dt.Schema.AddSchemaRow("", 0, False, 46, False, "Payment CC Note", 4)
        ' The line fields follow at 47 to 54, after all header and payment fields.
        dt.Schema.AddSchemaRow("", 0, False, 47, False, "Line: Quantity", 2)
        dt.Schema.AddSchemaRow("", 0, False, 48, False, "Line: Item ‡*", 4)
        dt.Schema.AddSchemaRow("", 0, False, 49, False, "Line: Description", 4)
        dt.Schema.AddSchemaRow("", 0, False, 50, False, "Line: Account ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 51, False, "Line: Unit Price", 2)
        dt.Schema.AddSchemaRow("", 0, False, 52, False, "Line: Tax", 2)
        dt.Schema.AddSchemaRow("", 0, False, 53, False, "Line: Amount", 2)
        dt.Schema.AddSchemaRow("", 0, False, 54, False, "Line: Job ‡", 4)
    End Sub
End Class
