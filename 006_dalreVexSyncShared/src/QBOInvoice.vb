''' <summary>
''' Defines the invoice field layout by filling a caller-supplied schema data set. Its one shared
''' method clears the set, then adds 46 rows numbered 9 to 54 in a fixed order. The order is
''' customer and department, billing and shipping addresses, invoice date with terms and due date,
''' shipping and tax details, deposit and payment options, notes, class and custom fields, one group
''' of line fields, and a document number last. Rows differ only in their number, their QBO resource
''' string and their form type.
''' </summary>
Public Class QBOInvoice

    ''' <summary>
    ''' Shared and stateless: it touches only the dt passed in, which it rewrites in place.
    ''' </summary>
    Public Shared Sub LoadSchema(dt As Model.SchemaDataSet)
        ' Clearing before adding makes the call repeatable. A data set that held an estimate or
        ' customer layout ends up with only the invoice rows.
        dt.Clear()

        'Header
        dt.Schema.AddSchemaRow("", 0, False, 9, False, My.Resources.QBO.CustomerRef, Model.SchemaDefinition.enuFormTypes.Text)
        ' Department takes 10 after the customer at 9. There is no status row as in the estimate,
        ' so the address blocks start one number earlier and the layouts realign at the ship date,
        ' 28.
        dt.Schema.AddSchemaRow("", 0, False, 10, False, My.Resources.QBO.DepartmentRef, Model.SchemaDefinition.enuFormTypes.Text)
        'BillAddr
        dt.Schema.AddSchemaRow("", 0, False, 11, False, My.Resources.QBO.Bill1, Model.SchemaDefinition.enuFormTypes.Text)
        ' Billing address runs 11 to 17, with country at 16 placed before zip at 17.
        dt.Schema.AddSchemaRow("", 0, False, 12, False, My.Resources.QBO.Bill2, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 13, False, My.Resources.QBO.Bill3, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 14, False, My.Resources.QBO.BillCity, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 15, False, My.Resources.QBO.BillState, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 16, False, My.Resources.QBO.BillCountry, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 17, False, My.Resources.QBO.BillZip, Model.SchemaDefinition.enuFormTypes.Text)
        'ShipAddr
        dt.Schema.AddSchemaRow("", 0, False, 18, False, My.Resources.QBO.Ship1, Model.SchemaDefinition.enuFormTypes.Text)
        ' Shipping address takes 18 to 24, and each field is seven numbers after its billing
        ' counterpart (Bill1 11, Ship1 18).
        dt.Schema.AddSchemaRow("", 0, False, 19, False, My.Resources.QBO.Ship2, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 20, False, My.Resources.QBO.Ship3, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 21, False, My.Resources.QBO.ShipCity, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 22, False, My.Resources.QBO.ShipState, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 23, False, My.Resources.QBO.ShipCountry, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 24, False, My.Resources.QBO.ShipZip, Model.SchemaDefinition.enuFormTypes.Text)
        'Dates
        dt.Schema.AddSchemaRow("", 0, False, 25, False, My.Resources.QBO.TxnDateInvoice, Model.SchemaDefinition.enuFormTypes.DateType)
        ' TermsRef is Text and sits at 26, between the invoice date at 25 and the due date at 27,
        ' which are both DateType.
        dt.Schema.AddSchemaRow("", 0, False, 26, False, My.Resources.QBO.TermsRef, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 27, False, My.Resources.QBO.DueDate, Model.SchemaDefinition.enuFormTypes.DateType)
        'ShipInfo
        dt.Schema.AddSchemaRow("", 0, False, 28, False, My.Resources.QBO.ShipDate, Model.SchemaDefinition.enuFormTypes.DateType)
        ' From the ship date at 28 through the email at 37, fields and numbers match the estimate
        ' layout one for one.
        dt.Schema.AddSchemaRow("", 0, False, 29, False, My.Resources.QBO.ShipMethodRef, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 30, False, My.Resources.QBO.TrackingNum, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 31, False, My.Resources.QBO.FOB, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 32, False, My.Resources.QBO.PONumber, Model.SchemaDefinition.enuFormTypes.Text)
        'TaxInfo
        dt.Schema.AddSchemaRow("", 0, False, 33, False, My.Resources.QBO.TxnTaxCodeRef, Model.SchemaDefinition.enuFormTypes.Text)
        ' ApplyTaxAfterDiscount, PrintStatus and EmailStatus at 34 to 36 are Bool.
        dt.Schema.AddSchemaRow("", 0, False, 34, False, My.Resources.QBO.ApplyTaxAfterDiscount, Model.SchemaDefinition.enuFormTypes.Bool)
        dt.Schema.AddSchemaRow("", 0, False, 35, False, My.Resources.QBO.PrintStatus, Model.SchemaDefinition.enuFormTypes.Bool)
        dt.Schema.AddSchemaRow("", 0, False, 36, False, My.Resources.QBO.EmailStatus, Model.SchemaDefinition.enuFormTypes.Bool)
        dt.Schema.AddSchemaRow("", 0, False, 37, False, My.Resources.QBO.Email, Model.SchemaDefinition.enuFormTypes.Text)
        'additionalInfo
        dt.Schema.AddSchemaRow("", 0, False, 38, False, My.Resources.QBO.Deposit, Model.SchemaDefinition.enuFormTypes.Numeric)
        ' Deposit at 38 is Numeric and AllowIPNPayment at 39 is Bool. These two rows replace the
        ' estimate's 38 and 39 and push the private note and customer memo to 40 and 41.
        dt.Schema.AddSchemaRow("", 0, False, 39, False, My.Resources.QBO.AllowIPNPayment, Model.SchemaDefinition.enuFormTypes.Bool)

        dt.Schema.AddSchemaRow("", 0, False, 40, False, My.Resources.QBO.PrivateNote, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 41, False, My.Resources.QBO.CustomerMemo, Model.SchemaDefinition.enuFormTypes.Text)

        ' ClassRef and the three custom fields take 42 to 45, the same numbers they hold in the
        ' estimate.
        dt.Schema.AddSchemaRow("", 0, False, 42, False, My.Resources.QBO.ClassRef, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 43, False, My.Resources.QBO.Custom1, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 44, False, My.Resources.QBO.Custom2, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 45, False, My.Resources.QBO.Custom3, Model.SchemaDefinition.enuFormTypes.Text)

        'Lines
        dt.Schema.AddSchemaRow("", 0, False, 46, False, My.Resources.QBO.LineItemRef, Model.SchemaDefinition.enuFormTypes.Text) 'ItemRef
        ' Line fields span 46 to 53 in the same order and numbers as the estimate. With the
        ' deposit, they make four Numeric rows in this layout.
        dt.Schema.AddSchemaRow("", 0, False, 47, False, My.Resources.QBO.LineServiceDate, Model.SchemaDefinition.enuFormTypes.DateType)
        dt.Schema.AddSchemaRow("", 0, False, 48, False, My.Resources.QBO.LineDescription, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 49, False, My.Resources.QBO.LineQty, Model.SchemaDefinition.enuFormTypes.Numeric)
        dt.Schema.AddSchemaRow("", 0, False, 50, False, My.Resources.QBO.LineUnitPrice, Model.SchemaDefinition.enuFormTypes.Numeric)
        dt.Schema.AddSchemaRow("", 0, False, 51, False, My.Resources.QBO.LineClassRef, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 52, False, My.Resources.QBO.LineTaxCodeRef, Model.SchemaDefinition.enuFormTypes.Text)
        ' Amount at 53 closes the line block, and the document number row after it takes 54, the
        ' highest number in this layout.
        dt.Schema.AddSchemaRow("", 0, False, 53, False, My.Resources.QBO.LineAmount, Model.SchemaDefinition.enuFormTypes.Numeric)

        'Offline Fields
        dt.Schema.AddSchemaRow("", 0, False, 54, False, My.Resources.QBO.DocumentNumber, Model.SchemaDefinition.enuFormTypes.Text)
    End Sub

End Class
