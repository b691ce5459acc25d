' Defines the field list for a vendor by filling a caller-supplied SchemaDataSet with 29 schema
' rows, numbered 9 through 37 in the order added. Every row uses the same constant values for its
' other arguments and differs only in number, resource string and data type. Blank lines split the
' rows into groups: an existing reference, name and status, contact details, billing address, then
' tax, terms and currency.
Option Strict On
Imports dalreVex.Sync.Model
Imports PELTANIX.DalreVex
Imports dalreVex.Sync.Interfaces
Public Class QBOVendor

    ''' <summary>
    ''' Shared, stateless and in place like the other schema loaders, so dt must be non-null and is
    ''' modified directly.
    ''' </summary>
    Public Shared Sub LoadSchema(ByVal dt As SchemaDataSet)
        ' Clearing before adding keeps the numbering starting from 9 on every call instead of
        ' appending onto earlier rows.
        dt.Clear()
        ' ExistingVendorRef takes the first number, 9. Adding a field ahead of it would shift
        ' every number below it.
        dt.Schema.AddSchemaRow("", 0, False, 9, False, My.Resources.QBO.ExistingVendorRef, SchemaHelper.DataTypes.text)

        dt.Schema.AddSchemaRow("", 0, False, 10, False, My.Resources.QBO.Title, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 11, False, My.Resources.QBO.GivenName, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 12, False, My.Resources.QBO.MiddleName, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 13, False, My.Resources.QBO.FamilyName, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 14, False, My.Resources.QBO.Suffix, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 15, False, My.Resources.QBO.CompanyName, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 16, False, My.Resources.QBO.DisplayName, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 17, False, My.Resources.QBO.PrintOnCheckName, SchemaHelper.DataTypes.text)
        ' Active is the one bit field in the name group; the nine rows from 9 to 17 are text.
        dt.Schema.AddSchemaRow("", 0, False, 18, False, My.Resources.QBO.Active, SchemaHelper.DataTypes.bit)

        ' The contact group runs from 19 to 24, all text, including Email and WebAddr.
        dt.Schema.AddSchemaRow("", 0, False, 19, False, My.Resources.QBO.PrimaryPhone, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 20, False, My.Resources.QBO.AlternatePhone, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 21, False, My.Resources.QBO.MobilePhone, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 22, False, My.Resources.QBO.Fax, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 23, False, My.Resources.QBO.Email, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 24, False, My.Resources.QBO.WebAddr, SchemaHelper.DataTypes.text)

        dt.Schema.AddSchemaRow("", 0, False, 25, False, My.Resources.QBO.Bill1, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 26, False, My.Resources.QBO.Bill2, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 27, False, My.Resources.QBO.Bill3, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 28, False, My.Resources.QBO.BillCity, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 29, False, My.Resources.QBO.BillState, SchemaHelper.DataTypes.text)
        ' Here Zip comes before Country, unlike the sales receipt schema.
        dt.Schema.AddSchemaRow("", 0, False, 30, False, My.Resources.QBO.BillZip, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 31, False, My.Resources.QBO.BillCountry, SchemaHelper.DataTypes.text)
        ' BillNote closes the address group at 32.
        dt.Schema.AddSchemaRow("", 0, False, 32, False, My.Resources.QBO.BillNote, SchemaHelper.DataTypes.text)

        dt.Schema.AddSchemaRow("", 0, False, 33, False, My.Resources.QBO.TaxIdentifier, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 34, False, My.Resources.QBO.TermsRef, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 35, False, My.Resources.QBO.AcctNum, SchemaHelper.DataTypes.text)
        ' Vendor1099 is the only bit field outside the name group.
        dt.Schema.AddSchemaRow("", 0, False, 36, False, My.Resources.QBO.Vendor1099, SchemaHelper.DataTypes.bit)
        ' CurrencyRef ends the list at 37, so a new field added after it would take 38.
        dt.Schema.AddSchemaRow("", 0, False, 37, False, My.Resources.QBO.CurrencyRef, SchemaHelper.DataTypes.text)
    End Sub

End Class
