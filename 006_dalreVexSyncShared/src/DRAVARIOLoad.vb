' Fills a schema dataset with a fixed list of 44 fields covering routing, transaction, origin,
' destination, carrier, submission, delivery and timezone data. Each field gets a sequential
' number and a type code in its last argument. The list never changes, so each call yields the
' same rows in the same order.
Imports dalreVex.Sync.Model

Public Class DravarioLoad
    ''' <summary>
    ''' Whatever the passed dataset held before is lost, and the caller's dataset is filled in
    ''' place.
    ''' </summary>
    Public Shared Sub LoadSchema(dt As SchemaDataSet)
        ' Clear empties every table of the dataset, not only Schema, so any related rows it holds
        ' are removed as well.
        dt.Clear()
        ' Each call passes an empty string, zero and False for the first three columns, then a
        ' sequence number, False, the display name and a final code. The sequence numbers run from
        ' 9 here to 52 with no gaps.
        dt.Schema.AddSchemaRow("", 0, False, 9, False, "Message Routing Code", 4)
        ' Each field whose name ends in Date Time takes 3 as its last argument; most other fields
        ' take 4.
        dt.Schema.AddSchemaRow("", 0, False, 10, False, "Transaction Date Time", 3)
        dt.Schema.AddSchemaRow("", 0, False, 11, False, "Transaction Id", 4)
        dt.Schema.AddSchemaRow("", 0, False, 12, False, "File Number", 4)
        dt.Schema.AddSchemaRow("", 0, False, 13, False, "Additional Reference", 4)
        dt.Schema.AddSchemaRow("", 0, False, 14, False, "Origin Name", 4)
        dt.Schema.AddSchemaRow("", 0, False, 15, False, "Origin Address 1", 4)
        dt.Schema.AddSchemaRow("", 0, False, 16, False, "Origin Address 2", 4)
        dt.Schema.AddSchemaRow("", 0, False, 17, False, "Origin City", 4)
        dt.Schema.AddSchemaRow("", 0, False, 18, False, "Origin State or Province", 4)
        dt.Schema.AddSchemaRow("", 0, False, 19, False, "Origin Postal Code", 4)
        dt.Schema.AddSchemaRow("", 0, False, 20, False, "Origin Country Code", 4)
        dt.Schema.AddSchemaRow("", 0, False, 21, False, "Origin Rating Port Code", 4)
        dt.Schema.AddSchemaRow("", 0, False, 22, False, "Origin Account Number", 4)
        dt.Schema.AddSchemaRow("", 0, False, 23, False, "Origin Contact Name", 4)
        dt.Schema.AddSchemaRow("", 0, False, 24, False, "Origin Contact Phone", 4)
        dt.Schema.AddSchemaRow("", 0, False, 25, False, "Origin Contact Email", 4)
        dt.Schema.AddSchemaRow("", 0, False, 26, False, "Origin Estimated Ready Date Time", 3)
        dt.Schema.AddSchemaRow("", 0, False, 27, False, "Origin Estimated Close Date Time", 3)
        dt.Schema.AddSchemaRow("", 0, False, 28, False, "Destination Name", 4)
        dt.Schema.AddSchemaRow("", 0, False, 29, False, "Destination Address 1", 4)
        dt.Schema.AddSchemaRow("", 0, False, 30, False, "Destination Address 2", 4)
        dt.Schema.AddSchemaRow("", 0, False, 31, False, "Destination City", 4)
        dt.Schema.AddSchemaRow("", 0, False, 32, False, "Destination State or Province", 4)
        dt.Schema.AddSchemaRow("", 0, False, 33, False, "Destination Postal Code", 4)
        dt.Schema.AddSchemaRow("", 0, False, 34, False, "Destination Country Code", 4)
        dt.Schema.AddSchemaRow("", 0, False, 35, False, "Destination Rating Port Code", 4)
        dt.Schema.AddSchemaRow("", 0, False, 36, False, "Destination Account Number", 4)
        dt.Schema.AddSchemaRow("", 0, False, 37, False, "Destination Contact Name", 4)
        dt.Schema.AddSchemaRow("", 0, False, 38, False, "Destination Contact Phone", 4)
        dt.Schema.AddSchemaRow("", 0, False, 39, False, "Destination Contact Email", 4)
        dt.Schema.AddSchemaRow("", 0, False, 40, False, "Destination Requested Delivery Date Time", 3)
        dt.Schema.AddSchemaRow("", 0, False, 41, False, "Carrier Scac", 4)
        dt.Schema.AddSchemaRow("", 0, False, 42, False, "Carrier Name", 4)
        dt.Schema.AddSchemaRow("", 0, False, 43, False, "Submitted Date Time", 3)
        dt.Schema.AddSchemaRow("", 0, False, 44, False, "Submitted By", 4)
        dt.Schema.AddSchemaRow("", 0, False, 45, False, "Delivery Date Time", 3)
        ' Only two rows take 1 as their last argument: Delivery Pieces here and Timezone Offset
        ' Minutes below.
        dt.Schema.AddSchemaRow("", 0, False, 46, False, "Delivery Pieces", 1)
        dt.Schema.AddSchemaRow("", 0, False, 47, False, "Delivery Signature", 4)
        dt.Schema.AddSchemaRow("", 0, False, 48, False, "Delivery Comments", 4)
        dt.Schema.AddSchemaRow("", 0, False, 49, False, "Delivery Longitude", 4)
        dt.Schema.AddSchemaRow("", 0, False, 50, False, "Delivery Latitude", 4)
        dt.Schema.AddSchemaRow("", 0, False, 51, False, "Timezone Offset Minutes", 1)
        dt.Schema.AddSchemaRow("", 0, False, 52, False, "Timezone Name", 4)
    End Sub
End Class
