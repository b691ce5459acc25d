''' <summary>
''' Fills a caller-supplied schema data set with the purchase order field layout. Its one shared
''' method clears the set and appends 39 rows numbered 9 to 47 in order: header, vendor address,
''' ship-to address, shipping information, tax, additional information and line fields. Every row
''' gets a QBO resource string and a form type, and its other arguments are the same constants
''' throughout.
''' </summary>
Public Class QBOPurchaseOrder

    ''' <summary>
    ''' Works only on the dt passed in and returns nothing, so each call produces the same rows.
    ''' </summary>
    Public Shared Sub LoadSchema(dt As Model.SchemaDataSet)
        ' Clears the set so that loading this layout after another one, or twice, leaves no stale
        ' or duplicate rows.
        dt.Clear()

        'header
        dt.Schema.AddSchemaRow("", 0, False, 9, False, My.Resources.QBO.VendorRef, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 10, False, My.Resources.QBO.DocumentNumber, Model.SchemaDefinition.enuFormTypes.Text)
        ' The order date uses its own TxnDatePO resource at 11, and the due date at 16 is the
        ' header's second DateType row.
        dt.Schema.AddSchemaRow("", 0, False, 11, False, My.Resources.QBO.TxnDatePO, Model.SchemaDefinition.enuFormTypes.DateType)
        dt.Schema.AddSchemaRow("", 0, False, 12, False, My.Resources.QBO.PrivateNote, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 13, False, My.Resources.QBO.APAccount, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 14, False, My.Resources.QBO.ClassRef, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 15, False, My.Resources.QBO.TermsRef, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 16, False, My.Resources.QBO.DueDate, Model.SchemaDefinition.enuFormTypes.DateType)
        'VendorAddr
        dt.Schema.AddSchemaRow("", 0, False, 17, False, My.Resources.QBO.Vendor1, Model.SchemaDefinition.enuFormTypes.Text)
        ' Vendor address takes 17 to 24: three lines, city, state, zip, country and a note.
        dt.Schema.AddSchemaRow("", 0, False, 18, False, My.Resources.QBO.Vendor2, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 19, False, My.Resources.QBO.Vendor3, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 20, False, My.Resources.QBO.VendorCity, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 21, False, My.Resources.QBO.VendorState, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 22, False, My.Resources.QBO.VendorZip, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 23, False, My.Resources.QBO.VendorCountry, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 24, False, My.Resources.QBO.VendorNote, Model.SchemaDefinition.enuFormTypes.Text)
        'ShipTo
        dt.Schema.AddSchemaRow("", 0, False, 25, False, My.Resources.QBO.Ship1, Model.SchemaDefinition.enuFormTypes.Text)
        ' Ship-to mirrors the vendor address at 25 to 32, each field eight numbers on (Vendor1 17,
        ' Ship1 25), with ShipNote matching VendorNote.
        dt.Schema.AddSchemaRow("", 0, False, 26, False, My.Resources.QBO.Ship2, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 27, False, My.Resources.QBO.Ship3, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 28, False, My.Resources.QBO.ShipCity, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 29, False, My.Resources.QBO.ShipState, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 30, False, My.Resources.QBO.ShipZip, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 31, False, My.Resources.QBO.ShipCountry, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 32, False, My.Resources.QBO.ShipNote, Model.SchemaDefinition.enuFormTypes.Text)
        'ShipInfo
        dt.Schema.AddSchemaRow("", 0, False, 33, False, My.Resources.QBO.ShipMethodRef, Model.SchemaDefinition.enuFormTypes.Text)
        ' POStatus is Text and is grouped with the ship method at 33 and 34.
        dt.Schema.AddSchemaRow("", 0, False, 34, False, My.Resources.QBO.POStatus, Model.SchemaDefinition.enuFormTypes.Text)
        'TaxInfo
        dt.Schema.AddSchemaRow("", 0, False, 35, False, My.Resources.QBO.TxnTaxCodeRef, Model.SchemaDefinition.enuFormTypes.Text)
        ' Tax rows take 35 and 36, both Text.
        dt.Schema.AddSchemaRow("", 0, False, 36, False, My.Resources.QBO.GlobalTaxCalculation, Model.SchemaDefinition.enuFormTypes.Text)
        'AdditionalInfo
        dt.Schema.AddSchemaRow("", 0, False, 37, False, My.Resources.QBO.ExchangeRate, Model.SchemaDefinition.enuFormTypes.Numeric)
        ' The custom fields 38 to 40 are Text and follow ExchangeRate at 37, which is Numeric.
        dt.Schema.AddSchemaRow("", 0, False, 38, False, My.Resources.QBO.Custom1, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 39, False, My.Resources.QBO.Custom2, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 40, False, My.Resources.QBO.Custom3, Model.SchemaDefinition.enuFormTypes.Text)
        'line
        dt.Schema.AddSchemaRow("", 0, False, 41, False, My.Resources.QBO.LineItemRef, Model.SchemaDefinition.enuFormTypes.Text)
        ' Line rows span 41 to 47 and start with three references. Unit price at 44 precedes
        ' quantity at 45, the reverse of the estimate and invoice line order, and there is no line
        ' description or service date.
        dt.Schema.AddSchemaRow("", 0, False, 42, False, My.Resources.QBO.LineClassRef, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 43, False, My.Resources.QBO.LineTaxCodeRef, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 44, False, My.Resources.QBO.LineUnitPrice, Model.SchemaDefinition.enuFormTypes.Numeric)
        dt.Schema.AddSchemaRow("", 0, False, 45, False, My.Resources.QBO.LineQty, Model.SchemaDefinition.enuFormTypes.Numeric)
        dt.Schema.AddSchemaRow("", 0, False, 46, False, My.Resources.QBO.LineAmount, Model.SchemaDefinition.enuFormTypes.Numeric)
        ' LineBillable at 47 is Bool and is the final row, giving 47 - 9 + 1 = 39 rows in all.
        dt.Schema.AddSchemaRow("", 0, False, 47, False, My.Resources.QBO.LineBillable, Model.SchemaDefinition.enuFormTypes.Bool)
    End Sub
End Class
