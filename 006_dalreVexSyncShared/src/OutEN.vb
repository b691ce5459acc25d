' Turns a result table into one Evernote note and uploads it. The note is a bordered ENML table
' with one row per column from index 9 on, and a heading cell in each row. Attachment values are
' downloaded and added as note resources, each referenced by an en-media tag with a matching hash.
' LoadSchema makes sure a Note_Title column exists in the schema, and Export reads that column's
' value as the note title instead of rendering it. Any failure in building or uploading is handed
' to OutLocal.HandleError.
Imports EvernoteSDK
Imports EvernoteSDK.Advanced
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Model.SharedConstants
Imports System.Security.Cryptography
Imports System.Text
Imports System.IO
Public Class OutEN
  ''' <summary>
  ''' Adds the Note_Title row at the next free column number only when no row with that name exists,
  ''' so repeated calls never add a duplicate.
  ''' </summary>
  Public Shared Sub LoadSchema(ByRef ds As SchemaDataSet)
    Dim ColumnFound As Boolean = False
    Dim nextcolumn As Integer
    For Each dr As SchemaDataSet.SchemaRow In ds.Schema.Rows
      If dr.ColumnName = "Note_Title" Then
        ColumnFound = True
        Exit For
      End If
    Next
    If ColumnFound = False Then
      nextcolumn = SchemaHelper.GetNextColumn(ds.Schema)
      ds.Schema.AddSchemaRow("", 0, False, nextcolumn, False, "Note_Title", 4)
    End If
  End Sub
  Public Shared Sub Export(ByVal ResultTable As DataTable, ByVal Notebook As ENNotebook, ByRef Job As JobDataSet.JobRow, ByVal ErrorTitle As String, ByVal Result As JobResult, ByVal IsEdit As Boolean, ByRef PreviousError As Exception)
    Try
      If ResultTable.Rows.Count > 0 Then
        Dim NewNote As New ENNote
        Dim NoteTitle As String = ""
        Dim NoteStuff As New StringBuilder("")
        ' Starts at 1, so if no column has more than one filled value, no colspan is written.
        Dim Columns As Integer = 1
        Dim LastColumn As Integer = ResultTable.Columns.Count - 1
        ' First pass finds the largest number of non-blank values in any single column. For
        ' example, three rows with values in two of them give Columns = 2, and each H cell then
        ' gets colspan="2".
        For i = 9 To LastColumn
          Dim FilledRows As Integer = 0
          ' Columns flagged H and attachment columns add nothing to the count, so they leave
          ' FilledRows at 0 and never raise Columns.
          If Not ResultTable.Columns(i).ExtendedProperties("H") Then
            Dim datatype As SchemaHelper.DataTypes = SchemaHelper.GetDataType(ResultTable.Columns(i))
            If datatype <> SchemaHelper.DataTypes.attachment Then
              For j = 0 To ResultTable.Rows.Count - 1
                If SchemaHelper.GetNulledField(ResultTable.Rows(j)(i), "", False, datatype, 40, Job, Result, IsEdit, 0, "/") <> "" Then
                  FilledRows += 1
                End If
              Next
            End If
          End If
          If Columns < FilledRows Then
            Columns = FilledRows
          End If
        Next
        NoteStuff.Append("<?xml version=""1.0"" encoding=""utf-8""?><!DOCTYPE en-note SYSTEM ""http://xml.evernote.com/pub/enml2.dtd""><en-note>")
        NoteStuff.Append("<table width=""100%"" border=""1"" cellpadding=""2"" cellspacing=""0"" style=""border-collapse: collapse;""><tbody>")
        For i = 9 To ResultTable.Columns.Count - 1
          Dim Heading As String = SchemaHelper.GetColumnName(ResultTable.Columns(i), False, "")
          Dim datatype As SchemaHelper.DataTypes = SchemaHelper.GetDataType(ResultTable.Columns(i))
          ' The title comes from the first row and gets no table row. If several columns carry
          ' this heading, the last one assigned wins, even when it is blank.
          If Heading = "Note_Title" Then
            NoteTitle = SchemaHelper.GetNulledField(ResultTable.Rows(0)(i), "", False, datatype, 40, Job, Result, IsEdit, 0, "/")
          Else
            ' The heading is wrapped in CDATA so markup characters in a column name cannot break
            ' the ENML.
            NoteStuff.Append("<tr><td style=""padding: 10.0px; margin: 0.0px; border: 1.0px solid #d9d9d9; font-weight:bold;""><![CDATA[")
            NoteStuff.Append(Heading)
            NoteStuff.Append("]]></td>")
            ' H columns render a single cell from the first row only, spanning the width found in
            ' the first pass.
            If ResultTable.Columns(i).ExtendedProperties("H") Then
              If Columns > 1 Then
                NoteStuff.Append("<td colspan=""" & Columns & """ style=""padding: 10.0px; margin: 0.0px; border: 1.0px solid #d9d9d9;"">")
              Else
                NoteStuff.Append("<td style=""padding: 10.0px; margin: 0.0px; border: 1.0px solid #d9d9d9;"">")
              End If
              If datatype = SchemaHelper.DataTypes.attachment Then
                ' An empty attachment value still leaves an empty cell, because the td was already
                ' opened above.
                If ResultTable.Rows(0)(i) <> "" Then
                  Dim Resource As ENResourceAdvanced = GetResource(ResultTable.Rows(0)(i), Result.RecordId, Job.ArchiveSubmissions, Job.JobID, IsEdit, Job.AttachmentBytes)
                  NewNote.Resources.Add(Resource)
                  NoteStuff.Append("<en-media type=""" & Resource.MimeType & """ ")
                  ' The en-media hash must be the lowercase hex of the resource's data hash so the
                  ' tag resolves to the resource added just above.
                  NoteStuff.Append("hash=""" & EnlowercaseHash(Resource.DataHash) & """/>")
                End If
              Else
                Dim strField As String = SchemaHelper.GetNulledField(ResultTable.Rows(0)(i), "", False, datatype, 40, Job, Result, IsEdit, 0, "/")
                NoteStuff.Append("<![CDATA[")
                NoteStuff.Append(strField)
                NoteStuff.Append("]]>")
              End If
              NoteStuff.Append("</td>")
            Else
              ' Non-H columns get one cell per row, but blank values and empty attachments are
              ' skipped entirely. Cells therefore do not stay aligned with source row positions.
              For j = 0 To ResultTable.Rows.Count - 1
                If datatype = SchemaHelper.DataTypes.attachment Then
                  If ResultTable.Rows(j)(i) <> "" Then
                    Dim Resource As ENResourceAdvanced = GetResource(ResultTable.Rows(j)(i), Result.RecordId, Job.ArchiveSubmissions, Job.JobID, IsEdit, Job.AttachmentBytes)
                    NewNote.Resources.Add(Resource)
                    NoteStuff.Append("<td style=""padding: 10.0px; margin: 0.0px; border: 1.0px solid #d9d9d9;"">")
                    NoteStuff.Append("<en-media type=""" & Resource.MimeType & """ ")
                    NoteStuff.Append("hash=""" & EnlowercaseHash(Resource.DataHash) & """/>")
                    NoteStuff.Append("</td>") 'end table cell
                  End If
                Else
                  Dim strField As String = SchemaHelper.GetNulledField(ResultTable.Rows(j)(i), "", False, datatype, 40, Job, Result, IsEdit, 0, "/")
                  If strField <> "" Then
                    NoteStuff.Append("<td style=""padding: 10.0px; margin: 0.0px; border: 1.0px solid #d9d9d9;""><![CDATA[")
                    NoteStuff.Append(strField)
                    NoteStuff.Append("]]></td>")
                  End If
                End If
              Next
            End If
            NoteStuff.Append("</tr>")
          End If
        Next
        NoteStuff.Append("</tbody></table></en-note>")
        ' Falls back to the first row's column 0 when no Note_Title value was found.
        If NoteTitle = "" Then NoteTitle = ResultTable.Rows(0)(0)
        NewNote.Title = NoteTitle
        NewNote.Content = ENNoteContentAdvanced.NoteContentWithENML(NoteStuff.ToString)
        ' Uploads the finished note into the given notebook through the SDK's shared session.
        ENSession.SharedSession.UploadNote(NewNote, Notebook)
      End If
    Catch ex As Exception
      ' Any exception lands here, including the unknown-extension error thrown by GetMimeType. The
      ' table, result and PreviousError are passed along to OutLocal.HandleError.
      OutLocal.HandleError(ResultTable, ex, ErrorTitle, Result, Job.JobID, PreviousError, False)
    End Try
  End Sub
  ''' <summary>
  ''' Job.AttachmentBytes is passed through by reference, so the download call can change the
  ''' caller's value.
  ''' </summary>
  Private Shared Function GetResource(ByVal Url As String, ByVal RecordId As String, ByVal Archive As Boolean, ByVal JobID As Guid, ByVal IsEdit As Boolean, ByRef AttachmentBytes As Double) As ENResourceAdvanced
    Dim ImageBytes As Byte() = DFRequest.GetImageResponse(Url, RecordId, Archive, JobID, IsEdit, AttachmentBytes, Nothing).ToArray
    Dim FileName As String = DFTransform.GetFileNameFromUrl(Url, JobID)

    ' Determine if the file is PNG based on header
    Dim pngHeader As Byte() = {137, 80, 78, 71}  ' PNG file magic number (0x89 0x50 0x4E 0x47)
    ' For a file shorter than four bytes, Take returns fewer elements and the comparison is False.
    Dim isPng As Boolean = ImageBytes.Take(4).SequenceEqual(pngHeader)

    ' If the file is PNG, ensure the extension is .png
    If isPng Then
      ' Example: "photo.jpg" whose bytes start with the PNG signature becomes "photo.png", so
      ' GetMimeType returns image/png.
      FileName = System.IO.Path.ChangeExtension(FileName, ".png")  ' Force the extension to .png
    End If

    ' Get MIME type based on filename
    Dim MimeType As String = GetMimeType(FileName)

    ' Create the resource object
    Dim AttachmentResource As New ENResourceAdvanced
    AttachmentResource.Data = ImageBytes
    AttachmentResource.MimeType = MimeType
    AttachmentResource.Filename = FileName

    Return AttachmentResource
  End Function
  ''' <summary>
  ''' The extension is lowercased, so ".JPG" matches ".jpg". An unlisted or missing extension
  ''' throws, which aborts the whole export through Export's Catch.
  ''' </summary>
  Private Shared Function GetMimeType(ByVal FileName As String) As String
    Dim FileType As String = Path.GetExtension(FileName).ToLower
    Select Case FileType
      Case ".jpg"
        Return "image/jpeg"
      Case ".jpeg"
        Return "image/jpeg"
      Case ".png"
        Return "image/png"
      Case ".gif"
        Return "image/gif"
      Case ".wav"
        Return "audio/wav"
      Case ".m4a"
        Return "audio/mpeg"
      Case ".mpeg"
        Return "audio/mpeg"
      Case ".amr"
        Return "audio/amr"
      Case ".mp4"
        Return "video/mpeg"
      Case ".pdf"
        Return "application/pdf"
      Case ".xls"
        Return "application/vnd.ms-excel"
      Case ".xlsx"
        Return "application/vnd.openxmlformats-officedocument.spreadsheetml.sheet"
      Case Else
        Throw New Exception("Mime type not found for " & FileName)
    End Select

  End Function
  ''' <summary>
  ''' Example: bytes AB 01 give "AB-01" from BitConverter, then "ab01" after the dashes are removed
  ''' and the text is lowercased.
  ''' </summary>
  Private Shared Function EnlowercaseHash(ByVal Bytes As Byte()) As String
    Return BitConverter.ToString(Bytes).Replace("-", "").ToLower()
  End Function


End Class
