' Exports rows of a DataTable to QuickBooks as time-tracking entries through the QBFC13 request
' interface. LoadSchema fills the schema set with one row per supported field, and the fourth
' argument of each is the column index AddRecord reads from every DataRow, so the two must be
' changed together. AddRecord sends one add request per row over an already-open connection and
' counts each accepted row in the job result. It throws on the first row that fails, so rows
' before it stay added.
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Utilities

Public Class QBTimeCard
    Public Shared Sub LoadSchema(ByVal dt As SchemaDataSet)

        ' Clearing first makes repeated calls replace the field list instead of appending
        ' duplicates.
        dt.Clear()

        ' The fourth argument, 9 to 17, is the DataRow index AddRecord reads for that field, so
        ' renumbering here must be mirrored there.
        dt.Schema.AddSchemaRow("", 0, False, 9, False, "Date", 3)
        dt.Schema.AddSchemaRow("", 0, False, 10, False, "Name ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 11, False, "Customer ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 12, False, "Service Item ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 13, False, "Billable", 4)
        dt.Schema.AddSchemaRow("", 0, False, 14, False, "Payroll Item ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 15, False, "Class ‡", 4)
        dt.Schema.AddSchemaRow("", 0, False, 16, False, "Duration", 4)
        dt.Schema.AddSchemaRow("", 0, False, 17, False, "Notes", 4)

    End Sub


    ''' <summary>
    ''' Throws before anything is sent unless the connection is open and the table has at least one
    ''' row. JobResult is passed ByRef and its export count rises once per row QuickBooks accepts.
    ''' </summary>
    Public Shared Sub AddRecord(ByVal Connection As QBConnection, ByVal dt As DataTable, ByVal JobID As System.Guid, ByRef JobResult As JobResult)


        If Connection.IsConnected Then

            If ValidateTable(dt) = True Then

                Dim MsgSetRequest As QBFC13Lib.IMsgSetRequest = Connection.GetMsgSetRequest()


                For Each dr As DataRow In dt.Rows

                    'Clear out all items in the message set
                    MsgSetRequest.ClearRequests()

                    Dim TimeEntry As QBFC13Lib.ITimeTrackingAdd


                    ' The message set is cleared at the top of each pass, so every request carries
                    ' exactly one time entry and a failure belongs to a single row.
                    TimeEntry = MsgSetRequest.AppendTimeTrackingAddRq()


                    Dim temp As String


                    ' Blank cells are skipped and the field stays unset; a date that does not
                    ' parse is also skipped rather than rejecting the row.
                    temp = dr.Item(9)
                    If temp <> "" Then
                        Dim dt1 As New Date
                        If Date.TryParse(temp, dt1) Then
                            TimeEntry.TxnDate.SetValue(dt1)
                        End If
                    End If

                    temp = dr.Item(10)
                    If temp <> "" Then
                        ' A value shaped like a ListID is sent as a ListID reference, anything
                        ' else as a full name; customer, service item, payroll item and class
                        ' follow the same rule.
                        If QBUtilities.IsListID(temp) Then
                            TimeEntry.EntityRef.ListID.SetValue(temp)
                        Else
                            TimeEntry.EntityRef.FullName.SetValue(temp)
                        End If
                    End If


                    temp = dr.Item(11)
                    If temp <> "" Then
                        If QBUtilities.IsListID(temp) Then
                            TimeEntry.CustomerRef.ListID.SetValue(temp)
                        Else
                            TimeEntry.CustomerRef.FullName.SetValue(temp)
                        End If
                    End If

                    temp = dr.Item(12)
                    If temp <> "" Then
                        If QBUtilities.IsListID(temp) Then
                            TimeEntry.ItemServiceRef.ListID.SetValue(temp)
                        Else
                            TimeEntry.ItemServiceRef.FullName.SetValue(temp)
                        End If
                    End If

                    temp = dr.Item(13)
                    If temp <> "" Then
                        ' Yes/No and 1/0 become True/False text so Boolean.TryParse can read them;
                        ' other text that does not parse leaves the billable status unset.
                        temp = QBUtilities.ParseBoolean(temp)

                        Dim b As Boolean
                        If Boolean.TryParse(temp, b) Then
                            If b = True Then
                                TimeEntry.BillableStatus.SetValue(QBFC13Lib.ENBillableStatus.bsBillable)
                            Else
                                TimeEntry.BillableStatus.SetValue(QBFC13Lib.ENBillableStatus.bsNotBillable)
                            End If

                        End If
                    End If

                    temp = dr.Item(14)
                    If temp <> "" Then
                        If QBUtilities.IsListID(temp) Then
                            TimeEntry.PayrollItemWageRef.ListID.SetValue(temp)
                        Else
                            TimeEntry.PayrollItemWageRef.FullName.SetValue(temp)
                        End If
                    End If

                    temp = dr.Item(15)
                    If temp <> "" Then
                        If QBUtilities.IsListID(temp) Then
                            TimeEntry.ClassRef.ListID.SetValue(temp)
                        Else
                            TimeEntry.ClassRef.FullName.SetValue(temp)
                        End If
                    End If

                    temp = dr.Item(16)
                    If temp <> "" Then
                        ' For example "1.5" and "1:30" both give a span sent as hours 1, minutes
                        ' 30, seconds 0.
                        Dim ts As TimeSpan = QBUtilities.ParseDuration(temp)
                        Dim b As Boolean
                        ' The sign flag is set only when the parsed span is below zero.
                        If ts.TotalMilliseconds < 0 Then
                            b = True
                        Else
                            b = False
                        End If
                        TimeEntry.Duration.SetValue(CType(ts.Hours, Short), CType(ts.Minutes, Short), CType(ts.Seconds, Short), b)

                    End If

                    temp = dr.Item(17)
                    If temp <> "" Then
                        ' Notes longer than 4095 characters are cut to their first 4095.
                        TimeEntry.Notes.SetValue(Left(temp, 4095))
                    End If


                    ' Each row is its own round trip; a throw here or below ends the loop, leaving
                    ' later rows unsent.
                    Dim response As QBFC13Lib.IResponse = Connection.ProcessSingleRequest(MsgSetRequest, "Quickbooks Time Entry", JobID)
                    If Not response Is Nothing Then
                        If (response.Type.GetValue() = QBFC13Lib.ENResponseType.rtTimeTrackingAddRs) Then
                            Dim TimeEntryRet As QBFC13Lib.ITimeTrackingRet
                            TimeEntryRet = TryCast(response.Detail, QBFC13Lib.ITimeTrackingRet)
                            Dim duration As QBFC13Lib.IQBTimeIntervalType = TimeEntryRet.Duration
                            Dim hour As Short
                            Dim minute As Short
                            Dim second As Short = 0
                            Dim isNegative As Boolean = False

                            ' The duration is read back only to build the log text, which shows
                            ' hours and minutes and names the row by its column 0 value.
                            duration.GetValue(hour, minute, second, isNegative)

                            LogHelper.Log(dr(0) & " -> Time entry added: " & TimeEntryRet.EntityRef.FullName.GetValue() & " " & TimeEntryRet.TxnDate.GetValue().ToShortDateString() & " " & hour.ToString & ":" & minute.ToString, "QuickBooks Time Entry", JobID)
                            JobResult.IncrementRecordExport()

                        Else
                            ' Any other response type counts as failure, and its status code and
                            ' message go into the exception text.
                            Throw New ApplicationException("QB Time entry was not added." & vbCrLf & "Status Code:" & response.StatusCode & vbCrLf & "Message:" & response.StatusMessage)
                        End If
                    Else
                        Throw New ApplicationException("QB Time Entry: No response was received back from QuickBooks.")
                    End If

                Next

            Else
                Throw New ApplicationException("QB Time Entry: At least one required field is empty, or the export format is incorrect.")
            End If

        Else
            Throw New ApplicationException("QuickBooks is not connected.")
        End If


    End Sub

    Private Overloads Shared Function ValidateTable(ByVal dt As DataTable) As Boolean

        ' Only the row count is checked; a table with fewer than 18 columns fails later when a row
        ' is indexed, not here.
        If dt.Rows.Count = 0 Then
            Return False
        Else
            Return True
        End If

    End Function


End Class
