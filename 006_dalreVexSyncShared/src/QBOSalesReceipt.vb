' Builds the field list for a sales receipt by filling a caller-supplied SchemaDataSet with one
' schema row per field. Each row pairs a My.Resources.QBO string with a SchemaHelper data type.
' LoadSchema is the only member. It is shared and works on the data set in place, so the caller
' keeps ownership and reads the rows back from dt.Schema afterwards. Rows are numbered 9 through
' 54 in the order added: header fields first, then line item fields.
Option Strict On
Imports dalreVex.Sync.Model
Imports PELTANIX.DalreVex
Imports dalreVex.Sync.Interfaces
''' <summary>
''' Holds no state. The class only groups the schema definition for one record type, alongside the
''' other QBO classes that share the same LoadSchema signature.
''' </summary>
Public Class QBOSalesReceipt

    ''' <summary>
    ''' The caller must pass a non-null data set that has a Schema table. The method adds rows and
    ''' returns nothing, so the result is whatever dt holds afterwards.
    ''' </summary>
    Public Shared Sub LoadSchema(ByVal dt As SchemaDataSet)
        ' Clearing first means repeated calls on the same data set replace the rows instead of
        ' appending a second set of 46.
        dt.Clear()

        ' Only the number, the resource string and the data type vary from row to row; the other
        ' four arguments are identical throughout. Numbers start at 9 and rise by one per row with
        ' no gaps. For example, Status is 9, so the 37th header field, DepositToAccountRef, lands
        ' on 9 + 36 = 45.
        dt.Schema.AddSchemaRow("", 0, False, 9, False, My.Resources.QBO.Status, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 10, False, My.Resources.QBO.CustomerRef, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 11, False, My.Resources.QBO.DepartmentRef, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 12, False, My.Resources.QBO.Bill1, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 13, False, My.Resources.QBO.Bill2, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 14, False, My.Resources.QBO.Bill3, SchemaHelper.DataTypes.text)
        ' The billing address order here is City, State, Country, Zip, and the shipping block
        ' repeats it. The vendor schema puts Zip before Country, so the two lists cannot be
        ' assumed to line up position for position.
        dt.Schema.AddSchemaRow("", 0, False, 15, False, My.Resources.QBO.BillCity, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 16, False, My.Resources.QBO.BillState, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 17, False, My.Resources.QBO.BillCountry, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 18, False, My.Resources.QBO.BillZip, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 19, False, My.Resources.QBO.Ship1, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 20, False, My.Resources.QBO.Ship2, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 21, False, My.Resources.QBO.Ship3, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 22, False, My.Resources.QBO.ShipCity, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 23, False, My.Resources.QBO.ShipState, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 24, False, My.Resources.QBO.ShipCountry, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 25, False, My.Resources.QBO.ShipZip, SchemaHelper.DataTypes.text)
        ' TxnDateInvoice and ShipDate are the only header fields typed dateandtime; every other
        ' header field is text or bit.
        dt.Schema.AddSchemaRow("", 0, False, 26, False, My.Resources.QBO.TxnDateInvoice, SchemaHelper.DataTypes.dateandtime)
        dt.Schema.AddSchemaRow("", 0, False, 27, False, My.Resources.QBO.ShipDate, SchemaHelper.DataTypes.dateandtime)
        dt.Schema.AddSchemaRow("", 0, False, 28, False, My.Resources.QBO.ShipMethodRef, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 29, False, My.Resources.QBO.TrackingNum, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 30, False, My.Resources.QBO.FOB, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 31, False, My.Resources.QBO.PONumber, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 32, False, My.Resources.QBO.TxnTaxCodeRef, SchemaHelper.DataTypes.text)
        ' These three flags are the only bit-typed fields in this schema.
        dt.Schema.AddSchemaRow("", 0, False, 33, False, My.Resources.QBO.ApplyTaxAfterDiscount, SchemaHelper.DataTypes.bit)
        dt.Schema.AddSchemaRow("", 0, False, 34, False, My.Resources.QBO.PrintStatus, SchemaHelper.DataTypes.bit)
        dt.Schema.AddSchemaRow("", 0, False, 35, False, My.Resources.QBO.EmailStatus, SchemaHelper.DataTypes.bit)
        dt.Schema.AddSchemaRow("", 0, False, 36, False, My.Resources.QBO.Email, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 37, False, My.Resources.QBO.PrivateNote, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 38, False, My.Resources.QBO.CustomerMemo, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 39, False, My.Resources.QBO.ClassRef, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 40, False, My.Resources.QBO.Custom1, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 41, False, My.Resources.QBO.Custom2, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 42, False, My.Resources.QBO.Custom3, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 43, False, My.Resources.QBO.PaymentMethodRef, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 44, False, My.Resources.QBO.PaymentRefNum, SchemaHelper.DataTypes.text)
        ' This is the last header field. Inserting a header field before it would mean renumbering
        ' it and every line item row to keep the sequence contiguous.
        dt.Schema.AddSchemaRow("", 0, False, 45, False, My.Resources.QBO.DepositToAccountRef, SchemaHelper.DataTypes.text)

        'Line Items
        dt.Schema.AddSchemaRow("", 0, False, 46, False, My.Resources.QBO.LineItemRef, SchemaHelper.DataTypes.text)
        ' LineServiceDate is the one dated field among the line items.
        dt.Schema.AddSchemaRow("", 0, False, 47, False, My.Resources.QBO.LineServiceDate, SchemaHelper.DataTypes.dateandtime)
        dt.Schema.AddSchemaRow("", 0, False, 48, False, My.Resources.QBO.LineDescription, SchemaHelper.DataTypes.text)
        ' LineQty, LineUnitPrice and LineAmount are the only float fields in the whole schema.
        dt.Schema.AddSchemaRow("", 0, False, 49, False, My.Resources.QBO.LineQty, SchemaHelper.DataTypes.float)
        dt.Schema.AddSchemaRow("", 0, False, 50, False, My.Resources.QBO.LineUnitPrice, SchemaHelper.DataTypes.float)
        dt.Schema.AddSchemaRow("", 0, False, 51, False, My.Resources.QBO.LineClassRef, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 52, False, My.Resources.QBO.LineTaxCodeRef, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 53, False, My.Resources.QBO.LineAmount, SchemaHelper.DataTypes.float)
        ' DocumentNumber takes the final number, 54, and sits after the line item fields even
        ' though it is text like the header fields. A field added after it would start at 55.
        dt.Schema.AddSchemaRow("", 0, False, 54, False, My.Resources.QBO.DocumentNumber, SchemaHelper.DataTypes.text)
    End Sub

End Class
