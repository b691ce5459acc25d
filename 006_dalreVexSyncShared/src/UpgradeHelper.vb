' Brings a job's stored datasets and files forward when the running application version is newer
' than the version string passed in. Most entry points parse that string and then run numbered
' steps in ascending order. A step runs only when the old version is below its number and the
' running version is at or above it, and each step sits in its own Try, so one failing step is
' logged and the later ones still run. Schema, dispatch, image and settings upgrades save their
' dataset only when some step asked for it, while job rows are changed in place and left for the
' caller to keep. The nested Version192 parser turns a form template into a tree of groups and
' responses, which the 1.10.0 schema step uses to rewrite column value expressions.
Imports System.Xml
Imports System.IO
Imports dalreVex.Sync.Model.SharedConstants
Imports dalreVex.Sync.Custom

''' <summary>
''' Every member is Shared, so callers never create an instance; they pass in the loaded dataset, or
''' the file path, together with the version string recorded for the data.
''' </summary>
Public Class UpgradeHelper

#Region "Upgrade"

    ''' <summary>
    ''' Steps run top to bottom in version order, and later steps depend on the column numbering
    ''' left by earlier ones: the 1.11.22 and 1.13.6 shifts assume the layout produced by the 1.2
    ''' renumbering. Schema is ByRef, but rows are edited in the passed dataset itself. Jobs is
    ''' loaded at most once and shared by every step that needs the job's export type. If the
    ''' version string does not parse, no step runs and nothing is saved.
    ''' </summary>
    Public Shared Sub UpgradeSchema(ByRef Schema As Model.SchemaDataSet, UpgradeFrom As String, JobID As Guid)
        Dim Version As New Version
        ' TryParse is a shared member reached through the local variable; on success it overwrites
        ' that same variable with the parsed value. For example "1.11.5" yields 1.11.5, while a
        ' single-part string such as "1" fails and sends control to the log line at the end.
        If Version.TryParse(UpgradeFrom, Version) Then
            ' The running assembly version is the upper bound for every step; a step numbered
            ' above it is not applied yet, even when the old version is lower.
            Dim V As Version = My.Application.Info.Version
            ' Set by a step only when it has changed something, or, as with 1.10.0, when its body
            ' finished without error; it decides whether the dataset is accepted and written once
            ' at the end.
            Dim DoSave As Boolean = False
            ' Left empty until the first step that needs the job's export type, so the job list is
            ' read from disk at most once per call.
            Dim Jobs As Model.JobDataSet = Nothing
            LogHelper.Log("Upgrading Schema from " & Version.ToString & " to " & V.ToString, "Upgrade", JobID, TraceEventType.Information)
            ' Both halves of the test are needed: the first skips data that has already passed
            ' this step, and the second keeps a newer step from running under an older build. For
            ' example, upgrading from 1.1.9 under 1.3 runs it, while upgrading from 1.2.0 does
            ' not.
            If Version < New Version(1, 2) And V >= New Version(1, 2) Then
                Try
                    Dim W As New DataView(Schema.Schema)
                    ' Sorting by Column descending means the highest position is handled first in
                    ' both loops below, which is what makes the ColCount countdown give each row
                    ' its place.
                    W.Sort = "Column DESC"
                    ' Counts down by one per row in the second loop, so the first row visited,
                    ' which has the highest column, gets the largest new number.
                    Dim ColCount As Integer = Schema.Schema.Rows.Count
                    For Each R As Model.SchemaDataSet.SchemaRow In W
                        ' Lifting every value by 10000 first keeps all rows not yet renumbered
                        ' above any number the next loop hands out, so old and new numbers never
                        ' overlap while the pass is under way.
                        R.Column += 10000
                    Next
                    For Each R As Model.SchemaDataSet.SchemaRow In W
                        ' Only a row whose original Column was 0 lands exactly on 10000; it alone
                        ' moves to position 1.
                        If R.Column = 10000 Then
                            R.Column = 1
                        Else
                            ' Trace with three rows at columns 0, 1 and 2: ColCount starts at 3,
                            ' so 2 becomes 6, 1 becomes 5 and 0 becomes 1, leaving 2 to 4 free.
                            ' With columns running 0 to n-1 and no gaps, each column k of at least
                            ' 1 ends at k+4.
                            R.Column = ColCount + 3
                        End If
                        ' Every row, including the one moved to position 1, is reset to the string
                        ' data type as part of the same pass.
                        R.DataType = Model.SharedConstants.DataType._String
                        ColCount -= 1
                    Next
                    DoSave = True
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Schema 1.2", JobID)
                End Try
            End If
            If Version < New Version(1, 7, 2) And V >= New Version(1, 7, 2) Then
                Try
                    ' Swaps square-bracket field references for curly-brace ones in each non-null
                    ' Value; a null Value is left alone because ConvertToCurlyBraces would throw
                    ' on it.
                    For Each R As Model.SchemaDataSet.SchemaRow In Schema.Schema.Rows
                        With R
                            If Not .IsValueNull Then
                                .Value = ConvertToCurlyBraces(.Value)
                            End If
                        End With
                    Next
                    DoSave = True
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Schema 1.7.2", JobID)
                End Try
            End If
            ' Rewrites value expressions for flat data-capture jobs so that a field inside a
            ' repeated group is addressed by its record number, for example "{Qty2}" becoming
            ' "{Qty(2)}". Any other job type passes straight through to DoSave.
            If Version < New Version(1, 10, 0) And V >= New Version(1, 10, 0) Then
                Try
                    ' Reloads the full job record for this ID; its JobType and its flat-data
                    ' setting decide whether anything below runs.
                    Dim J As Utilities.JobMessage = JobHelper.LoadJob(New Utilities.JobIDMessage(JobID, Nothing), Nothing, JobCommandType.Load)
                    If J.Job.JobType = Model.SharedConstants.JobType._DataCapture Then
                        If JobHelper.GetMakeDataFlat(J.Job) Then
                            ' A template already held on disk for the job is used first; the
                            ' service is asked only when none is found, with the stored password
                            ' decrypted for the call.
                            Dim FT As String = FileHelper.GetFormTemplate(J.Job.JobID)
                            If FT = "" Then
                                FT = DFRequest.GetFormTemplateResponse(J.Job.UserName, New Utilities.Encryption().Decrypt(J.Job.Password), J.Job.JobID, J.Job.JobName, Nothing, 1)
                                If FT <> "" Then
                                    'There is a template response with an error prevents an update
                                    Dim Err As String = DFParser.CheckPayloadForError(FT, True)
                                    If Err <> "" Then
                                        LogHelper.Log("Could not upgrade schema for job " & J.Job.JobName & ": " & Err, "Upgrade", J.Job.JobID, TraceEventType.Information)
                                    End If
                                End If
                            End If
                            If FT <> "" Then
                                ' Returns a tree in which a group with a repeat count of n appears
                                ' n times in a row at its level, because copies are added when the
                                ' group is closed; the loop below walks only the top-level groups.
                                Dim S As Submission = Version192.GetSubmissionFromFormTemplate(FT, J.Job.JobID)
                                ' GroupRecordNumber counts every top-level group in order, while
                                ' RecordNumber counts within a run of groups sharing a name. For
                                ' groups Items, Items, Parts the pairs are (1,1), (2,2) and (3,1).
                                ' So "{Qty2}" becomes "{Qty(2)}", and a Parts key numbered 3
                                ' becomes "(1)".
                                Dim GroupRecordNumber As Integer = 1
                                Dim RecordNumber As Integer = 1
                                Dim LastGroupName As String = ""
                                For Each G In S.GroupResponses
                                    ' A name change restarts the per-name record count at 1 before
                                    ' this group is processed; consecutive copies of the same
                                    ' group keep counting upward.
                                    If LastGroupName <> G.Name Then
                                        RecordNumber = 1
                                    End If
                                    LastGroupName = G.Name
                                    For Each SR In G.Responses
                                        ' Each response key is checked against every schema row,
                                        ' so the work grows with rows times responses, and one row
                                        ' can be rewritten by several keys.
                                        For Each R As Model.SchemaDataSet.SchemaRow In Schema.Schema.Rows
                                            Dim Value As String = R.Value
                                            ' The old expression joins the key and the overall
                                            ' group number without a separator, so key Qty in
                                            ' group 2 is looked for as "{Qty2}".
                                            If InStr(Value, "{" & SR.Key & GroupRecordNumber & "}") > 0 Then
                                                ' The column name is only filled when empty, and it
                                                ' takes the whole value with braces removed. For
                                                ' example, a value of "{Qty2}" names the column
                                                ' "Qty2" before the value itself is rewritten.
                                                If R.ColumnName = "" Then
                                                    R.ColumnName = Value.Replace("{", "").Replace("}", "")
                                                End If
                                                Value = Value.Replace("{" & SR.Key & GroupRecordNumber & "}", "{" & SR.Key & "(" & RecordNumber & ")}")
                                                R.Value = Value
                                            ElseIf InStr(Value, "[" & SR.Key & GroupRecordNumber & "]") > 0 Then
                                                If R.ColumnName = "" Then
                                                    R.ColumnName = Value.Replace("[", "").Replace("]", "")
                                                End If
                                                Value = Value.Replace("[" & SR.Key & GroupRecordNumber & "]", "{" & SR.Key & "(" & RecordNumber & ")}")
                                                R.Value = Value
                                            End If
                                        Next
                                    Next
                                    GroupRecordNumber += 1
                                    RecordNumber += 1
                                Next
                            Else
                                LogHelper.Log("No template could be loaded for job " & J.Job.JobName, "Upgrade", J.Job.JobID, TraceEventType.Information)
                            End If
                        End If
                    End If
                    ' Reached whenever nothing above threw, so the schema is saved even when the
                    ' job was not flat or no template could be loaded.
                    DoSave = True
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Schema 1.10", JobID)
                End Try
            End If
            ' Makes room for a GroupName column at position 5 by moving every column at 5 or above
            ' up by one.
            If Version < New Version(1, 11, 22) And V >= New Version(1, 11, 22) Then
                Try
                    Dim W As New DataView(Schema.Schema)
                    W.Sort = "Column DESC"
                    Dim ColCount As Integer = Schema.Schema.Rows.Count
                    For Each R As Model.SchemaDataSet.SchemaRow In W
                        ' Visiting rows from the highest column down means each row moves into a
                        ' slot already vacated, so no two rows share a number mid-pass; columns 5,
                        ' 6 and 7 become 6, 7 and 8.
                        If R.Column >= 5 Then
                            R.Column += 1
                        End If
                    Next
                    ' The new row takes the freed position 5; the later position-based steps are
                    ' built on this numbering.
                    Schema.Schema.AddSchemaRow("", 0, False, 5, False, "GroupName", Model.SharedConstants.DataType._String)
                    DoSave = True
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Schema 1.11.22", JobID)
                End Try
            End If
            If Version < New Version(1, 12, 12) And V >= New Version(1, 12, 12) Then
                Try
                    ' The job list loaded here is reused by the later steps; if the job ID is not
                    ' in it, FindByJobID returns Nothing and the step adds nothing.
                    If (Jobs Is Nothing) Then
                        Jobs = JobHelper.LoadJobs
                    End If
                    Dim J As Model.JobDataSet.JobRow = Jobs.Job.FindByJobID(JobID)
                    If J IsNot Nothing Then
                        ' Export types listed with an empty body are matched on purpose so that
                        ' they add no row; any type not listed at all also adds nothing. Each
                        ' branch that adds a row places it at a fixed position for that export
                        ' type.
                        Select Case J.ExportType
                            ' These export types match here and add nothing in this step.
                            Case InQB._Customer, InQB._Item_Inventory, InQB._Item_NonInventory, InQB._Item_Service, InQB._Vendor, InQB._Employee, InQB._ShipTo
                            Case InQB._Sales_Receipt
                                ' Rows in this step are added at fixed positions without shifting
                                ' any existing column, unlike the 1.11.22 and 1.13.6 steps.
                                Schema.Schema.AddSchemaRow("", 0, False, 60, False, "Comment", Model.SharedConstants.DataType._String)
                                DoSave = True
                            Case InQB._Journal_Entry
                                Schema.Schema.AddSchemaRow("", 0, False, 54, False, "Comment", Model.SharedConstants.DataType._String)
                                Schema.Schema.AddSchemaRow("", 0, False, 55, False, "Line: Amount", Model.SharedConstants.DataType._String)
                                DoSave = True
                            Case InQB._Purchase
                                Schema.Schema.AddSchemaRow("", 0, False, 57, False, "Comment", Model.SharedConstants.DataType._String)
                                DoSave = True
                            Case Infusionsoft._Contact, Infusionsoft._Opportunity
                            Case Salesforce._Account, Salesforce._Opportunity
                            Case Ebay._Main
                            Case InQB._Estimate
                                Schema.Schema.AddSchemaRow("", 0, False, 41, False, "Comment", Model.SharedConstants.DataType._String)
                                DoSave = True
                            Case InQB._Credit_Memo
                                Schema.Schema.AddSchemaRow("", 0, False, 60, False, "Comment", Model.SharedConstants.DataType._String)
                                DoSave = True
                            Case InQB._Bill
                                Schema.Schema.AddSchemaRow("", 0, False, 55, False, "Comment", Model.SharedConstants.DataType._String)
                                DoSave = True
                            Case InQB._Sales_Order
                                Schema.Schema.AddSchemaRow("", 0, False, 56, False, "Comment", Model.SharedConstants.DataType._String)
                                DoSave = True
                        End Select
                    End If
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Schema 1.12.12", JobID)
                End Try
            End If
            If Version < New Version(1, 12, 30) And V >= New Version(1, 12, 30) Then
                Try
                    If (Jobs Is Nothing) Then
                        Jobs = JobHelper.LoadJobs
                    End If
                    Dim J As Model.JobDataSet.JobRow = Jobs.Job.FindByJobID(JobID)
                    If J IsNot Nothing Then
                        Select Case J.ExportType
                            Case InQB._Credit_Memo
                                ' Column names ending in ‡ are kept exactly as written, including
                                ' that mark, so the names match the layout these rows target.
                                Schema.Schema.AddSchemaRow("", 0, False, 58, False, "Line: Site ‡", Model.SharedConstants.DataType._String)
                                Schema.Schema.AddSchemaRow("", 0, False, 59, False, "Line: Bin ‡", Model.SharedConstants.DataType._String)
                                DoSave = True
                        End Select
                    End If
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Schema 1.12.30", JobID)
                End Try
            End If
            If Version < New Version(1, 12, 35) And V >= New Version(1, 12, 35) Then
                Try
                    If (Jobs Is Nothing) Then
                        Jobs = JobHelper.LoadJobs
                    End If
                    Dim J As Model.JobDataSet.JobRow = Jobs.Job.FindByJobID(JobID)
                    If J IsNot Nothing Then
                        Select Case J.ExportType
                            Case InQB._Transfer
                                Schema.Schema.AddSchemaRow("", 0, False, 57, False, "Line: Site ‡", Model.SharedConstants.DataType._String)
                                Schema.Schema.AddSchemaRow("", 0, False, 58, False, "Line: Bin ‡", Model.SharedConstants.DataType._String)
                                DoSave = True
                        End Select
                    End If
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Schema 1.12.35", JobID)
                End Try
            End If
            If Version < New Version(1, 13, 0) And V >= New Version(1, 13, 0) Then
                Try
                    If (Jobs Is Nothing) Then
                        Jobs = JobHelper.LoadJobs
                    End If
                    Dim J As Model.JobDataSet.JobRow = Jobs.Job.FindByJobID(JobID)
                    If J IsNot Nothing Then
                        Select Case J.ExportType
                            Case InQB._Purchase_Order
                                Schema.Schema.AddSchemaRow("", 0, False, 56, False, "Line: Site ‡", Model.SharedConstants.DataType._String)
                                Schema.Schema.AddSchemaRow("", 0, False, 57, False, "Line: Bin ‡", Model.SharedConstants.DataType._String)
                                DoSave = True
                        End Select
                    End If
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Schema 1.13.0", JobID)
                End Try
            End If
            If Version < New Version(1, 13, 6) And V >= New Version(1, 13, 6) Then
                Try
                    ' Same descending shift as the 1.11.22 step but by three, so column 6 moves to
                    ' 9 and positions 6 to 8 are freed for the three email columns added next.
                    Dim W As New DataView(Schema.Schema)
                    W.Sort = "Column DESC"
                    Dim ColCount As Integer = Schema.Schema.Rows.Count
                    For Each R As Model.SchemaDataSet.SchemaRow In W
                        If R.Column >= 6 Then
                            R.Column += 3
                        End If
                    Next
                    Schema.Schema.AddSchemaRow("", 0, False, 6, False, "EmailTo", Model.SharedConstants.DataType._String)
                    Schema.Schema.AddSchemaRow("", 0, False, 7, False, "EmailSubject", Model.SharedConstants.DataType._String)
                    Schema.Schema.AddSchemaRow("", 0, False, 8, False, "EmailMessage", Model.SharedConstants.DataType._String)
                    DoSave = True
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Schema 1.13.6", JobID)
                End Try
            End If
            If Version < New Version(1, 13, 13) And V >= New Version(1, 13, 13) Then
                Try
                    If (Jobs Is Nothing) Then
                        Jobs = JobHelper.LoadJobs
                    End If
                    Dim J As Model.JobDataSet.JobRow = Jobs.Job.FindByJobID(JobID)
                    If J IsNot Nothing Then
                        Select Case J.ExportType
                            Case InQB._Invoice
                                Schema.Schema.AddSchemaRow("", 0, False, 60, False, "Sales Order ‡", Model.SharedConstants.DataType._String)
                                DoSave = True
                        End Select
                    End If
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Schema 1.13.13", JobID)
                End Try
            End If
            If Version < New Version(1, 13, 30) And V >= New Version(1, 13, 30) Then
                Try
                    If (Jobs Is Nothing) Then
                        Jobs = JobHelper.LoadJobs
                    End If
                    Dim J As Model.JobDataSet.JobRow = Jobs.Job.FindByJobID(JobID)
                    If J IsNot Nothing Then
                        Select Case J.ExportType
                            Case InQB._Invoice
                                Schema.Schema.AddSchemaRow("", 0, False, 61, False, "AR Account ‡", Model.SharedConstants.DataType._String)
                                DoSave = True
                            Case InQB._Sales_Receipt
                                ' Only this branch adds a row with the date data type; every other
                                ' row added by these steps is a string.
                                Schema.Schema.AddSchemaRow("", 0, False, 58, False, "Ship Date", Model.SharedConstants.DataType._Date)
                                DoSave = True
                        End Select
                    End If
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Schema 1.13.30", JobID)
                End Try
            End If
            If Version < New Version(1, 14, 4) And V >= New Version(1, 14, 4) Then
                Try
                    If (Jobs Is Nothing) Then
                        Jobs = JobHelper.LoadJobs
                    End If
                    Dim J As Model.JobDataSet.JobRow = Jobs.Job.FindByJobID(JobID)
                    If J IsNot Nothing Then
                        Select Case J.ExportType
                            Case QBO._Payment
                                ' The column name comes from the resource string DocumentNumber,
                                ' so it follows whatever language the resources are loaded in.
                                Schema.Schema.AddSchemaRow("", 0, False, 54, False, My.Resources.QBO.DocumentNumber, Model.SharedConstants.DataType._String)
                                DoSave = True
                            Case QBO._Vendor_Payment
                                Schema.Schema.AddSchemaRow("", 0, False, 54, False, My.Resources.QBO.DocumentNumber, Model.SharedConstants.DataType._String)
                                DoSave = True
                            Case QBO._Credit_Memo
                                Schema.Schema.AddSchemaRow("", 0, False, 54, False, My.Resources.QBO.DocumentNumber, Model.SharedConstants.DataType._String)
                                DoSave = True
                        End Select
                    End If
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Schema 1.14.4", JobID)
                End Try
            End If
            ' AcceptChanges runs before the write, so the dataset held by the caller no longer
            ' reports these edits as pending changes after the save.
            If DoSave = True Then
                Schema.AcceptChanges()
                FileHelper.SaveSchemaDataSet(JobID, Schema)
            End If
        Else
            ' A version string that does not parse leaves the schema untouched and is only logged
            ' at information level.
            LogHelper.Log("Version parse failed: " & UpgradeFrom, "Upgrade Schema", JobID, TraceEventType.Information)
        End If
    End Sub

    ''' <summary>
    ''' Works directly on the XML file at FilePath, not on a dataset from the caller. There is a
    ''' single step, and it rewrites the file in place.
    ''' </summary>
    Public Shared Sub UpgradeSubmissionKeyPreLoad(JobID As Guid, FilePath As String, UpgradeFrom As String)
        Dim Version As New Version
        If Version.TryParse(UpgradeFrom, Version) Then
            Dim V As Version = My.Application.Info.Version
            If Version < New Version(1, 11, 13) And V >= New Version(1, 11, 13) Then
                Try
                    LogHelper.Log("Upgrading SubmissionKey from " & Version.ToString & " to " & V.ToString, "Upgrade", JobID, TraceEventType.Information)
                    Dim SKDS As New Model.SubmissionKeyDataSet
                    ' With constraints off, rows that would break any constraint of the dataset,
                    ' duplicates included, still load so that they can be cleaned out below.
                    SKDS.EnforceConstraints = False
                    SKDS.SubmissionKey.BeginLoadData()
                    ' IgnoreSchema reads the data against the typed dataset's own tables and skips
                    ' any inline schema in the file.
                    SKDS.ReadXml(FilePath, XmlReadMode.IgnoreSchema)
                    SKDS.SubmissionKey.EndLoadData()
                    SKDS.AcceptChanges()
                    'remove old duplicated submission key rows
                    Dim Keys As New HashSet(Of String)
                    ' Walking from the last row to the first keeps the remaining indexes valid
                    ' after RemoveAt. It also means the last row for each key in file order is the
                    ' one kept. For example, rows with keys A, B, A keep rows 2 and 1 and drop row
                    ' 0.
                    For i As Integer = SKDS.SubmissionKey.Rows.Count - 1 To 0 Step -1
                        If Keys.Contains(SKDS.SubmissionKey(i).SubmissionKey) Then
                            SKDS.SubmissionKey.Rows.RemoveAt(i)
                        Else
                            Keys.Add(SKDS.SubmissionKey(i).SubmissionKey)
                            ' Every kept row has IsEdit cleared, whatever value it had before.
                            SKDS.SubmissionKey(i).IsEdit = False
                        End If
                    Next
                    SKDS.AcceptChanges()
                    ' The cleaned data is written to a temporary file first and then copied over
                    ' the original, so a failure while writing leaves the original file intact.
                    Dim TempFile As String = Path.GetTempFileName
                    SKDS.WriteXml(TempFile, XmlWriteMode.IgnoreSchema)
                    File.Copy(TempFile, FilePath, True)
                    File.Delete(TempFile)
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade SubKey Preload", JobID)
                End Try
            End If
        Else
            LogHelper.Log("Version parse failed: " & UpgradeFrom, "Upgrade SubKey Preload", JobID, TraceEventType.Information)
        End If
    End Sub

    ''' <summary>
    ''' Runs no version test of its own; the version string is passed unchanged to FileHelper for
    ''' each job's folder, and a dataset with no job rows does nothing.
    ''' </summary>
    Public Shared Sub UpgradeJobFolders(Job As Model.JobDataSet, UpgradeFrom As String)
        For Each R As Model.JobDataSet.JobRow In Job.Job.Rows
            FileHelper.UpgradeJobFolder(R.JobID, UpgradeFrom)
        Next
    End Sub

    ''' <summary>
    ''' Edits job rows in the passed dataset only. Unlike the schema, dispatch, image and settings
    ''' upgrades, it neither accepts changes nor saves, so keeping the results is up to the caller.
    ''' Log calls use Guid.Empty because the work spans every job.
    ''' </summary>
    Public Shared Sub UpgradeJob(ByRef Job As Model.JobDataSet, UpgradeFrom As String)
        Dim Version As New Version
        If Version.TryParse(UpgradeFrom, Version) Then
            Dim V As Version = My.Application.Info.Version
            LogHelper.Log("Upgrading Jobs from " & Version.ToString & " to " & V.ToString, "Upgrade", Guid.Empty, TraceEventType.Information)
            If Version < New Version(1, 2) And V >= New Version(1, 2) Then
                Try
                    For Each J As Model.JobDataSet.JobRow In Job.Job.Rows
                        J.RunCount = 0
                    Next
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Job 1.2")
                End Try
            End If
            If Version < New Version(1, 2, 7) And V >= New Version(1, 2, 7) Then
                Try
                    For Each J As Model.JobDataSet.JobRow In Job.Job.Rows
                        If J.IsCreateDateNull Then
                            ' Only a missing create date is filled, with the current local time;
                            ' existing dates are kept, while ExportNulls is switched off for every
                            ' row.
                            J.CreateDate = Now
                        End If
                        J.ExportNulls = False
                    Next
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Job 1.2.7")
                End Try
            End If
            If Version < New Version(1, 3, 13) And V >= New Version(1, 3, 13) Then
                Try
                    For Each J As Model.JobDataSet.JobRow In Job.Job.Rows
                        ' Every job's chain link is reset to the shared NoGuid constant with chain
                        ' group 0, whether or not it was set before.
                        J.ChainToJobID = Model.SharedConstants.NoGuid
                        J.ChainGroup = 0
                    Next
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Job 1.3.13")
                End Try
            End If
            If Version < New Version(1, 7, 2) And V >= New Version(1, 7, 2) Then
                Try
                    For Each J As Model.JobDataSet.JobRow In Job.Job.Rows
                        ' Each of the four path and filter fields is converted only when it is not
                        ' null, since ConvertToCurlyBraces would throw on a null string.
                        With J
                            If Not .IsExportPathNull Then
                                .ExportPath = ConvertToCurlyBraces(.ExportPath)
                            End If
                            If Not .IsExportFileNull Then
                                .ExportFile = ConvertToCurlyBraces(.ExportFile)
                            End If
                            If Not .IsAttachmentBasePathNull Then
                                .AttachmentBasePath = ConvertToCurlyBraces(.AttachmentBasePath)
                            End If
                            If Not .IsFilterNull Then
                                .Filter = ConvertToCurlyBraces(.Filter)
                            End If
                        End With
                    Next
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Job 1.7.2")
                End Try
            End If
            If Version < New Version(1, 10, 12) And V >= New Version(1, 10, 12) Then
                Try
                    For Each J As Model.JobDataSet.JobRow In Job.Job.Rows
                        With J
                            If Not .IsScheduleStartNull Then
                                Dim D As DateTime = .ScheduleStart
                                ' Keeps only the time of day by moving it onto the fixed day
                                ' 2000-01-01 with an unspecified kind. A schedule start at
                                ' 14:30:05 on any day becomes 14:30:05 on that fixed day, and
                                ' milliseconds are dropped.
                                Dim dateOnly As New DateTime(2000, 1, 1, D.Hour, D.Minute, D.Second, DateTimeKind.Unspecified)
                                .ScheduleStart = dateOnly
                            End If
                            If Not .IsScheduleStopNull Then
                                Dim D As DateTime = .ScheduleStop
                                Dim dateOnly As New DateTime(2000, 1, 1, D.Hour, D.Minute, D.Second, DateTimeKind.Unspecified)
                                .ScheduleStop = dateOnly
                            End If
                        End With
                    Next
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Job 1.10.12")
                End Try
            End If
            If Version < New Version(1, 11, 12) And V >= New Version(1, 11, 12) Then
                Try
                    For Each J As Model.JobDataSet.JobRow In Job.Job.Rows
                        ' Only dispatch jobs receive the empty move path and the text file type;
                        ' other job types are not touched.
                        If J.JobType = Model.SharedConstants.JobType._Dispatch Then
                            J.MoveDispatchPath = ""
                            J.MoveDispatchFileType = Model.SharedConstants.FileType._Text
                        End If
                    Next
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Job 1.11.12")
                End Try
            End If
            If Version < New Version(1, 11, 15) And V >= New Version(1, 11, 15) Then
                Try
                    For Each J As Model.JobDataSet.JobRow In Job.Job.Rows
                        With J
                            ' Maps the stored flat flag onto DetailProcessType: true gives _Flat,
                            ' false gives _Hierarchical, and a null flag leaves the process type
                            ' as it was.
                            If Not .IsMakeDataFlatNull Then
                                If .MakeDataFlat Then
                                    .DetailProcessType = DetailProcessType._Flat
                                Else
                                    .DetailProcessType = DetailProcessType._Hierarchical
                                End If
                            End If
                        End With
                    Next
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Job 1.11.15")
                End Try
            End If
            If Version < New Version(1, 11, 18) And V >= New Version(1, 11, 18) Then
                Try
                    For Each J As Model.JobDataSet.JobRow In Job.Job.Rows
                        ' SalesforceSandbox is cleared on every job, while the sync status list,
                        ' day count and text-message fields are set only for dispatch jobs.
                        J.SalesforceSandbox = False
                        If J.JobType = Model.SharedConstants.JobType._Dispatch Then
                            J.SyncDispatchStatus = "1,2,3,4,5"
                            J.SyncDispatchDays = 10
                            J.SMSProviderID = 0
                            J.SMSNumber = ""
                            J.SMSMessage = ""
                        End If
                    Next
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Job 1.11.18")
                End Try
            End If
            If Version < New Version(1, 11, 27) And V >= New Version(1, 11, 27) Then
                Try
                    For Each J As Model.JobDataSet.JobRow In Job.Job.Rows
                        ' Every job is switched to encryption, whatever its type.
                        J.UseEncryption = True
                    Next
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Job 1.11.27")
                End Try
            End If
            If Version < New Version(1, 12, 2) And V >= New Version(1, 12, 2) Then
                Try
                    For Each J As Model.JobDataSet.JobRow In Job.Job.Rows
                        If J.JobType = Model.SharedConstants.JobType._Export Then
                            J.ExportOnce = False
                        End If
                    Next
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Job 1.12.2")
                End Try
            End If
            If Version < New Version(1, 12, 9) And V >= New Version(1, 12, 9) Then
                Try
                    For Each J As Model.JobDataSet.JobRow In Job.Job.Rows
                        If J.JobType = Model.SharedConstants.JobType._Export Then
                            ' Overwrites any existing SQLStatement with the default field list for
                            ' the matching export type; export jobs of other types keep theirs.
                            Select Case J.ExportType
                                Case InQB._Customer
                                    J.SQLStatement = InQB.DefaultCustomerFields
                                Case InQB._Item_Inventory
                                    J.SQLStatement = InQB.DefaultItemFields
                                Case InQB._Vendor
                                    J.SQLStatement = InQB.DefaultVendorFields
                                Case InQB._Employee
                                    J.SQLStatement = InQB.DefaultEmployeeFields
                                Case InQB._ShipTo
                                    J.SQLStatement = InQB.DefaultShipToFields
                            End Select
                        End If
                    Next
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Job 1.12.9")
                End Try
            End If
            If Version < New Version(1, 12, 14) And V >= New Version(1, 12, 14) Then
                Try
                    For Each J As Model.JobDataSet.JobRow In Job.Job.Rows
                        ' Account names are derived from the stored user name only for
                        ' data-capture and dispatch jobs; ErrorCount is reset for every job.
                        Select Case J.JobType
                            Case Model.SharedConstants.JobType._DataCapture, Model.SharedConstants.JobType._Dispatch
                                J.AccountName = DFParser.GetAccountFromRecordIdOrWebserviceId(J.UserName)
                            Case Else
                        End Select
                        J.ErrorCount = 0
                    Next
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Job 1.12.14")
                End Try
            End If
            If Version < New Version(1, 12, 27) And V >= New Version(1, 12, 27) Then
                Try
                    For Each J As Model.JobDataSet.JobRow In Job.Job.Rows
                        Select Case J.JobType
                            Case Model.SharedConstants.JobType._DataCapture
                                J.ConvertGridToTable = False
                            Case Else
                        End Select
                    Next
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Job 1.12.27")
                End Try
            End If
            If Version < New Version(1, 13, 1) And V >= New Version(1, 13, 1) Then
                Try
                    For Each J As Model.JobDataSet.JobRow In Job.Job.Rows
                        Select Case J.JobType
                            Case Model.SharedConstants.JobType._DataCapture
                                J.ExpandSingleRepeats = False
                            Case Else
                        End Select
                    Next
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Job 1.13.1")
                End Try
            End If
            If Version < New Version(1, 13, 13) And V >= New Version(1, 13, 13) Then
                Try
                    For Each J As Model.JobDataSet.JobRow In Job.Job.Rows
                        ' The first three cases replace SQLStatement with a fixed comma-separated
                        ' field list. Every listed export type has DatabaseServer cleared, and
                        ' types not listed keep both fields.
                        Select Case J.ExportType
                            Case QBO._Customer
                                J.SQLStatement = "Id,DisplayName,TaxCode,Taxable,TaxRate,BillAddress1,BillAddress2,BillAddress3,BillAddress4,BillCity,BillState,BillPostalCode,BillCountry"
                                J.DatabaseServer = ""
                            Case QBO._Item_Service
                                J.SQLStatement = "Id,Name,Type,Taxable,Price"
                                J.DatabaseServer = ""
                            Case QBO._Employee
                                J.SQLStatement = "Id,DisplayName,BillAddress1,BillAddress2,BillAddress3,BillAddress4,BillCity,BillState,BillPostalCode,BillCountry"
                                J.DatabaseServer = ""
                            Case InQB._Customer, InQB._Item_Inventory, InQB._Vendor, InQB._Employee, InQB._ShipTo
                                J.DatabaseServer = ""
                            Case InURL._Customer, InURL._Vendor
                                J.DatabaseServer = ""
                            Case InQB._Invoice, InQB._Item_NonInventory, InQB._Purchase, InQB._Sales_Receipt, InQB._Bill, InQB._Purchase_Order
                                J.DatabaseServer = ""
                            Case InFlow._Main, InFlow._TimeSheet
                                J.DatabaseServer = ""
                            Case Else
                        End Select
                    Next
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Job 1.13.13")
                End Try
            End If
            If Version < New Version(1, 13, 19) And V >= New Version(1, 13, 19) Then
                Try
                    For Each J As Model.JobDataSet.JobRow In Job.Job.Rows
                        J.TextBytes = 0
                        J.AttachmentBytes = 0
                    Next
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Job 1.13.19")
                End Try
            End If
            If Version < New Version(1, 13, 44) And V >= New Version(1, 13, 44) Then
                Try
                    For Each J As Model.JobDataSet.JobRow In Job.Job.Rows
                        Select Case J.JobType
                            Case Model.SharedConstants.JobType._DataCapture
                                J.OverwriteAttachments = True
                            Case Else
                        End Select
                    Next
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Job 1.13.44")
                End Try
            End If
            If Version < New Version(1, 13, 53) And V >= New Version(1, 13, 53) Then
                Try
                    For Each J As Model.JobDataSet.JobRow In Job.Job.Rows
                        Select Case J.JobType
                            Case Model.SharedConstants.JobType._DataCapture
                                J.DownloadBackground = True
                            Case Else
                        End Select
                    Next
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Job 1.13.52")
                End Try
            End If
            If Version < New Version(1, 14, 8) And V >= New Version(1, 14, 8) Then
                Try
                    For Each J As Model.JobDataSet.JobRow In Job.Job.Rows
                        Select Case J.ExportType
                            ' IncludeInactive is filled only where it is null for the listed
                            ' export types, so a value already chosen is kept.
                            Case InQB._Customer, InQB._Vendor, InQB._ShipTo, InQB._Employee, MySQL._Main, PostgreSQL._Main, InQB._Item_Service, InQB._Item_Inventory, InQB._Item_NonInventory, QBO._Item_Inventory, QBO._Item_NonInventory, QBO._Item_Service, QBO._Customer, QBO._Vendor, QBO._Employee
                                If J.IsIncludeInactiveNull Then
                                    J.IncludeInactive = False
                                End If
                            Case Else
                        End Select
                        ' This second Select runs for every job independently of the first, so a
                        ' dispatch job also receives the three SyncDispatch flags.
                        Select Case J.JobType
                            Case Model.SharedConstants.JobType._Dispatch
                                J.SyncDispatchAllItems = False
                                J.SyncDispatchIncludeFormParams = False
                                J.SyncDispatchDetectActionChanges = False
                            Case Else
                        End Select
                    Next
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Job 1.14.8")
                End Try
            End If
            ' From here on, the steps test only the running version, so they run on every upgrade
            ' once that version is reached. Each one fills only null fields, so running it again
            ' leaves values already set untouched.
            If V >= New Version(1, 14, 51) Then
                Try
                    For Each J As Model.JobDataSet.JobRow In Job.Job.Rows
                        If J.IsSyncEditsNull Then
                            J.SyncEdits = False
                        End If
                        If J.IsSyncDeletesNull Then
                            J.SyncDeletes = False
                        End If
                    Next
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Job 1.14.51")
                End Try
            End If
            If V >= New Version(1, 14, 52) Then
                Try
                    For Each J As Model.JobDataSet.JobRow In Job.Job.Rows
                        If J.IsGetDeletesNull Then
                            J.GetDeletes = False
                        End If
                    Next
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Job 1.14.52")
                End Try
            End If
            If V >= New Version(1, 15, 1) Then
                Try
                    For Each J As Model.JobDataSet.JobRow In Job.Job.Rows
                        If J.IsRemoveFromServerOnExportNull Then
                            J.RemoveFromServerOnExport = False
                        End If
                    Next
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Job 1.15.1")
                End Try
            End If
            If V >= New Version(1, 15, 23) Then
                Try
                    For Each J As Model.JobDataSet.JobRow In Job.Job.Rows
                        If J.IsReportTemplateKeyNull Then
                            J.ReportTemplateKey = ""
                        End If
                    Next
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Job 1.15.23")
                End Try
            End If

        Else
            LogHelper.Log("Version parse failed: " & UpgradeFrom, "Upgrade Job", Guid.Empty, TraceEventType.Information)
        End If
    End Sub

    ''' <summary>
    ''' The dataset is edited in place and saved here when the step succeeds; unlike UpgradeSchema,
    ''' the parameter is not ByRef.
    ''' </summary>
    Public Shared Sub UpgradeDispatch(Dispatch As Model.DispatchDataSet, UpgradeFrom As String, JobID As Guid)
        Dim Version As New Version
        If Version.TryParse(UpgradeFrom, Version) Then
            Dim V As Version = My.Application.Info.Version
            Dim DoSave As Boolean = False
            LogHelper.Log("Upgrading Dispatch from " & Version.ToString & " to " & V.ToString, "Upgrade", JobID, TraceEventType.Information)
            If Version < New Version(1, 12, 11) And V >= New Version(1, 12, 11) Then
                Try
                    For Each D As Model.DispatchDataSet.DispatchRow In Dispatch.Dispatch
                        ' Every dispatch row's action status is cleared to an empty string,
                        ' whatever it held.
                        D.DispatchActionStatus = ""
                    Next
                    DoSave = True
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Dispatch 1.12.11", JobID)
                End Try
            End If
            If DoSave Then
                Dispatch.AcceptChanges()
                FileHelper.SaveDispatchDataSet(JobID, Dispatch)
            End If
        Else
            LogHelper.Log("Version parse failed: " & UpgradeFrom, "Upgrade Dispatch", JobID, TraceEventType.Information)
        End If
    End Sub

    ''' <summary>
    ''' Converts bracket references in image keys and export paths to curly braces, then accepts and
    ''' saves the image dataset when the step completed.
    ''' </summary>
    Public Shared Sub UpgradeImage(ByRef Image As Model.ImageDataSet, UpgradeFrom As String, JobID As Guid)
        Dim Version As New Version
        If Version.TryParse(UpgradeFrom, Version) Then
            Dim V As Version = My.Application.Info.Version
            Dim DoSave As Boolean = False
            LogHelper.Log("Upgrading Image from " & Version.ToString & " to " & V.ToString, "Upgrade", JobID, TraceEventType.Information)
            If Version < New Version(1, 7, 2) And V >= New Version(1, 7, 2) Then
                Try
                    For Each I As Model.ImageDataSet.ImageRow In Image.Image
                        With I
                            If Not .IsImageKeyNull Then
                                .ImageKey = ConvertToCurlyBraces(.ImageKey)
                            End If
                            If Not .IsExportPathNull Then
                                .ExportPath = ConvertToCurlyBraces(.ExportPath)
                            End If
                        End With
                    Next
                    DoSave = True
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Image 1.7.2", JobID)
                End Try
            End If
            If DoSave Then
                Image.AcceptChanges()
                FileHelper.SaveImageDataSet(JobID, Image)
            End If
        Else
            LogHelper.Log("Version parse failed: " & UpgradeFrom, "Upgrade Image", JobID, TraceEventType.Information)
        End If
    End Sub

    ''' <summary>
    ''' Every step works on row 0 of the settings table, so the dataset is expected to hold that
    ''' row. If it is missing, each step throws, logs its error and leaves DoSave unchanged. Most
    ''' steps assign fixed defaults without looking at the current values.
    ''' </summary>
    Public Shared Sub UpgradeSettings(ByRef Settings As Model.SettingsDataSet, UpgradeFrom As String)
        Dim Version As New Version
        If Version.TryParse(UpgradeFrom, Version) Then
            Dim V As Version = My.Application.Info.Version
            Dim DoSave As Boolean = False
            LogHelper.Log("Upgrading Settings from " & Version.ToString & " to " & V.ToString, "Upgrade", Guid.Empty, TraceEventType.Information)
            If Version < New Version(1, 11, 1) And V >= New Version(1, 11, 1) Then
                Try
                    ' Applies starting values for a group of fields, clearing the stored tokens
                    ' and setting their expiry dates to Date.MinValue.
                    With Settings.Settings(0)
                        .Debug = False
                        .SerialNumber = ""
                        .UnicodeMode = True
                        .Language = "en"
                        .QBOToken = ""
                        .QBOTokenSecret = ""
                        .QBOCompany = ""
                        .QBOExpire = Date.MinValue
                        .DropBoxToken = ""
                        .DropBoxSecret = ""
                        .BoxToken = ""
                        .BoxTokenExpires = Date.MinValue
                        .BoxRefreshToken = ""
                        .GoogleToken = ""
                        .GoogleRefreshToken = ""
                        .GoogleTokenIssued = Date.MinValue
                        .GoogleTokenExpiresInSeconds = 0
                        .EvernoteConnected = False
                        .ArchiveFolder = ""
                    End With
                    DoSave = True
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Settings 1.11.1")
                End Try
            End If
            If Version < New Version(1, 11, 4) And V >= New Version(1, 11, 4) Then
                Try
                    With Settings.Settings(0)
                        .AccountCode = ""
                        .AccountEmail = ""
                        .AccountPassword = ""
                    End With
                    DoSave = True
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Settings 1.11.4")
                End Try
            End If
            If Version < New Version(1, 11, 8) And V >= New Version(1, 11, 8) Then
                Try
                    ' Encrypts each non-empty stored token once, and empty values stay empty.
                    ' Running this again would encrypt already encrypted text, so the version
                    ' guard is what keeps it to a single pass.
                    Dim E As New Utilities.Encryption
                    With Settings.Settings(0)
                        If .QBOToken <> "" Then
                            .QBOToken = E.Encrypt(.QBOToken)
                        End If
                        If .DropBoxToken <> "" Then
                            .DropBoxToken = E.Encrypt(.DropBoxToken)
                        End If
                        If .BoxToken <> "" Then
                            .BoxToken = E.Encrypt(.BoxToken)
                        End If
                        If .BoxRefreshToken <> "" Then
                            .BoxRefreshToken = E.Encrypt(.BoxRefreshToken)
                        End If
                        If .GoogleToken <> "" Then
                            .GoogleToken = E.Encrypt(.GoogleToken)
                        End If
                        If .GoogleRefreshToken <> "" Then
                            .GoogleRefreshToken = E.Encrypt(.GoogleRefreshToken)
                        End If
                    End With
                    DoSave = True
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Settings 1.11.8")
                End Try
            End If
            If Version < New Version(1, 11, 12) And V >= New Version(1, 11, 12) Then
                Try
                    With Settings.Settings(0)
                        ' Default column type names for each database engine the settings cover.
                        ' They are written over whatever was stored, along with the proxy, timeout
                        ' and service address defaults.
                        .SqlBit = "bit"
                        .SqlInt = "int"
                        .SqlFloat = "float"
                        .SqlDate = "datetime"
                        .SqlText = "nvarchar(1000)"
                        .SqlLongText = "nvarchar(max)"
                        .Sql2000LongText = "ntext"
                        .SqlBin = "varbinary(max)"
                        .Sql2000Bin = "image"
                        .AccessBit = "bit"
                        .AccessInt = "int"
                        .AccessFloat = "float"
                        .AccessDate = "datetime"
                        .AccessText = "varchar(255)"
                        .AccessLongText = "text"
                        .AccessBin = "image"
                        .OracleBit = "VARCHAR2(10)"
                        .OracleInt = "INT"
                        .OracleFloat = "FLOAT"
                        .OracleDate = "DATE"
                        .OracleText = "NVARCHAR2(1000)"
                        .OracleLongText = "NCLOB"
                        .OracleBin = "BLOB"
                        .MySqlBit = "BIT"
                        .MySqlInt = "INT"
                        .MySqlFloat = "FLOAT"
                        .MySqlDate = "DATETIME"
                        .MySqlText = "VARCHAR(1000)"
                        .MySqlLongText = "TEXT"
                        .MySqlBin = "MEDIUMBLOB"
                        .AseBit = "bit"
                        .AseInt = "int"
                        .AseFloat = "float"
                        .AseDate = "datetime"
                        .AseText = "univarchar(1000)"
                        .AseLongText = "univarchar(1000)"
                        .ProxyExpect100Continue = True
                        .ProxyAddress = ""
                        .ProxyPort = 0
                        .ProxyUser = ""
                        .ProxyPassword = ""
                        .TimeServer = "time.nist.gov"
                        .BackEndTimeOutMinutes = 10
                        .FrontEndTimeOutMinutes = 2
                        .ClearUnsetValues = True
                        .ParseLogFiles = 5
                        .FrontEndUrl = "https://wss.service.example/wss"
                        .BackEndUrl = "https://wssbe.service.example/wss"
                    End With
                    DoSave = True
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Settings 1.11.12")
                End Try
            End If
            If Version < New Version(1, 11, 14) And V >= New Version(1, 11, 14) Then
                Try
                    With Settings.Settings(0)
                        .AttachSingleUnique = True
                        .ArchiveDefault = True
                    End With
                    DoSave = True
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Settings 1.11.14")
                End Try
            End If
            If Version < New Version(1, 11, 18) And V >= New Version(1, 11, 18) Then
                Try
                    With Settings.Settings(0)
                        .ClickatellUser = ""
                        .ClickatellPassword = ""
                        .ClickatellApiId = ""
                        .ClickatellFrom = ""
                        .ClickatellConcat = 3
                    End With
                    DoSave = True
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Settings 1.11.18")
                End Try
            End If
            If Version < New Version(1, 11, 19) And V >= New Version(1, 11, 19) Then
                Try
                    With Settings.Settings(0)
                        .EmailNotification = False
                    End With
                    DoSave = True
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Settings 1.11.19")
                End Try
            End If
            If Version < New Version(1, 11, 20) And V >= New Version(1, 11, 20) Then
                Try
                    With Settings.Settings(0)
                        .SalesforceUser = ""
                        .SalesforcePassword = ""
                        .SalesforceSandbox = False
                    End With
                    DoSave = True
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Settings 1.11.20")
                End Try
            End If
            If Version < New Version(1, 11, 24) And V >= New Version(1, 11, 24) Then
                Try
                    With Settings.Settings(0)
                        .EncryptionKey = ""
                    End With
                    DoSave = True
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Settings 1.11.24")
                End Try
            End If
            If Version < New Version(1, 12, 3) And V >= New Version(1, 12, 3) Then
                Try
                    Dim S As Model.SettingsDataSet.SettingsRow = Settings.Settings(0)
                    ' Only a null email password is replaced with an empty string; an existing
                    ' password is kept.
                    If S.IsEmailPasswordNull Then
                        S.EmailPassword = ""
                    End If
                    DoSave = True
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Settings 1.12.3")
                End Try
            End If
            If Version < New Version(1, 12, 5) And V >= New Version(1, 12, 5) Then
                Try
                    With Settings.Settings(0)
                        .MaxNodesHighlight = 200
                    End With
                    DoSave = True
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Settings 1.12.3")
                End Try
            End If
            If Version < New Version(1, 12, 14) And V >= New Version(1, 12, 14) Then
                Try
                    With Settings.Settings(0)
                        .DispatchUseLocalTime = False
                        .SubmissionUseLocalTime = False
                        .DateFormat = ""
                        .TimeFormat = ""
                        .DateTimeFormat = ""
                    End With
                    DoSave = True
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Settings 1.12.14")
                End Try
            End If
            If Version < New Version(1, 12, 16) And V >= New Version(1, 12, 16) Then
                Try
                    With Settings.Settings(0)
                        .UpdateDate = Now
                    End With
                    DoSave = True
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Settings 1.12.16")
                End Try
            End If
            If Version < New Version(1, 12, 20) And V >= New Version(1, 12, 20) Then
                Try
                    With Settings.Settings(0)
                        .LogDaysToKeep = 0
                        .ArchiveDaysToKeep = 0
                    End With
                    DoSave = True
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Settings 1.12.20")
                End Try
            End If
            If Version < New Version(1, 13, 11) And V >= New Version(1, 13, 11) Then
                Try
                    With Settings.Settings(0)
                        .UseExcelStyleCalcs = False
                    End With
                    DoSave = True
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Settings 1.13.11")
                End Try
            End If
            If Version < New Version(1, 13, 12) And V >= New Version(1, 13, 12) Then
                Try
                    With Settings.Settings(0)
                        .NetworkfleetToken = ""
                        .NetworkfleetRefreshToken = ""
                        .NetworkfleetTokenExpiresUtc = DateTime.MinValue
                        .NetworkfleetUsername = ""
                        .NetworkfleetPassword = ""
                    End With
                    DoSave = True
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Settings 1.13.12")
                End Try
            End If
            If Version < New Version(1, 13, 15) And V >= New Version(1, 13, 15) Then
                Try
                    With Settings.Settings(0)
                        .SftpHost = ""
                        .SftpPort = 22
                        .SftpUsername = ""
                        .SftpPassword = ""
                    End With
                    DoSave = True
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Settings 1.13.15")
                End Try
            End If
            If Version < New Version(1, 13, 33) And V >= New Version(1, 13, 33) Then
                Try
                    With Settings.Settings(0)
                        .OffsetSeconds = 0
                    End With
                    DoSave = True
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Settings 1.13.33")
                End Try
            End If
            If Version < New Version(1, 13, 37) And V >= New Version(1, 13, 37) Then
                Try
                    With Settings.Settings(0)
                        .FleetmaticsUsername = ""
                        .FleetmaticsPassword = ""
                    End With
                    DoSave = True
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Settings 1.13.37")
                End Try
            End If
            If Version < New Version(1, 13, 40) And V >= New Version(1, 13, 40) Then
                Try
                    With Settings.Settings(0)
                        .OLEDBVersion = 12
                    End With
                    DoSave = True
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Settings 1.13.40")
                End Try
            End If
            If Version < New Version(1, 13, 42) And V >= New Version(1, 13, 42) Then
                Try
                    With Settings.Settings(0)
                        .SharepointPassword = ""
                        .SharepointUploadType = "ExecuteQuery"
                    End With
                    DoSave = True
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Settings 1.13.42")
                End Try
            End If
            If Version < New Version(1, 13, 44) And V >= New Version(1, 13, 44) Then
                Try
                    With Settings.Settings(0)
                        .SharepointAuthorizationType = 0
                        .SharepointSiteUrl = ""
                    End With
                    DoSave = True
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Settings 1.13.44")
                End Try
            End If
            If Version < New Version(1, 13, 45) And V >= New Version(1, 13, 45) Then
                Try
                    With Settings.Settings(0)
                        ' Derives the new process type from the older flag: task-scheduler use
                        ' gives 1, otherwise 0.
                        If .UseTaskScheduler Then
                            .BackgroundProcessType = 1
                        Else
                            .BackgroundProcessType = 0
                        End If
                        .UIScheduleAccount = ""
                    End With
                    DoSave = True
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Settings 1.13.45")
                End Try
            End If
            If Version < New Version(1, 13, 47) And V >= New Version(1, 13, 47) Then
                Try
                    With Settings.Settings(0)
                        ' Unlike most steps, this one asks for a save only when the password was
                        ' null, so a settings file that already has it is not rewritten by this
                        ' step alone.
                        If .IsFleetmaticsPasswordNull Then
                            .FleetmaticsUsername = ""
                            .FleetmaticsPassword = ""
                            DoSave = True
                        End If
                    End With
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Settings 1.13.47")
                End Try
            End If
            If Version < New Version(1, 13, 53) And V >= New Version(1, 13, 53) Then
                Try
                    With Settings.Settings(0)
                        .BackgroundDownload = True
                        DoSave = True
                    End With
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Settings 1.13.53")
                End Try
            End If
            If Version < New Version(1, 13, 55) And V >= New Version(1, 13, 55) Then
                Try
                    With Settings.Settings(0)
                        Dim ApplicationData As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
                        ' The monitor folder sits beside the all-users application data folder
                        ' rather than inside it. For example, a data folder of C:\Data\A\B\1.0
                        ' gives C:\Data\A\B\JobMonitor.
                        .JobMonitorFolder = System.IO.Path.Combine(System.IO.Directory.GetParent(ApplicationData).FullName, "JobMonitor")
                        .UniqueFileNameTries = 10
                        .CalculatedDateFormat = "MM/dd/yyyy"
                        DoSave = True
                    End With
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Settings 1.13.55")
                End Try
            End If
            If Version < New Version(1, 14, 23) And V >= New Version(1, 14, 23) Then
                Try
                    With Settings.Settings(0)
                        .MaxLookupDeleteAttempts = 25
                        DoSave = True
                    End With
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Settings 1.14.23")
                End Try
            End If
            If Version < New Version(1, 14, 42) And V >= New Version(1, 14, 42) Then
                Try
                    Dim S As Model.SettingsDataSet.SettingsRow = Settings.Settings(0)
                    S.HL7Monitor = ""
                    S.HL7MoveTo = ""
                    S.HL7FileSystemType = 0

                    DoSave = True
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Settings 1.14.42")
                End Try
            End If
            If Version < New Version(1, 15, 0) And V >= New Version(1, 15, 0) Then
                Try
                    Dim S As Model.SettingsDataSet.SettingsRow = Settings.Settings(0)
                    S.QBORefreshToken = ""

                    DoSave = True
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Settings 1.15.0")
                End Try
            End If
            If Version < New Version(1, 16, 12) And V >= New Version(1, 16, 12) Then
                Try
                    With Settings.Settings(0)
                        .SqlCmdTimeoutSeconds = 30
                        DoSave = True
                    End With
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Settings 1.16.12")
                End Try
            End If
            If Version < New Version(1, 17, 0) And V >= New Version(1, 17, 0) Then
                Try
                    Dim S As Model.SettingsDataSet.SettingsRow = Settings.Settings(0)
                    S.LanraZoUsername = ""
                    S.LanraZoPassword = ""
                    S.LanraZoSiteUrl = ""

                    DoSave = True
                Catch ex As Exception
                    LogHelper.Log(ex, "Upgrade Settings 1.17.0")
                End Try
            End If
            ' Steps set DoSave independently, so the dataset is accepted and written once here
            ' even if only one of them changed anything.
            If DoSave Then
                Settings.AcceptChanges()
                FileHelper.SaveSettingsDataSet(Settings)
            End If
        Else
            ' Nothing is passed where a Guid is expected, which Visual Basic turns into
            ' Guid.Empty, as in the other settings log calls.
            LogHelper.Log("Version parse failed: " & UpgradeFrom, "Upgrade Settings", Nothing, TraceEventType.Information)
        End If
    End Sub

    ''' <summary>
    ''' Replaces every [ with { and every ] with } independently, so "[Name].txt" becomes
    ''' "{Name}.txt" and an unmatched "a]b" becomes "a}b". A null input throws, which is why every
    ''' caller checks for null first.
    ''' </summary>
    Private Shared Function ConvertToCurlyBraces(Input As String) As String
        Return Input.Replace("[", "{").Replace("]", "}")
    End Function

