' Fills a schema dataset with the quote field list, one row per field: header fields numbered 9 to
' 26, then "Line:" fields 27 to 33. Compared with the invoice layout, it has no discount, payment
' or "Line: Account" fields, so every later number is lower.
Imports dalreVex.Sync.Model

Public Class SG50Quote
    Public Shared Sub LoadSchema(ByVal dt As SchemaDataSet)
        ' Clearing first keeps repeated loads from duplicating rows.
        dt.Clear()
        ' No quote label carries "*"; where a marker appears it is "‡" alone.
        dt.Schema.AddSchemaRow("", 0, False, 9, False, "Customer ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 10, False, "Quote Number", 4)
        dt.Schema.AddSchemaRow("", 0, False, 11, False, "Ship To Name ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 12, False, "Ship To Address 1", 4)
        dt.Schema.AddSchemaRow("", 0, False, 13, False, "Ship To Address 2", 4)
        dt.Schema.AddSchemaRow("", 0, False, 14, False, "Ship To City", 4)
        dt.Schema.AddSchemaRow("", 0, False, 15, False, "Ship To State", 4)
        dt.Schema.AddSchemaRow("", 0, False, 16, False, "Ship To Zip", 4)
        dt.Schema.AddSchemaRow("", 0, False, 17, False, "Ship To Country", 4)
        ' Both dates take last argument 3, as in the other layouts; amounts take 2, Drop Ship
        ' takes 0 and the other rows take 4.
        dt.Schema.AddSchemaRow("", 0, False, 18, False, "Quote Date", 3)
        dt.Schema.AddSchemaRow("", 0, False, 19, False, "Good Through Date", 3)
        dt.Schema.AddSchemaRow("", 0, False, 20, False, "Drop Ship", 0)
        dt.Schema.AddSchemaRow("", 0, False, 21, False, "Customer PO", 4)
        dt.Schema.AddSchemaRow("", 0, False, 22, False, "Ship Via ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 23, False, "Terms Description", 4)
        dt.Schema.AddSchemaRow("", 0, False, 24, False, "Sales Representative ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 25, False, "Account ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 26, False, "Sales Tax Code ‡", 4)
        ' The line fields start at 27, directly after the last header field.
        dt.Schema.AddSchemaRow("", 0, False, 27, False, "Line: Quantity", 2)
        dt.Schema.AddSchemaRow("", 0, False, 28, False, "Line: Item ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 29, False, "Line: Description", 4)
        dt.Schema.AddSchemaRow("", 0, False, 30, False, "Line: Unit Price", 2)
        dt.Schema.AddSchemaRow("", 0, False, 31, False, "Line: Tax", 2)
        dt.Schema.AddSchemaRow("", 0, False, 32, False, "Line: Amount", 2)
        dt.Schema.AddSchemaRow("", 0, False, 33, False, "Line: Job ‡", 4)
    End Sub
End Class
