Option Strict On
Imports dalreVex.Sync.Model
Imports PELTANIX.DalreVex
Imports dalreVex.Sync.Interfaces
''' <summary>
''' Column layout for importing sales receipts. Header fields take columns 9 to 45 and line item
''' fields take 46 to 53. The document number comes last at 54.
''' </summary>
Public Class QBOSalesReceipt

    Public Shared Sub LoadSchema(ByVal dt As SchemaDataSet)
        ' Clearing first lets repeated calls replace the layout rather than duplicate it.
        dt.Clear()

        ' Column 9 holds the status here, where the vendor and time layouts start with a reference
        ' or a date.
        dt.Schema.AddSchemaRow("", 0, False, 9, False, My.Resources.QBO.Status, ColumnDataType.SingleLine)
        dt.Schema.AddSchemaRow("", 0, False, 10, False, My.Resources.QBO.CustomerRef, ColumnDataType.SingleLine)
        dt.Schema.AddSchemaRow("", 0, False, 11, False, My.Resources.QBO.DepartmentRef, ColumnDataType.SingleLine)
        dt.Schema.AddSchemaRow("", 0, False, 12, False, My.Resources.QBO.Bill1, ColumnDataType.SingleLine)
        dt.Schema.AddSchemaRow("", 0, False, 13, False, My.Resources.QBO.Bill2, ColumnDataType.SingleLine)
        dt.Schema.AddSchemaRow("", 0, False, 14, False, My.Resources.QBO.Bill3, ColumnDataType.SingleLine)
        dt.Schema.AddSchemaRow("", 0, False, 15, False, My.Resources.QBO.BillCity, ColumnDataType.SingleLine)
        dt.Schema.AddSchemaRow("", 0, False, 16, False, My.Resources.QBO.BillState, ColumnDataType.SingleLine)
        ' Country comes before zip in both address blocks here, unlike the vendor layout, and the
        ' column numbers follow that order.
        dt.Schema.AddSchemaRow("", 0, False, 17, False, My.Resources.QBO.BillCountry, ColumnDataType.SingleLine)
        dt.Schema.AddSchemaRow("", 0, False, 18, False, My.Resources.QBO.BillZip, ColumnDataType.SingleLine)
        ' The shipping address mirrors the billing block in columns 19 to 25, three street lines
        ' first.
        dt.Schema.AddSchemaRow("", 0, False, 19, False, My.Resources.QBO.Ship1, ColumnDataType.SingleLine)
        dt.Schema.AddSchemaRow("", 0, False, 20, False, My.Resources.QBO.Ship2, ColumnDataType.SingleLine)
        dt.Schema.AddSchemaRow("", 0, False, 21, False, My.Resources.QBO.Ship3, ColumnDataType.SingleLine)
        dt.Schema.AddSchemaRow("", 0, False, 22, False, My.Resources.QBO.ShipCity, ColumnDataType.SingleLine)
        dt.Schema.AddSchemaRow("", 0, False, 23, False, My.Resources.QBO.ShipState, ColumnDataType.SingleLine)
        dt.Schema.AddSchemaRow("", 0, False, 24, False, My.Resources.QBO.ShipCountry, ColumnDataType.SingleLine)
        dt.Schema.AddSchemaRow("", 0, False, 25, False, My.Resources.QBO.ShipZip, ColumnDataType.SingleLine)
        ' The transaction date reuses the invoice date caption.
        dt.Schema.AddSchemaRow("", 0, False, 26, False, My.Resources.QBO.TxnDateInvoice, ColumnDataType.MMDDYYYY)
        dt.Schema.AddSchemaRow("", 0, False, 27, False, My.Resources.QBO.ShipDate, ColumnDataType.MMDDYYYY)
        dt.Schema.AddSchemaRow("", 0, False, 28, False, My.Resources.QBO.ShipMethodRef, ColumnDataType.SingleLine)
        dt.Schema.AddSchemaRow("", 0, False, 29, False, My.Resources.QBO.TrackingNum, ColumnDataType.SingleLine)
        dt.Schema.AddSchemaRow("", 0, False, 30, False, My.Resources.QBO.FOB, ColumnDataType.SingleLine)
        dt.Schema.AddSchemaRow("", 0, False, 31, False, My.Resources.QBO.PONumber, ColumnDataType.SingleLine)
        dt.Schema.AddSchemaRow("", 0, False, 32, False, My.Resources.QBO.TxnTaxCodeRef, ColumnDataType.SingleLine)
        ' Columns 33 to 35 are the only yes/no boxes in the header. Email at 36 is plain text.
        dt.Schema.AddSchemaRow("", 0, False, 33, False, My.Resources.QBO.ApplyTaxAfterDiscount, ColumnDataType.YesNoCheckBox)
        dt.Schema.AddSchemaRow("", 0, False, 34, False, My.Resources.QBO.PrintStatus, ColumnDataType.YesNoCheckBox)
        dt.Schema.AddSchemaRow("", 0, False, 35, False, My.Resources.QBO.EmailStatus, ColumnDataType.YesNoCheckBox)
        dt.Schema.AddSchemaRow("", 0, False, 36, False, My.Resources.QBO.Email, ColumnDataType.SingleLine)
        dt.Schema.AddSchemaRow("", 0, False, 37, False, My.Resources.QBO.PrivateNote, ColumnDataType.SingleLine)
        dt.Schema.AddSchemaRow("", 0, False, 38, False, My.Resources.QBO.CustomerMemo, ColumnDataType.SingleLine)
        dt.Schema.AddSchemaRow("", 0, False, 39, False, My.Resources.QBO.ClassRef, ColumnDataType.SingleLine)
        ' Three free-text custom fields take columns 40 to 42.
        dt.Schema.AddSchemaRow("", 0, False, 40, False, My.Resources.QBO.Custom1, ColumnDataType.SingleLine)
        dt.Schema.AddSchemaRow("", 0, False, 41, False, My.Resources.QBO.Custom2, ColumnDataType.SingleLine)
        dt.Schema.AddSchemaRow("", 0, False, 42, False, My.Resources.QBO.Custom3, ColumnDataType.SingleLine)
        dt.Schema.AddSchemaRow("", 0, False, 43, False, My.Resources.QBO.PaymentMethodRef, ColumnDataType.SingleLine)
        dt.Schema.AddSchemaRow("", 0, False, 44, False, My.Resources.QBO.PaymentRefNum, ColumnDataType.SingleLine)
        dt.Schema.AddSchemaRow("", 0, False, 45, False, My.Resources.QBO.DepositToAccountRef, ColumnDataType.SingleLine)

        'Line Items
        dt.Schema.AddSchemaRow("", 0, False, 46, False, My.Resources.QBO.LineItemRef, ColumnDataType.SingleLine)
        dt.Schema.AddSchemaRow("", 0, False, 47, False, My.Resources.QBO.LineServiceDate, ColumnDataType.MMDDYYYY)
        dt.Schema.AddSchemaRow("", 0, False, 48, False, My.Resources.QBO.LineDescription, ColumnDataType.SingleLine)
        dt.Schema.AddSchemaRow("", 0, False, 49, False, My.Resources.QBO.LineQty, ColumnDataType.Currency)
        dt.Schema.AddSchemaRow("", 0, False, 50, False, My.Resources.QBO.LineUnitPrice, ColumnDataType.Currency)
        dt.Schema.AddSchemaRow("", 0, False, 51, False, My.Resources.QBO.LineClassRef, ColumnDataType.SingleLine)
        dt.Schema.AddSchemaRow("", 0, False, 52, False, My.Resources.QBO.LineTaxCodeRef, ColumnDataType.SingleLine)
        dt.Schema.AddSchemaRow("", 0, False, 53, False, My.Resources.QBO.LineAmount, ColumnDataType.Currency)
        ' The document number sits after the line item columns at 54, so adding a line field means
        ' moving it to keep the numbering continuous.
        dt.Schema.AddSchemaRow("", 0, False, 54, False, My.Resources.QBO.DocumentNumber, ColumnDataType.SingleLine)
    End Sub

End Class
