''' <summary>
''' Builds the estimate field layout in a schema data set handed in by the caller. A single shared
''' method clears the set and adds 46 rows numbered 9 to 54 without gaps. In order, these are a
''' header, billing and shipping addresses, dates, shipping and terms details, tax and delivery
''' flags, additional information, one group of line-item fields, and a document number. Each row
''' gets a QBO resource string and a form type of Text, Bool, DateType or Numeric, and every other
''' argument is the same constant on all rows.
''' </summary>
Public Class QBOEstimate
    ''' <summary>
    ''' Works only on the dt passed in and returns nothing, so the same input always yields the same
    ''' 46 rows.
    ''' </summary>
    Public Shared Sub LoadSchema(dt As Model.SchemaDataSet)
        ' Without this clear, rows from an earlier load would stay beside the new ones, and each
        ' number from 9 to 54 would appear twice.
        dt.Clear()

        'Online Fields
        'Header
        dt.Schema.AddSchemaRow("", 0, False, 9, False, My.Resources.QBO.Status, Model.SchemaDefinition.enuFormTypes.Text)
        ' CustomerRef takes 10, after Status at 9, and the header block spans 9 to 11.
        dt.Schema.AddSchemaRow("", 0, False, 10, False, My.Resources.QBO.CustomerRef, Model.SchemaDefinition.enuFormTypes.Text) 'This is a CustomerRef
        dt.Schema.AddSchemaRow("", 0, False, 11, False, My.Resources.QBO.DepartmentRef, Model.SchemaDefinition.enuFormTypes.Text)
        'BillTo
        dt.Schema.AddSchemaRow("", 0, False, 12, False, My.Resources.QBO.Bill1, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 13, False, My.Resources.QBO.Bill2, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 14, False, My.Resources.QBO.Bill3, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 15, False, My.Resources.QBO.BillCity, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 16, False, My.Resources.QBO.BillState, Model.SchemaDefinition.enuFormTypes.Text)
        ' Country takes 17 and zip 18, the reverse of the customer layout, where zip precedes
        ' country.
        dt.Schema.AddSchemaRow("", 0, False, 17, False, My.Resources.QBO.BillCountry, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 18, False, My.Resources.QBO.BillZip, Model.SchemaDefinition.enuFormTypes.Text)
        'ShipTo
        dt.Schema.AddSchemaRow("", 0, False, 19, False, My.Resources.QBO.Ship1, Model.SchemaDefinition.enuFormTypes.Text)
        ' Shipping repeats the billing fields at 19 to 25. Each one is exactly seven numbers after
        ' its billing counterpart, for example Bill2 at 13 and Ship2 at 20.
        dt.Schema.AddSchemaRow("", 0, False, 20, False, My.Resources.QBO.Ship2, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 21, False, My.Resources.QBO.Ship3, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 22, False, My.Resources.QBO.ShipCity, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 23, False, My.Resources.QBO.ShipState, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 24, False, My.Resources.QBO.ShipCountry, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 25, False, My.Resources.QBO.ShipZip, Model.SchemaDefinition.enuFormTypes.Text)
        'dates
        dt.Schema.AddSchemaRow("", 0, False, 26, False, My.Resources.QBO.EstimateDate, Model.SchemaDefinition.enuFormTypes.DateType)
        ' The expiration date is one of five DateType rows in this layout. The others are the
        ' estimate date at 26, the ship date at 28, the accepted date at 41 and the line service
        ' date at 47.
        dt.Schema.AddSchemaRow("", 0, False, 27, False, My.Resources.QBO.ExpirationDate, Model.SchemaDefinition.enuFormTypes.DateType)
        'ShipInfo
        dt.Schema.AddSchemaRow("", 0, False, 28, False, My.Resources.QBO.ShipDate, Model.SchemaDefinition.enuFormTypes.DateType)
        ' The ship method and tracking number follow the ship date at 29 and 30, both as Text.
        dt.Schema.AddSchemaRow("", 0, False, 29, False, My.Resources.QBO.ShipMethodRef, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 30, False, My.Resources.QBO.TrackingNum, Model.SchemaDefinition.enuFormTypes.Text)
        'TermsInfo
        dt.Schema.AddSchemaRow("", 0, False, 31, False, My.Resources.QBO.FOB, Model.SchemaDefinition.enuFormTypes.Text)
        ' PONumber sits with FOB in the terms block at 31 and 32.
        dt.Schema.AddSchemaRow("", 0, False, 32, False, My.Resources.QBO.PONumber, Model.SchemaDefinition.enuFormTypes.Text)
        'TaxInfo
        dt.Schema.AddSchemaRow("", 0, False, 33, False, My.Resources.QBO.TxnTaxCodeRef, Model.SchemaDefinition.enuFormTypes.Text)
        ' Three flags in a row, 34 to 36, are Bool, and the email address after them at 37 is
        ' Text.
        dt.Schema.AddSchemaRow("", 0, False, 34, False, My.Resources.QBO.ApplyTaxAfterDiscount, Model.SchemaDefinition.enuFormTypes.Bool)
        dt.Schema.AddSchemaRow("", 0, False, 35, False, My.Resources.QBO.PrintStatus, Model.SchemaDefinition.enuFormTypes.Bool)
        dt.Schema.AddSchemaRow("", 0, False, 36, False, My.Resources.QBO.EmailStatus, Model.SchemaDefinition.enuFormTypes.Bool)
        dt.Schema.AddSchemaRow("", 0, False, 37, False, My.Resources.QBO.Email, Model.SchemaDefinition.enuFormTypes.Text)
        'AdditionalInfo
        dt.Schema.AddSchemaRow("", 0, False, 38, False, My.Resources.QBO.PrivateNote, Model.SchemaDefinition.enuFormTypes.Text)
        ' Additional information spans 38 to 45 and ends with the three custom text fields at 43,
        ' 44 and 45.
        dt.Schema.AddSchemaRow("", 0, False, 39, False, My.Resources.QBO.CustomerMemo, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 40, False, My.Resources.QBO.AcceptedBy, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 41, False, My.Resources.QBO.AcceptedDate, Model.SchemaDefinition.enuFormTypes.DateType)
        dt.Schema.AddSchemaRow("", 0, False, 42, False, My.Resources.QBO.ClassRef, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 43, False, My.Resources.QBO.Custom1, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 44, False, My.Resources.QBO.Custom2, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 45, False, My.Resources.QBO.Custom3, Model.SchemaDefinition.enuFormTypes.Text)

        'Lines
        dt.Schema.AddSchemaRow("", 0, False, 46, False, My.Resources.QBO.LineItemRef, Model.SchemaDefinition.enuFormTypes.Text) 'ItemRef
        ' Line-item fields occupy 46 to 53 and describe one line. Quantity, unit price and amount
        ' are the only Numeric rows in the whole estimate layout.
        dt.Schema.AddSchemaRow("", 0, False, 47, False, My.Resources.QBO.LineServiceDate, Model.SchemaDefinition.enuFormTypes.DateType)
        dt.Schema.AddSchemaRow("", 0, False, 48, False, My.Resources.QBO.LineDescription, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 49, False, My.Resources.QBO.LineQty, Model.SchemaDefinition.enuFormTypes.Numeric)
        dt.Schema.AddSchemaRow("", 0, False, 50, False, My.Resources.QBO.LineUnitPrice, Model.SchemaDefinition.enuFormTypes.Numeric)
        dt.Schema.AddSchemaRow("", 0, False, 51, False, My.Resources.QBO.LineClassRef, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 52, False, My.Resources.QBO.LineTaxCodeRef, Model.SchemaDefinition.enuFormTypes.Text)
        ' Amount at 53 closes the eight-row line block, and only the offline document number row
        ' at 54 follows it.
        dt.Schema.AddSchemaRow("", 0, False, 53, False, My.Resources.QBO.LineAmount, Model.SchemaDefinition.enuFormTypes.Numeric)

        'Offline Fields
        dt.Schema.AddSchemaRow("", 0, False, 54, False, My.Resources.QBO.DocumentNumber, Model.SchemaDefinition.enuFormTypes.Text)

    End Sub
End Class
