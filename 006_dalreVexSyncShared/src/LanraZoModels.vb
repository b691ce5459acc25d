''' <summary>
''' Two classes each refill a schema data set with eight required columns: one for trip stop records
''' and one for position samples.
''' </summary>
Public Class LanraZoPerformance

    Public Shared Sub LoadSchema(ByVal dt As Model.SchemaDataSet)
        ' Clearing first lets repeated calls refill the same data set rather than append a second
        ' set of rows.
        dt.Clear()

        ' The fourth argument is the ordinal, matching the enum member at that position. The last
        ' argument follows the field kind: 9 for dates and times, 4 for the rest here.
        dt.Schema.AddSchemaRow("", 0, False, 9, False, "Driver ID*", 4)

        dt.Schema.AddSchemaRow("", 0, False, 10, False, "Trip ID*", 4)
        dt.Schema.AddSchemaRow("", 0, False, 11, False, "Travel Date*", 9)
        dt.Schema.AddSchemaRow("", 0, False, 12, False, "Stop Type*", 4)
        dt.Schema.AddSchemaRow("", 0, False, 13, False, "Trip Status*", 4)
        dt.Schema.AddSchemaRow("", 0, False, 14, False, "Arrive Time*", 9)
        dt.Schema.AddSchemaRow("", 0, False, 15, False, "Depart Time*", 9)
        dt.Schema.AddSchemaRow("", 0, False, 16, False, "Funding Source*", 4)
    End Sub
End Class

Public Class LanraZoTracking

    Public Shared Sub LoadSchema(ByVal dt As Model.SchemaDataSet)
        dt.Clear()

        dt.Schema.AddSchemaRow("", 0, False, 9, False, "Driver ID*", 4)
        dt.Schema.AddSchemaRow("", 0, False, 10, False, "Travel Date*", 9)
        ' Latitude, longitude, heading and speed are the only rows passing 2.
        dt.Schema.AddSchemaRow("", 0, False, 11, False, "Latitude*", 2)
        dt.Schema.AddSchemaRow("", 0, False, 12, False, "Longitude*", 2)
        dt.Schema.AddSchemaRow("", 0, False, 13, False, "Record Time*", 9)
        dt.Schema.AddSchemaRow("", 0, False, 14, False, "Heading*", 2)
        dt.Schema.AddSchemaRow("", 0, False, 15, False, "Speed*", 2)
        dt.Schema.AddSchemaRow("", 0, False, 16, False, "Funding Source*", 4)
    End Sub
End Class
