''' <summary>
''' The column layout of a Great Plains AR invoice export (ExportGP hands the result table to the interface's AddInvoice).
''' </summary>
Public Class GreatPlainsInvoice
    Public Shared Sub LoadSchema(ByVal dt As SchemaDataSet)
        dt.Clear()
        dt.Schema.AddSchemaRow("", 0, False, 9, False, "Customer ‡*", 4)
        dt.Schema.AddSchemaRow("", 0, False, 10, False, "Invoice Number", 4)
        dt.Schema.AddSchemaRow("", 0, False, 11, False, "Invoice Date", 3)
        dt.Schema.AddSchemaRow("", 0, False, 12, False, "Line: Item ‡*", 4)
        dt.Schema.AddSchemaRow("", 0, False, 13, False, "Line: Description", 4)
        dt.Schema.AddSchemaRow("", 0, False, 14, False, "Line: Quantity", 2)
        dt.Schema.AddSchemaRow("", 0, False, 15, False, "Line: Unit Price", 2)
    End Sub
End Class
