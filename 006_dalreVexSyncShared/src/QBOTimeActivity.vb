Option Strict On
Imports dalreVex.Sync.Model
Imports PELTANIX.DalreVex
Imports dalreVex.Sync.Interfaces
''' <summary>
''' Column layout for importing time entries, numbered 9 to 25 without gaps.
''' </summary>
Public Class QBOTimeActivity

    Public Shared Sub LoadSchema(ByVal dt As SchemaDataSet)
        ' Clearing first lets repeated calls replace the layout rather than duplicate it.
        dt.Clear()

        dt.Schema.AddSchemaRow("", 0, False, 9, False, My.Resources.QBO.TxnDateTimeActivity, ColumnDataType.MMDDYYYY)
        dt.Schema.AddSchemaRow("", 0, False, 10, False, My.Resources.QBO.EmployeeRef, ColumnDataType.SingleLine)
        dt.Schema.AddSchemaRow("", 0, False, 11, False, My.Resources.QBO.VendorRefTimeActivity, ColumnDataType.SingleLine)
        dt.Schema.AddSchemaRow("", 0, False, 12, False, My.Resources.QBO.BillableStatus, ColumnDataType.YesNoCheckBox)
        dt.Schema.AddSchemaRow("", 0, False, 13, False, My.Resources.QBO.CustomerRefTimeActivity, ColumnDataType.SingleLine)
        dt.Schema.AddSchemaRow("", 0, False, 14, False, My.Resources.QBO.DepartmentRef, ColumnDataType.SingleLine)
        dt.Schema.AddSchemaRow("", 0, False, 15, False, My.Resources.QBO.ItemRefTimeActivity, ColumnDataType.SingleLine)
        dt.Schema.AddSchemaRow("", 0, False, 16, False, My.Resources.QBO.ClassRef, ColumnDataType.SingleLine)
        dt.Schema.AddSchemaRow("", 0, False, 17, False, My.Resources.QBO.Taxable, ColumnDataType.YesNoCheckBox)
        ' The rate is entered as currency. The duration is split into separate hours and minutes
        ' number columns, for example 1 and 30 for an hour and a half.
        dt.Schema.AddSchemaRow("", 0, False, 18, False, My.Resources.QBO.HourlyRate, ColumnDataType.Currency)
        dt.Schema.AddSchemaRow("", 0, False, 19, False, My.Resources.QBO.Hours, ColumnDataType.Number)
        dt.Schema.AddSchemaRow("", 0, False, 20, False, My.Resources.QBO.Minutes, ColumnDataType.Number)
        dt.Schema.AddSchemaRow("", 0, False, 21, False, My.Resources.QBO.StartTime, ColumnDataType.MMDDYYYY)
        dt.Schema.AddSchemaRow("", 0, False, 22, False, My.Resources.QBO.EndTime, ColumnDataType.MMDDYYYY)
        ' Break time is split into hours and minutes the same way as worked time.
        dt.Schema.AddSchemaRow("", 0, False, 23, False, My.Resources.QBO.BreakHours, ColumnDataType.Number)
        dt.Schema.AddSchemaRow("", 0, False, 24, False, My.Resources.QBO.BreakMinutes, ColumnDataType.Number)
        dt.Schema.AddSchemaRow("", 0, False, 25, False, My.Resources.QBO.Description, ColumnDataType.SingleLine)
    End Sub

End Class