#End Region

#Region "Version 1.9.2 Objects"

    ''' <summary>
    ''' Groups the template parser used by the 1.10.0 schema step with the response tree types
    ''' declared next to it.
    ''' </summary>
    Public Class Version192

        ''' <summary>
        ''' Reads the first Data element of the outer payload, whose inner text is itself XML.
        ''' Elements after "data" supply repeat counts; "bind" elements after "itext" supply keys,
        ''' types and nesting depth. Each bind becomes a response with a fixed value chosen by its
        ''' type, or opens a group when its key has a recorded repeat count. The finished tree is
        ''' returned with extra fixed responses added at the top level. If there is no Data element,
        ''' an empty Submission is returned.
        ''' </summary>
        Public Shared Function GetSubmissionFromFormTemplate(Payload As String, ID As Guid) As Submission
            Dim Sub1 As New Submission

            Dim DataDoc As New XmlDocument
            ' LoadXml throws on a payload that is not well-formed XML; the exception is not caught
            ' here and reaches the caller's Try.
            DataDoc.LoadXml(Payload)
            Dim Elements As XmlNodeList = DataDoc.GetElementsByTagName("Data")
            If Elements.Count > 0 Then
                Dim ReaderSettings As New XmlReaderSettings()
                ' Fragment conformance lets the inner text hold several top-level elements instead
                ' of requiring a single root.
                ReaderSettings.ConformanceLevel = ConformanceLevel.Fragment

                Dim Payload2 As String = Elements.Item(0).InnerText
                ' 0 before any "data" element, 1 while reading the data part, and 2 from the first
                ' "itext" element onward. Once set to 2, the reader never switches back to 1.
                Dim Section As Integer = 0
                Dim LastTag As String = ""
                ' Maps an element name to its repeat count; only counts above 1 are stored, so
                ' groups that do not repeat are never opened.
                Dim RepeatCounts As New Dictionary(Of String, Integer)
                Dim GroupNames As New List(Of String)
                ' Holds the nodeset depth of the previous bind, so a shallower bind can tell how
                ' many groups to close.
                Dim StartGroupLevel As Integer = 0

                Using Reader As XmlReader = XmlReader.Create(New StringReader(Payload2), ReaderSettings)

                    While Reader.Read()
                        If Reader.NodeType = XmlNodeType.Element And Reader.Name = "data" Then
                            Section = 1
                        End If
                        If Reader.NodeType = XmlNodeType.Element And Reader.Name = "itext" Then
                            Section = 2
                        End If
                        If Section = 1 Then
                            If Reader.NodeType = XmlNodeType.Element And Reader.Name = "repeat_count" Then
                                ' ReadElementContentAsInt also moves the reader past the whole
                                ' element, so the element test just below sees whatever node
                                ' follows repeat_count.
                                Dim RepeatCount As Integer = Reader.ReadElementContentAsInt
                                If RepeatCount > 1 Then
                                    ' The count is filed under the element name seen just before
                                    ' repeat_count. A second count for the same name makes Add
                                    ' throw, and that aborts the whole parse.
                                    RepeatCounts.Add(LastTag, RepeatCount)
                                End If
                            End If
                            If Reader.NodeType = XmlNodeType.Element Then
                                ' Every element in the data section updates LastTag, so it always
                                ' holds the most recent element name.
                                LastTag = Reader.Name
                            End If
                        End If
                        If Section = 2 Then
                            If Reader.NodeType = XmlNodeType.Element And Reader.Name = "bind" Then
                                Dim isImage As Boolean = False
                                Dim isAttachment As Boolean = False
                                Dim ValueFromTemplate As String = ""
                                Dim s As String = Reader.GetAttribute("nodeset")
                                ' The key is the last path segment, and the segment count is the
                                ' depth. For example, "/data/grp/qty" splits into "", "data",
                                ' "grp" and "qty", giving key "qty" and depth 4.
                                Dim nodeset() As String = s.Split("/")
                                Dim key As String = ""
                                If nodeset IsNot Nothing Then
                                    key = nodeset(nodeset.Count - 1)
                                End If
                                Dim Type As String = Reader.GetAttribute("type")
                                Dim DataType As String = ""
                                Dim displayPageBreakWA As String = Reader.GetAttribute("displayPageBreakWA")
                                Dim preload As String = Reader.GetAttribute("jr:preload")
                                Dim [readonly] As String = Reader.GetAttribute("readonly")
                                Dim category As String = Reader.GetAttribute("category")
                                ' Carried into each response's IsReadOnly flag; it is set by
                                ' certain types, by preload, readonly or category attributes, and
                                ' by the recordid key.
                                Dim IncludeResponse As Boolean = False
                                If Type IsNot Nothing Then
                                    ' Each type gets a fixed value and data type name. Types that
                                    ' leave the value empty, such as approval, pageBreak and
                                    ' table, produce no response further down unless their key
                                    ' opens a group.
                                    Select Case Type
                                        Case "string", "label", "action"
                                            ValueFromTemplate = "abc123"
                                            DataType = "STRING"
                                        Case "approval", "pageBreak"
                                            ValueFromTemplate = ""
                                            IncludeResponse = True
                                        Case "int", "counter"
                                            ValueFromTemplate = "10"
                                            DataType = "INTEGER"
                                        Case "decimal"
                                            ValueFromTemplate = "10.01"
                                            DataType = "DECIMAL"
                                        Case "boolean"
                                            ValueFromTemplate = "1"
                                            DataType = "INTEGER"
                                        Case "date"
                                            ValueFromTemplate = "2000-01-01"
                                            DataType = "JAVA_ROSA_DATE"
                                        Case "time"
                                            ValueFromTemplate = "12:00:00.000"
                                            DataType = "JAVA_ROSA_TIME"
                                        Case "dateTime"
                                            ValueFromTemplate = "2000-01-01T12:00:00.000"
                                            DataType = "JAVA_ROSA_DATETIME"
                                        Case "geopoint"
                                            ' For geopoint, isImage is what triggers the four
                                            ' extra coordinate responses added below.
                                            isImage = True
                                            ValueFromTemplate = "10.01 10.01 10.01 10.01"
                                            DataType = "GEOPOINT"
                                        Case "binary"
                                            IncludeResponse = True
                                            isAttachment = True
                                            ValueFromTemplate = "http://forms.service.example/imageViewer?blogKey=abc123&blobName=abc123.jpg"
                                            DataType = "PICTURE"
                                        Case "table"
                                        Case "emailreport"
                                            ValueFromTemplate = "me@me.com$$abc123"
                                            DataType = "STRING"
                                        Case Else
                                            ValueFromTemplate = "abc123"
                                            DataType = "STRING"
                                    End Select
                                Else
                                    ' A bind with no type attribute is given a string value.
                                    ValueFromTemplate = "option_1"
                                    DataType = "STRING"
                                End If
                                If preload IsNot Nothing Then
                                    IncludeResponse = True
                                End If
                                If [readonly] IsNot Nothing Then
                                    IncludeResponse = True
                                End If
                                ' Each bind with a category adds its name to GroupNames, so a
                                ' category repeated on several binds adds its three score
                                ' responses once for each bind.
                                If category IsNot Nothing Then
                                    IncludeResponse = True
                                    GroupNames.Add(category)
                                End If
                                ' Keys repeat_count and score-data get an empty value, so no
                                ' response is added for them.
                                If key = "repeat_count" Then
                                    ValueFromTemplate = ""
                                End If
                                If key = "score-data" Then
                                    ValueFromTemplate = ""
                                End If
                                If key = "recordid" Then
                                    IncludeResponse = True
                                    DataType = "STRING"
                                End If
                                If key = "Score" Then
                                    ValueFromTemplate = "10"
                                End If
                                ' Closes one group for each level the path is shallower than the
                                ' previous bind. A bind at depth 5 followed by one at depth 3
                                ' closes two, and a close with no open group does nothing.
                                If StartGroupLevel > nodeset.Count Then
                                    For i As Integer = nodeset.Count To StartGroupLevel - 1
                                        Sub1.EndCurrentGroupResponse(False, True)
                                    Next
                                End If
                                ' A bind whose key has a recorded repeat count opens a group,
                                ' nested in the current one if any, and the following binds fill
                                ' it. No response is added for the group key itself.
                                If RepeatCounts.ContainsKey(key) Then
                                    Sub1.AddGroupResponse(key, RepeatCounts.Item(key))
                                Else
                                    If ValueFromTemplate <> "" Then
                                        Sub1.AddResponse(New Response With {.Key = key, .Value = ValueFromTemplate, .Type = DataType, .IsAttachment = isAttachment, .IsReadOnly = IncludeResponse})
                                        ' A recordid key also adds a read-only Record_Name
                                        ' response to the same group.
                                        If key = "recordid" Then
                                            Sub1.AddResponse(New Response With {.Key = "Record_Name", .Value = "abc123", .IsReadOnly = True})
                                        End If
                                        If isImage Then
                                            ' Each geopoint adds four read-only decimal responses
                                            ' named after its key, such as "loc_Latitude" for key
                                            ' "loc".
                                            Sub1.AddResponse(New Response With {.Key = key & "_Latitude", .Value = "10.01", .Type = "DECIMAL", .IsReadOnly = True})
                                            Sub1.AddResponse(New Response With {.Key = key & "_Longitude", .Value = "10.01", .Type = "DECIMAL", .IsReadOnly = True})
                                            Sub1.AddResponse(New Response With {.Key = key & "_Altitude", .Value = "10.01", .Type = "DECIMAL", .IsReadOnly = True})
                                            Sub1.AddResponse(New Response With {.Key = key & "_Accuracy", .Value = "10.01", .Type = "DECIMAL", .IsReadOnly = True})
                                        End If
                                        If isAttachment Then
                                            ' An attachment adds a read-only file-name response
                                            ' named after its key with the "_FileName" suffix.
                                            Sub1.AddResponse(New Response With {.Key = key & "_FileName", .Value = "abc123.jpg", .Type = "STRING", .IsReadOnly = True})
                                        End If
                                    End If
                                End If
                                ' Set after every bind, including ones that add nothing, so depth
                                ' always compares with the bind just before.
                                StartGroupLevel = nodeset.Count
                            End If
                        End If
                    End While
                End Using
                ' Closes every group still open with FromTemplate set, which adds each group's
                ' repeat copies before the top-level extras below.
                Sub1.EndCurrentGroupResponse(True, True)
                Sub1.RecordID = "abc123"
                Sub1.RequestRecordId = "abc123"

                If GroupNames.Count > 0 Then
                    For Each G As String In GroupNames
                        ' These are added straight to the top-level list, so the score responses
                        ' never sit inside a group.
                        Sub1.Responses.Add(New Response With {.Key = G & "_possible", .Value = "10", .Type = "STRING", .IsReadOnly = True})
                        Sub1.Responses.Add(New Response With {.Key = G & "_score", .Value = "3", .Type = "STRING", .IsReadOnly = True})
                        Sub1.Responses.Add(New Response With {.Key = G & "_percent", .Value = "30.00%", .Type = "STRING", .IsReadOnly = True})
                    Next
                    Sub1.Responses.Add(New Response With {.Key = "Total_possible", .Value = "10", .Type = "STRING", .IsReadOnly = True})
                    Sub1.Responses.Add(New Response With {.Key = "Total_score", .Value = "3", .Type = "STRING", .IsReadOnly = True})
                    Sub1.Responses.Add(New Response With {.Key = "Total_percent", .Value = "30.00%", .Type = "STRING", .IsReadOnly = True})
                End If

                ' Four timing responses are always appended to the top level after any score
                ' responses.
                Sub1.Responses.Add(New Response With {.Key = "timezone", .Value = "-360", .IsReadOnly = True})
                Sub1.Responses.Add(New Response With {.Key = "timezonename", .Value = "abc123", .Type = "STRING", .IsReadOnly = True})
                Sub1.Responses.Add(New Response With {.Key = "Date_Created", .Value = "2000-01-01T12:00:00.000", .IsReadOnly = True})
                Sub1.Responses.Add(New Response With {.Key = "Date_Created_Local", .Value = "2000-01-01T12:00:00.000", .Type = "JAVA_ROSA_DATETIME", .IsReadOnly = True})

                'Special Cases Here
                If Vars.Inst.License.Features.HasFlag(Model.SharedConstants.Features.PDF) Then
                    ' These two responses are added only when the license includes the PDF feature
                    ' flag.
                    Sub1.Responses.Add(New Response("Pdf_Report", "http://wss.service.example/PrintRPHandlerServlet?action=download&taskInfoKey=abc123", True))
                    Sub1.Responses.Add(New Response("Pdf_Report_FileName", "abc123$$10.pdf"))
                End If
            End If

            Return Sub1
        End Function

    End Class

    ''' <summary>
    ''' Builds a tree of responses and nested repeat groups. CurrentGroup marks where AddResponse
    ''' and AddGroupResponse place their items. EndCurrentGroupResponse climbs back up the tree,
    ''' using a name search to find the parent.
    ''' </summary>
    Public Class Submission
        Public RecordID As String
        Public RecordNumber As Integer
        Public RecordKey As String
        Public CreateDate As DateTime
        Public RequestRecordId As String

        Public Responses As New List(Of Response)
        Public GroupResponses As New List(Of GroupResponse)
        ''' <summary>
        ''' Nothing means new items go to the top-level lists; otherwise it is the innermost open
        ''' group.
        ''' </summary>
        Private CurrentGroup As GroupResponse

        Public Sub New()

        End Sub

        Public Sub New(RecordID As String, RecordKey As String)
            Me.RecordID = RecordID
            Me.RecordKey = RecordKey
        End Sub

        Public Overrides Function ToString() As String
            Return RecordID
        End Function

        ''' <summary>
        ''' A repeat count of 1 or less opens no group, so later responses stay in the enclosing
        ''' group. A new group nests inside the open one and becomes current.
        ''' </summary>
        Public Sub AddGroupResponse(Name As String, RepeatCount As Integer)
            If RepeatCount > 1 Then
                Dim G As New GroupResponse(Name, RepeatCount)
                If CurrentGroup Is Nothing Then
                    GroupResponses.Add(G)
                Else
                    CurrentGroup.GroupResponses.Add(G)
                End If
                CurrentGroup = G
            End If
        End Sub

        ''' <summary>
        ''' Routes the response to the open group when there is one, otherwise to the top level.
        ''' </summary>
        Public Sub AddResponse(Response As Response)
            If CurrentGroup Is Nothing Then
                Responses.Add(Response)
            Else
                CurrentGroup.Responses.Add(Response)
            End If
        End Sub

        ''' <summary>
        ''' Moves CurrentGroup up to its parent. With FromTemplate set, it first adds RepeatCount-1
        ''' copies of the closing group beside it, so a count of 3 leaves three entries with the
        ''' same name. Inner groups are closed, and so copied, before outer ones, so each outer copy
        ''' already holds its inner copies. With EndAllGroups set, it repeats until no group is
        ''' open.
        ''' </summary>
        Public Sub EndCurrentGroupResponse(EndAllGroups As Boolean, Optional FromTemplate As Boolean = False)
            If CurrentGroup IsNot Nothing Then
                ' The parent is found by name, not by a stored link, so with duplicate names the
                ' first match in depth-first order decides.
                Dim P As GroupResponse = FindParentGroup(Nothing, CurrentGroup.Name)
                If FromTemplate Then
                    For i As Integer = 1 To CurrentGroup.RepeatCount - 1
                        If P Is Nothing Then
                            GroupResponses.Add(New GroupResponse(CurrentGroup))
                        Else
                            P.GroupResponses.Add(New GroupResponse(CurrentGroup))
                        End If
                    Next
                End If
                CurrentGroup = P
            End If
            If EndAllGroups Then
                Do While CurrentGroup IsNot Nothing
                    ' Each recursive call climbs one level, so the loop ends once the top is
                    ' reached; a call with no open group does nothing.
                    EndCurrentGroupResponse(EndAllGroups, FromTemplate)
                Loop
            End If
        End Sub

        ''' <summary>
        ''' Searches depth-first for a group named SearchName. It returns the group that contains
        ''' it, or Nothing when the match is at the top level or no group has that name. The first
        ''' match found wins, so an earlier copy with the same name shadows later ones.
        ''' </summary>
        Private Function FindParentGroup(SearchGroup As GroupResponse, SearchName As String) As GroupResponse
            If SearchGroup Is Nothing Then
                For Each G In GroupResponses
                    If G.Name = SearchName Then
                        Return Nothing
                    End If
                    Dim NewGroup As GroupResponse = FindParentGroup(G, SearchName)
                    If NewGroup IsNot Nothing Then
                        Return NewGroup
                    End If
                Next
            Else
                For Each G In SearchGroup.GroupResponses
                    If G.Name = SearchName Then
                        Return SearchGroup
                    End If
                    Dim NewGroup As GroupResponse = FindParentGroup(G, SearchName)
                    If NewGroup IsNot Nothing Then
                        Return NewGroup
                    End If
                Next
            End If
            Return Nothing
        End Function

    End Class

    ''' <summary>
    ''' One group in the response tree; RepeatCount is the number of times it was declared to
    ''' repeat, and its nested groups follow the same shape.
    ''' </summary>
    Public Class GroupResponse
        Public Name As String
        Public RepeatCount As Integer

        Public Responses As New List(Of Response)
        Public GroupResponses As New List(Of GroupResponse)

        Public Sub New(Name As String, RepeatCount As Integer)
            Me.Name = Name
            Me.RepeatCount = RepeatCount
        End Sub

        ''' <summary>
        ''' Copies the response list and recursively copies nested groups, so each copy has its own
        ''' lists, but the Response objects themselves are shared with the original.
        ''' </summary>
        Public Sub New(Original As GroupResponse)
            Name = Original.Name
            RepeatCount = Original.RepeatCount
            Responses = New List(Of Response)
            Responses.AddRange(Original.Responses)
            GroupResponses = New List(Of GroupResponse)
            For Each G In Original.GroupResponses
                GroupResponses.Add(New GroupResponse(G))
            Next
        End Sub

        Public Overrides Function ToString() As String
            Return Name
        End Function

    End Class

    Public Enum ResponseType
        _Boolean
        _String
        _DateTime
        _Date
        _Time
        _Integer
        _Decimal
        _GeoPoint
        _Barcode
        _SelectOne
        _SelectMultiple

        _Binary
        _Image
        _Audio
        _Video
        _Sketch
        _Signature

        _Table
        _Repeat
    End Enum

    ''' <summary>
    ''' One keyed value in the tree; the parser fills Type with names such as "STRING" or "DECIMAL"
    ''' and marks attachment and read-only entries.
    ''' </summary>
    Public Class Response
        Public Key As String
        Public Value As String
        Public Type As String
        Public IsAttachment As Boolean
        Public Extension As String
        Public Level As Integer
        Public IsReadOnly As Boolean = False
        Public ResponseType As ResponseType

        Public Sub New()
        End Sub

        Sub New(Key As String, Value As String)
            Me.Key = Key
            Me.Value = Value
        End Sub

        ''' <summary>
        ''' Used for the PDF report response, which is flagged as an attachment.
        ''' </summary>
        Sub New(Key As String, Value As String, IsAttachment As Boolean)
            Me.Key = Key
            Me.Value = Value
            Me.IsAttachment = IsAttachment
        End Sub

        ''' <summary>
        ''' Sets Key on an existing instance. Of the listed types, only "binary" changes any state,
        ''' marking the response as an attachment; any other type, listed or not, leaves
        ''' IsAttachment as it was.
        ''' </summary>
        Public Sub NewFromTemplate(Key As String, Type As String)
            Me.Key = Key
            Value = Value
            Select Case Type
                Case "string"
                Case "int"
                Case "counter"
                Case "decimal"
                Case "boolean"
                Case "date"
                Case "time"
                Case "dateTime"
                Case "geopoint"
                Case "binary"
                    Me.IsAttachment = True
                Case "barcode"
            End Select
        End Sub

        ''' <summary>
        ''' Renders as "key : value", for example "qty : 10".
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Key & " : " & Value
        End Function

    End Class

#End Region

End Class
