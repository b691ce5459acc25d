''' <summary>
''' Fills a caller-supplied schema data set with the field layout for a customer record. One shared
''' method clears the set, then adds 37 rows in a fixed order: names and display details, contact
''' numbers, tax code, billing address, shipping address, and account settings. Each row pairs a
''' string from the QBO resources with a form type, carries a running number from 9 to 45 that
''' follows the order of the calls, and shares the same constant values in its other arguments.
''' Nothing is kept between calls, and the caller reads the result back from the data set's Schema
''' table.
''' </summary>
Public Class QBOCustomer
    ''' <summary>
    ''' Rewrites dt in place and returns nothing. There is no check on the argument, so passing
    ''' Nothing fails at the first member access.
    ''' </summary>
    Public Shared Sub LoadSchema(dt As Model.SchemaDataSet)
        ' Clearing first makes the call repeatable. A second call, or a call after another
        ' entity's LoadSchema on the same data set, leaves exactly these 37 rows instead of
        ' appending a duplicate set.
        dt.Clear()
        ' Numbering starts at 9 and each later row adds one. The last row is therefore 9 + 37 - 1
        ' = 45, and the run has no gaps, so inserting a row means shifting every number after it.
        dt.Schema.AddSchemaRow("", 0, False, 9, False, My.Resources.QBO.ExistingCustomerRef, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 10, False, My.Resources.QBO.ParentCustomerRef, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 11, False, My.Resources.QBO.Title, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 12, False, My.Resources.QBO.GivenName, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 13, False, My.Resources.QBO.MiddleName, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 14, False, My.Resources.QBO.FamilyName, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 15, False, My.Resources.QBO.Suffix, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 16, False, My.Resources.QBO.CompanyName, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 17, False, My.Resources.QBO.DisplayName, Model.SchemaDefinition.enuFormTypes.Text)
        ' Active is the only Bool row in this layout, and every other customer row is Text.
        dt.Schema.AddSchemaRow("", 0, False, 18, False, My.Resources.QBO.Active, Model.SchemaDefinition.enuFormTypes.Bool)
        dt.Schema.AddSchemaRow("", 0, False, 19, False, My.Resources.QBO.PrimaryPhone, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 20, False, My.Resources.QBO.AlternatePhone, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 21, False, My.Resources.QBO.MobilePhone, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 22, False, My.Resources.QBO.Fax, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 23, False, My.Resources.QBO.Email, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 24, False, My.Resources.QBO.WebAddr, Model.SchemaDefinition.enuFormTypes.Text)
        ' The tax code reference at 25 closes the contact block, and billing address rows start at
        ' 26.
        dt.Schema.AddSchemaRow("", 0, False, 25, False, My.Resources.QBO.DefaultTaxCodeRef, Model.SchemaDefinition.enuFormTypes.Text)

        ' Billing address occupies 26 to 32: three street lines, then city, state, zip and
        ' country, in that order.
        dt.Schema.AddSchemaRow("", 0, False, 26, False, My.Resources.QBO.Bill1, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 27, False, My.Resources.QBO.Bill2, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 28, False, My.Resources.QBO.Bill3, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 29, False, My.Resources.QBO.BillCity, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 30, False, My.Resources.QBO.BillState, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 31, False, My.Resources.QBO.BillZip, Model.SchemaDefinition.enuFormTypes.Text)
        ' Zip comes before country here, while the estimate and invoice layouts put country first.
        dt.Schema.AddSchemaRow("", 0, False, 32, False, My.Resources.QBO.BillCountry, Model.SchemaDefinition.enuFormTypes.Text)

        ' Shipping mirrors billing at 33 to 39, and each field sits exactly seven numbers after
        ' its billing counterpart (Bill1 26, Ship1 33).
        dt.Schema.AddSchemaRow("", 0, False, 33, False, My.Resources.QBO.Ship1, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 34, False, My.Resources.QBO.Ship2, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 35, False, My.Resources.QBO.Ship3, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 36, False, My.Resources.QBO.ShipCity, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 37, False, My.Resources.QBO.ShipState, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 38, False, My.Resources.QBO.ShipZip, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 39, False, My.Resources.QBO.ShipCountry, Model.SchemaDefinition.enuFormTypes.Text)

        ' Account settings run 40 to 45. ResaleNum at 45 is the final row, so an added field would
        ' take 46.
        dt.Schema.AddSchemaRow("", 0, False, 40, False, My.Resources.QBO.Notes, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 41, False, My.Resources.QBO.TermsRef, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 42, False, My.Resources.QBO.PaymentMethodRef, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 43, False, My.Resources.QBO.CurrencyRef, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 44, False, My.Resources.QBO.PreferredDeliveryMethod, Model.SchemaDefinition.enuFormTypes.Text)
        dt.Schema.AddSchemaRow("", 0, False, 45, False, My.Resources.QBO.ResaleNum, Model.SchemaDefinition.enuFormTypes.Text)
    End Sub
End Class
