' Defines the field list for a time activity by filling a caller-supplied SchemaDataSet with 17
' schema rows, numbered 9 through 25. The rows mix text, bit, float and dateandtime types.
Option Strict On
Imports dalreVex.Sync.Model
Imports PELTANIX.DalreVex
Imports dalreVex.Sync.Interfaces
Public Class QBOTimeActivity

    ''' <summary>
    ''' Works the same way as the other LoadSchema methods: the data set is filled in place and
    ''' nothing is returned.
    ''' </summary>
    Public Shared Sub LoadSchema(ByVal dt As SchemaDataSet)
        ' Emptying the data set first keeps a second call from appending duplicate rows.
        dt.Clear()

        ' Several captions here use TimeActivity-specific resources, while DepartmentRef and
        ' ClassRef reuse the shared ones.
        dt.Schema.AddSchemaRow("", 0, False, 9, False, My.Resources.QBO.TxnDateTimeActivity, SchemaHelper.DataTypes.dateandtime)
        dt.Schema.AddSchemaRow("", 0, False, 10, False, My.Resources.QBO.EmployeeRef, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 11, False, My.Resources.QBO.VendorRefTimeActivity, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 12, False, My.Resources.QBO.BillableStatus, SchemaHelper.DataTypes.bit)
        dt.Schema.AddSchemaRow("", 0, False, 13, False, My.Resources.QBO.CustomerRefTimeActivity, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 14, False, My.Resources.QBO.DepartmentRef, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 15, False, My.Resources.QBO.ItemRefTimeActivity, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 16, False, My.Resources.QBO.ClassRef, SchemaHelper.DataTypes.text)
        dt.Schema.AddSchemaRow("", 0, False, 17, False, My.Resources.QBO.Taxable, SchemaHelper.DataTypes.bit)
        ' The rate, the two duration pairs (Hours/Minutes and BreakHours/BreakMinutes) and the
        ' start and end times are all separate rows. No relation between them is enforced here.
        dt.Schema.AddSchemaRow("", 0, False, 18, False, My.Resources.QBO.HourlyRate, SchemaHelper.DataTypes.float)
        dt.Schema.AddSchemaRow("", 0, False, 19, False, My.Resources.QBO.Hours, SchemaHelper.DataTypes.float)
        dt.Schema.AddSchemaRow("", 0, False, 20, False, My.Resources.QBO.Minutes, SchemaHelper.DataTypes.float)
        dt.Schema.AddSchemaRow("", 0, False, 21, False, My.Resources.QBO.StartTime, SchemaHelper.DataTypes.dateandtime)
        dt.Schema.AddSchemaRow("", 0, False, 22, False, My.Resources.QBO.EndTime, SchemaHelper.DataTypes.dateandtime)
        dt.Schema.AddSchemaRow("", 0, False, 23, False, My.Resources.QBO.BreakHours, SchemaHelper.DataTypes.float)
        dt.Schema.AddSchemaRow("", 0, False, 24, False, My.Resources.QBO.BreakMinutes, SchemaHelper.DataTypes.float)
        dt.Schema.AddSchemaRow("", 0, False, 25, False, My.Resources.QBO.Description, SchemaHelper.DataTypes.text)
    End Sub

End Class
