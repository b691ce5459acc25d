' Sends dispatch status rows and post-upload statements to whichever destination a job's
' ExportType selects, and flattens nested DataSets into single wide tables. ExecuteSyncProcess
' runs Job.StatusSQLStatement once for every dispatch row. ExecutePostUploadProcess runs
' Job.PostSQLStatement once, binding one dispatch row and one source row. GetResultsTable builds a
' table whose column defaults are template text, and GetTransformedRow fills one row of it by
' replacing {column} placeholders with source values. BuildFlatDataTable calls SetRowCounts,
' AddColumnsRecursive and PopulateRows in that order, because the later two read the row-count
' dictionary that the first one fills.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Model.SharedConstants
Imports dalreVex.Sync.Model

''' <summary>
''' Every member is Shared and the class declares no fields, so each call opens its own connection
''' and creates its own commands inside a Using block.
''' </summary>
Public Class DispatchHelper

#Region "Dispatch Sync Process"

  ''' <summary>
  ''' Does nothing when StatusSQLStatement is empty. Otherwise it executes the statement for each
  ''' row and increments Result once for every execution that reports more than zero affected rows.
  ''' When a statement is split on semicolons, one row can count more than once: two pieces that
  ''' each affect a row add 2. Any failure is rethrown as an ApplicationException whose message
  ''' holds the printed command.
  ''' </summary>
  Public Shared Sub ExecuteSyncProcess(ByRef Job As JobDataSet.JobRow, Dispatch As DispatchDataSet, Result As JobResult, IsEdit As Boolean)

    ' With an empty statement the status dates below are not shifted either, so the caller's rows
    ' stay unchanged.
    If Job.StatusSQLStatement <> "" Then

      'Convert the Dispatch Status Date to Local Time
      If Vars.Inst.Vals.DispatchUseLocalTime Then
        ' The offset is taken for the current moment, not for each row's date, so every row moves
        ' by the same amount. For example, at UTC-5 Delta is -05:00 and 14:00 becomes 09:00.
        Dim Delta = TimeZone.CurrentTimeZone.GetUtcOffset(DateTime.Now)
        ' Rows are changed in place in the caller's DataSet, so calling this twice on the same
        ' DataSet shifts the dates twice.
        For Each row As DispatchDataSet.DispatchRow In Dispatch.Dispatch : row.DispatchStatusDate = row.DispatchStatusDate.Add(Delta) : Next
      End If

      'Single insert sub-process to be used by each data destination...
      Select Case Job.ExportType

        ' The Access and ODBC branches split the statement on every semicolon and run each
        ' non-empty piece as a separate command against the same open connection. The split is
        ' plain text, so a semicolon inside a quoted literal also starts a new piece.
        Case JobExportType.Access20072010, JobExportType.Access2013
          ' Declared before Try so the Catch can print, and the Finally can dispose, the most
          ' recently created command.
          Dim Command As OleDbCommand = Nothing
          Try
            Using Connection = ConnectionLocal.GetAccessConnection(Job, True)
              For Each row As DispatchDataSet.DispatchRow In Dispatch.Dispatch
                'Execute insert for each row of the designated Transaction table 
                '...split command text into individual updates by semicolon delimiter
                For Each commandtext In Job.StatusSQLStatement.Split(";")
                  ' Skips the empty piece left by a trailing semicolon: "a;b;" gives "a", "b" and
                  ' "", and only the first two run. Pieces that contain only whitespace are not
                  ' skipped.
                  If commandtext <> "" Then
                    Command = New OleDbCommand(commandtext, Connection)
                    'Set the parameter values for the current row to use
                    SqlHelper.AccessSetDispatchParameters(Command, row, commandtext, Job.JobID, True)
                    'Attempt the command
                    If Command.ExecuteNonQuery > 0 Then Result.IncrementDispatchStatusSync()
                  End If
                Next
              Next
              ' Logs before the Using block closes the connection.
              If Vars.Inst.Debug Then LogHelper.Log("Closing...", "Access Connection", Job.JobID, TraceEventType.Information)
            End Using
          Catch exception As Exception
            ' Only the Access branches log the exception here before wrapping it. Their message
            ' also appends the OLE DB error text after a line break.
            LogHelper.Log(exception, "AccessDispatchSync", Job.JobID)
            Throw New ApplicationException("Access Dispatch Sync: " & SqlHelper.PrintAccessCommand(Command, Job.StatusSQLStatement) & ControlChars.CrLf + SqlHelper.GetOLEDBError(), exception)
          Finally
            If Command IsNot Nothing Then Command.Dispose()
          End Try

        ' SQL Server gets the whole statement as one command for each row, with no semicolon
        ' split. A multi-statement batch therefore counts at most once per row, when its total
        ' affected count is above zero.
        Case JobExportType.SQL
          Dim Command As SqlCommand = Nothing
          Try
            Using Connection = ConnectionLocal.GetSqlConnection(Job)
              For Each row As DispatchDataSet.DispatchRow In Dispatch.Dispatch
                'Execute insert for each row of the designated Transaction table 
                Command = New SqlCommand(Job.StatusSQLStatement, Connection)
                ' The command timeout is overridden only when a value is configured. Otherwise the
                ' provider default applies.
                If Not Vars.Inst.Vals.IsSqlCmdTimeoutSecondsNull Then Command.CommandTimeout = Vars.Inst.Vals.SqlCmdTimeoutSeconds
                'Set the parameter values for the current row to use
                SqlHelper.SqlSetDispatchParameters(Command, row, Job.StatusSQLStatement, Job.JobID, True)
                'Attempt the command
                If Command.ExecuteNonQuery > 0 Then Result.IncrementDispatchStatusSync()
              Next
            End Using
          Catch exception As Exception
            Throw New ApplicationException("SQL Dispatch Sync: " & SqlHelper.PrintSqlCommand(Command, Job.StatusSQLStatement), exception)
          Finally
            If Command IsNot Nothing Then Command.Dispose()
          End Try

        ' The MySQL, Oracle and ASE branches follow the SQL pattern: one unsplit command for each
        ' row, with parameters bound through the matching SqlHelper method. None of these three
        ' applies the configured timeout.
        Case JobExportType.MySQL
          Dim Command As MySql.Data.MySqlClient.MySqlCommand = Nothing
          Try
            Using Connection = ConnectionLocal.GetMySqlConnection(Job)
              For Each row As DispatchDataSet.DispatchRow In Dispatch.Dispatch
                'Execute insert for each row of the designated Transaction table 
                Command = New MySql.Data.MySqlClient.MySqlCommand(Job.StatusSQLStatement, Connection)
                'Set the parameter values for the current row to use
                SqlHelper.MySqlSetDispatchParameters(Command, row, Job.StatusSQLStatement, Job.JobID, True)
                'Attempt the command
                If Command.ExecuteNonQuery > 0 Then Result.IncrementDispatchStatusSync()
              Next
            End Using
          Catch exception As Exception
            Throw New ApplicationException("MySQL Dispatch Sync: " & SqlHelper.PrintMySqlCommand(Command, Job.StatusSQLStatement), exception)
          Finally
            If Command IsNot Nothing Then Command.Dispose()
          End Try

        ' Same per-row pattern as the MySQL branch, using the Oracle provider's command and
        ' parameter helper.
        Case JobExportType.Oracle
          Dim Command As Oracle.DataAccess.Client.OracleCommand = Nothing
          Try
            Using Connection = ConnectionLocal.GetOracleConnection(Job)
              For Each row As DispatchDataSet.DispatchRow In Dispatch.Dispatch
                'Execute insert for each row of the designated Transaction table 
                Command = New Oracle.DataAccess.Client.OracleCommand(Job.StatusSQLStatement, Connection)
                'Set the parameter values for the current row to use
                SqlHelper.OracleSetDispatchParameters(Command, row, Job.StatusSQLStatement, Job.JobID, True)
                'Attempt the command
                If Command.ExecuteNonQuery > 0 Then Result.IncrementDispatchStatusSync()
              Next
            End Using
          Catch exception As Exception
            Throw New ApplicationException("Oracle Dispatch Sync: " & SqlHelper.PrintOracleCommand(Command, Job.StatusSQLStatement), exception)
          Finally
            If Command IsNot Nothing Then Command.Dispose()
          End Try

        ' Same per-row pattern as the MySQL branch, using the ASE provider's command and parameter
        ' helper.
        Case JobExportType.ASE
          Dim Command As Sybase.Data.AseClient.AseCommand = Nothing
          Try
            Using Connection = ConnectionLocal.GetAseConnection(Job)
              For Each row As DispatchDataSet.DispatchRow In Dispatch.Dispatch
                'Execute insert for each row of the designated Transaction table 
                Command = New Sybase.Data.AseClient.AseCommand(Job.StatusSQLStatement, Connection)
                'Set the parameter values for the current row to use
                SqlHelper.AseSetDispatchParameters(Command, row, Job.StatusSQLStatement, Job.JobID, True)
                'Attempt the command
                If Command.ExecuteNonQuery > 0 Then Result.IncrementDispatchStatusSync()
              Next
            End Using
          Catch exception As Exception
            Throw New ApplicationException("ASE Dispatch Sync: " & SqlHelper.PrintAseCommand(Command, Job.StatusSQLStatement), exception)
          Finally
            If Command IsNot Nothing Then Command.Dispose()
          End Try

        ' ODBC splits on semicolons like Access, because each piece is sent as its own command.
        Case JobExportType.ODBC
          Dim Command As Odbc.OdbcCommand = Nothing
          Try
            Using Connection = ConnectionLocal.GetOdbcConnection(Job)
              For Each row As DispatchDataSet.DispatchRow In Dispatch.Dispatch
                'Execute insert for each row of the designated Transaction table 
                '...split command text into individual updates by semicolon delimiter
                For Each commandtext In Job.StatusSQLStatement.Split(";")
                  If commandtext <> "" Then
                    Command = New Odbc.OdbcCommand(commandtext, Connection)
                    'Set the parameter values for the current row to use
                    SqlHelper.OdbcSetDispatchParameters(Command, row, commandtext, Job.JobID, True)
                    'Attempt the command
                    If Command.ExecuteNonQuery > 0 Then Result.IncrementDispatchStatusSync()
                  End If
                Next
              Next
            End Using
          Catch exception As Exception
            Throw New ApplicationException("Odbc Dispatch Sync: " & SqlHelper.PrintOdbcCommand(Command, Job.StatusSQLStatement), exception)
          Finally
            If Command IsNot Nothing Then Command.Dispose()
          End Try

        ' The Salesforce and Method branches use custom command types that bind values through
        ' SetParameters. That call passes ExportNulls, the Result object, the caller's IsEdit flag
        ' and the job's attachment bytes, instead of going through SqlHelper.
        Case JobExportType.Salesforce
          Dim Command As CustomSqlCommandSF = Nothing
          Try
            Using Connection = ConnectionLocal.GetSalesforceConnection(Job)
              For Each row As DispatchDataSet.DispatchRow In Dispatch.Dispatch
                For Each commandtext In Job.StatusSQLStatement.Split(";")
                  If commandtext <> "" Then
                    Command = New CustomSqlCommandSF(commandtext, Connection, Job)
                    Command.SetParameters(row, Job.ExportNulls, Result, IsEdit, Job.AttachmentBytes)
                    If Command.ExecuteNonQuery > 0 Then Result.IncrementDispatchStatusSync()
                  End If
                Next
              Next
            End Using
          Catch exception As Exception
            Throw New ApplicationException("Salesforce Dispatch Sync: " & Command.ToString(), exception)
          Finally
            If Command IsNot Nothing Then Command.Dispose()
          End Try

        Case JobExportType.Method
          Dim Command As CustomSqlCommandMethod = Nothing
          Try
            Using Connection = ConnectionLocal.GetMethodConnection(Job)
              For Each row As DispatchDataSet.DispatchRow In Dispatch.Dispatch
                For Each commandtext In Job.StatusSQLStatement.Split(";")
                  If commandtext <> "" Then
                    Command = New CustomSqlCommandMethod(commandtext, Connection, Job)
                    Command.SetParameters(row, Job.ExportNulls, Result, IsEdit, Job.AttachmentBytes)
                    If Command.ExecuteNonQuery > 0 Then Result.IncrementDispatchStatusSync()
                  End If
                Next
              Next
            End Using
          Catch exception As Exception
            Throw New ApplicationException("Method Dispatch Sync: " & Command.ToString(), exception)
          Finally
            If Command IsNot Nothing Then Command.Dispose()
          End Try

      End Select

    End If
    Return
  End Sub

#End Region

#Region "Post Dispatch Process"

  ''' <summary>
  ''' Runs the job's post statement after an upload, using the parameters of one dispatch row and
  ''' one source row. Unlike the sync process, it ignores affected-row counts and never touches
  ''' Result's dispatch counter. The QuickBooksSalesOrder step at the end runs whether or not
  ''' PostSQLStatement is empty.
  ''' </summary>
  Public Shared Sub ExecutePostUploadProcess(Job As JobDataSet.JobRow, SourceRow As DataRow, DispatchRow As DispatchDataSet.DispatchRow, Result As JobResult, Flatten As Boolean)

    ' Fixed at True. Only the Salesforce and Method branches use it, passing it to SetParameters.
    Dim IsEdit As Boolean = True

    'Convert the Dispatch Status Date to Local Time
    If Vars.Inst.Vals.DispatchUseLocalTime Then
      ' Shifts only this one row, by the offset of the current moment. The caller's row object is
      ' modified.
      Dim Delta = TimeZone.CurrentTimeZone.GetUtcOffset(DateTime.Now)
      DispatchRow.DispatchStatusDate = DispatchRow.DispatchStatusDate.Add(Delta)
    End If

    'Execute post to datasource
    If Job.PostSQLStatement <> "" Then

      ' Keeps only columns whose names split on "/" into exactly three parts, and names each new
      ' column after the third part. A flat column "/Order/Id" gives "", "Order" and "Id", so it
      ' is kept as "Id". "/Order/Id(1)" is kept as "Id(1)". A child-table column
      ' "/Order/Line/Sku(1)" has four parts and is dropped.
      If Flatten Then
        Dim tmpResultTable As New DataTable
        Dim tmpValueList As New List(Of Object)
        For Each col As DataColumn In SourceRow.Table.Columns
          Dim colArray = col.ColumnName.Split("/")
          If colArray.Count = 3 Then
            tmpResultTable.Columns.Add(colArray(2))
            tmpValueList.Add(SourceRow(col.Ordinal))
          End If
        Next
        ' Values are copied by position, which is valid because tmpValueList was filled in the
        ' same order the columns were added.
        Dim tmpResultRow As DataRow = tmpResultTable.NewRow
        For idx As Integer = 0 To tmpResultTable.Columns.Count - 1
          tmpResultRow(idx) = tmpValueList(idx)
        Next
        tmpResultTable.Rows.Add(tmpResultRow)
        ' Only this local parameter is replaced. The caller's DataRow and its table are not
        ' altered.
        SourceRow = tmpResultTable.Rows(0)
      End If

      Select Case Job.ExportType

        ' QuickBooks Enterprise and Online have no post-statement step here.
        Case JobExportType.QuickbooksEnterprise

        Case JobExportType.QuickbooksOnline

        ' Each semicolon piece is bound to the dispatch row first and then to the source row,
        ' using the same command text. The two calls differ only in their last flag.
        Case JobExportType.Access20072010, JobExportType.Access2013
          Dim Command As OleDbCommand = Nothing
          Try
            Using Connection = ConnectionLocal.GetAccessConnection(Job, True)
              '...split command text into individual updates by semicolon delimiter
              For Each commandtext In Job.PostSQLStatement.Split(";")
                If commandtext <> "" Then
                  Command = New OleDbCommand(commandtext, Connection)
                  'Set the parameter values for the current row to use
                  SqlHelper.AccessSetDispatchParameters(Command, DispatchRow, commandtext, Job.JobID, False)
                  ' The source row is bound second, after the dispatch row, so this binding comes
                  ' last on the command.
                  SqlHelper.AccessSetDispatchParameters(Command, SourceRow, commandtext, Job.JobID, True)

                  'Attempt the command
                  Command.ExecuteNonQuery()
                End If
              Next
              If Vars.Inst.Debug Then LogHelper.Log("Closing...", "Access Connection", Job.JobID, TraceEventType.Information)
            End Using
          Catch exception As Exception
            LogHelper.Log(exception, "AccssPostDispatch", Job.JobID)
            Throw New ApplicationException("Access Post Dispatch: " & SqlHelper.PrintAccessCommand(Command, Job.PostSQLStatement) & ControlChars.CrLf + SqlHelper.GetOLEDBError(), exception)
          Finally
            If Command IsNot Nothing Then Command.Dispose()
          End Try

        ' Runs as one unsplit command, applying the configured timeout when one is set. The
        ' dispatch row is bound before the source row.
        Case JobExportType.SQL
          Dim Command As SqlCommand = Nothing
          Try
            Using Connection = ConnectionLocal.GetSqlConnection(Job)
              Command = New SqlCommand(Job.PostSQLStatement, Connection)
              'Set the parameter values for the current row to use
              If Not Vars.Inst.Vals.IsSqlCmdTimeoutSecondsNull Then Command.CommandTimeout = Vars.Inst.Vals.SqlCmdTimeoutSeconds
              SqlHelper.SqlSetDispatchParameters(Command, DispatchRow, Job.PostSQLStatement, Job.JobID, False)
              SqlHelper.SqlSetDispatchParameters(Command, SourceRow, Job.PostSQLStatement, Job.JobID, True)

              'Attempt the command
              Command.ExecuteNonQuery()
            End Using
          Catch exception As Exception
            Throw New ApplicationException("SQL Post Dispatch: " & SqlHelper.PrintSqlCommand(Command, Job.PostSQLStatement), exception)
          Finally
            If Command IsNot Nothing Then Command.Dispose()
          End Try

        ' Follows the SQL post pattern: one unsplit command, dispatch row bound first, then the
        ' source row.
        Case JobExportType.MySQL
          Dim Command As MySql.Data.MySqlClient.MySqlCommand = Nothing
          Try
            Using Connection = ConnectionLocal.GetMySqlConnection(Job)
              Command = New MySql.Data.MySqlClient.MySqlCommand(Job.PostSQLStatement, Connection)
              'Set the parameter values for the current row to use
              SqlHelper.MySqlSetDispatchParameters(Command, DispatchRow, Job.PostSQLStatement, Job.JobID, False)
              SqlHelper.MySqlSetDispatchParameters(Command, SourceRow, Job.PostSQLStatement, Job.JobID, True)

              'Attempt the command
              Command.ExecuteNonQuery()
            End Using
          Catch exception As Exception
            Throw New ApplicationException("MySQL Post Dispatch: " & SqlHelper.PrintMySqlCommand(Command, Job.PostSQLStatement), exception)
          Finally
            If Command IsNot Nothing Then Command.Dispose()
          End Try

        ' Follows the SQL post pattern: one unsplit command, dispatch row bound first, then the
        ' source row.
        Case JobExportType.Oracle
          Dim Command As Oracle.DataAccess.Client.OracleCommand = Nothing
          Try
            Using Connection = ConnectionLocal.GetOracleConnection(Job)
              Command = New Oracle.DataAccess.Client.OracleCommand(Job.PostSQLStatement, Connection)
              'Set the parameter values for the current row to use
              SqlHelper.OracleSetDispatchParameters(Command, DispatchRow, Job.PostSQLStatement, Job.JobID, False)
              SqlHelper.OracleSetDispatchParameters(Command, SourceRow, Job.PostSQLStatement, Job.JobID, True)

              'Attempt the command
              Command.ExecuteNonQuery()
            End Using
          Catch exception As Exception
            Throw New ApplicationException("Oracle Post Dispatch: " & SqlHelper.PrintOracleCommand(Command, Job.PostSQLStatement), exception)
          Finally
            If Command IsNot Nothing Then Command.Dispose()
          End Try

        ' Follows the SQL post pattern: one unsplit command, dispatch row bound first, then the
        ' source row.
        Case JobExportType.ASE
          Dim Command As Sybase.Data.AseClient.AseCommand = Nothing
          Try
            Using Connection = ConnectionLocal.GetAseConnection(Job)
              Command = New Sybase.Data.AseClient.AseCommand(Job.PostSQLStatement, Connection)
              'Set the parameter values for the current row to use
              SqlHelper.AseSetDispatchParameters(Command, DispatchRow, Job.PostSQLStatement, Job.JobID, False)
              SqlHelper.AseSetDispatchParameters(Command, SourceRow, Job.PostSQLStatement, Job.JobID, True)

              'Attempt the command
              Command.ExecuteNonQuery()
            End Using
          Catch exception As Exception
            Throw New ApplicationException("ASE Post Dispatch: " & SqlHelper.PrintAseCommand(Command, Job.PostSQLStatement), exception)
          Finally
            If Command IsNot Nothing Then Command.Dispose()
          End Try

        ' Splits on semicolons like the Access branch, binding both rows to each non-empty piece.
        Case JobExportType.ODBC
          Dim Command As Odbc.OdbcCommand = Nothing
          Try
            Using Connection = ConnectionLocal.GetOdbcConnection(Job)
              '...split command text into individual updates by semicolon delimiter
              For Each commandtext In Job.PostSQLStatement.Split(";")
                If commandtext <> "" Then
                  Command = New Odbc.OdbcCommand(commandtext, Connection)
                  'Set the parameter values for the current row to use
                  SqlHelper.OdbcSetDispatchParameters(Command, DispatchRow, commandtext, Job.JobID, False)
                  SqlHelper.OdbcSetDispatchParameters(Command, SourceRow, commandtext, Job.JobID, True)

                  'Attempt the command
                  Command.ExecuteNonQuery()
                End If
              Next
            End Using
          Catch exception As Exception
            Throw New ApplicationException("Odbc Post Dispatch: " & SqlHelper.PrintOdbcCommand(Command, Job.PostSQLStatement), exception)
          Finally
            If Command IsNot Nothing Then Command.Dispose()
          End Try

        ' SetParameters is called twice on the same command, first with the dispatch row and then
        ' with the source row. Both calls pass IsEdit, which is always True here.
        Case JobExportType.Salesforce
          Dim Command As CustomSqlCommandSF = Nothing
          Try
            Using Connection = ConnectionLocal.GetSalesforceConnection(Job)
              For Each commandtext In Job.PostSQLStatement.Split(";")
                If commandtext <> "" Then
                  Command = New CustomSqlCommandSF(commandtext, Connection, Job)
                  Command.SetParameters(DispatchRow, Job.ExportNulls, Result, IsEdit, Job.AttachmentBytes)
                  Command.SetParameters(SourceRow, Job.ExportNulls, Result, IsEdit, Job.AttachmentBytes)
                  Command.ExecuteNonQuery()
                End If
              Next
            End Using
          Catch exception As Exception
            Throw New ApplicationException("Salesforce Post Dispatch: " & Command.ToString(), exception)
          Finally
            If Command IsNot Nothing Then Command.Dispose()
          End Try

        ' Same two-step parameter binding as the Salesforce branch, using the Method connection
        ' and command types.
        Case JobExportType.Method
          Dim Command As CustomSqlCommandMethod = Nothing
          Try
            Using Connection = ConnectionLocal.GetMethodConnection(Job)
              For Each commandtext In Job.PostSQLStatement.Split(";")
                If commandtext <> "" Then
                  Command = New CustomSqlCommandMethod(commandtext, Connection, Job)
                  Command.SetParameters(DispatchRow, Job.ExportNulls, Result, IsEdit, Job.AttachmentBytes)
                  Command.SetParameters(SourceRow, Job.ExportNulls, Result, IsEdit, Job.AttachmentBytes)
                  Command.ExecuteNonQuery()
                End If
              Next
            End Using
          Catch exception As Exception
            Throw New ApplicationException("Method Post Dispatch: " & Command.ToString(), exception)
          Finally
            If Command IsNot Nothing Then Command.Dispose()
          End Try

      End Select
    End If

    ' This second selection runs independently of the post statement above.
    Select Case Job.ExportType

      ' Opens a connection on Job.ExportPath and passes the order number from the source row, the
      ' status name and the date string (already shifted when local time is on) to
      ' InQB.MarkSalesOrderAsDispatched. The column path matches BuildFlatDataTable's naming for
      ' the "Sales Order" base table that GetBaseTable returns for this type.
      Case JobExportType.QuickBooksSalesOrder
        Dim QBD As QBConnection = Nothing
        Try
          QBD = New QBConnection(Job.ExportPath, Job.JobID)
          InQB.MarkSalesOrderAsDispatched(Job, QBD, SourceRow("/Sales Order/Sales Order Number"), DispatchRow.DispatchStatusName, DispatchRow.DispatchStatusDate.ToString)
        Catch exception As Exception
          Throw New ApplicationException("QB Sales Order Post Dispatch: " & exception.Message, exception)
        Finally
          ' Disconnects whenever the constructor succeeded, including when the mark call throws.
          If Not QBD Is Nothing Then QBD.Disconnect()
        End Try

    End Select

  End Sub

#End Region

#Region "Transform Dispatch Value Helpers"

  ''' <summary>
  ''' Builds an empty "Results" table with one column for each qualifying schema row that has a
  ''' Column value of 9 or more. A column qualifies if its template item belongs to a GPS group, or
  ''' if its schema Value is not blank. The column's DefaultValue is the schema Value, so every
  ''' NewRow starts out holding the template text that GetTransformedRow later fills in.
  ''' </summary>
  Public Shared Function GetResultsTable(Schema As SchemaDataSet, Template As DFTemplate, ExplodeGroups As Boolean) As DataTable
    Dim NewDT = New DataTable
    NewDT.TableName = "Results"
    For Each schemarow In Schema.Schema
      If schemarow.Column >= 9 Then
        Dim ExcludeColumn As Boolean = False
        Dim IncludeColumn As Boolean = False
        Dim ColumnName As String = schemarow.ColumnName
        ' With ExplodeGroups, "Photo(2)" is looked up as "Photo" but the column is still named
        ' "Photo(2)". Without it, "*" is removed from the name, so "Name*" is looked up and added
        ' as "Name". Two schema names that match after this stripping would make Columns.Add throw
        ' a DuplicateNameException.
        If ExplodeGroups Then 'True If this is the Access Export Type
          Dim pos As Integer = InStr(ColumnName, "(")
          If pos > 0 Then
            ColumnName = Left(ColumnName, pos - 1)
          End If
        Else
          ColumnName = ColumnName.Replace("*", "")
        End If
        'Check to See if the field belongs to a GPS Repeating Group Table
        If Template.Items.ContainsKey(ColumnName) Then
          Dim ItemGroup = Template.Items(ColumnName).ParentGroup
          ' The parent group must be named, must exist in Template.Groups, and must have the GPS
          ' type. Any other item is judged only by its Value.
          If ItemGroup <> "" AndAlso Template.Groups.ContainsKey(ItemGroup) AndAlso Template.Groups(ItemGroup).GroupType = TemplateGroupType.GPS Then
            ExcludeColumn = True
          End If
        End If
        ' Despite its name, ExcludeColumn forces inclusion, so GPS group members get a column even
        ' when their Value is blank.
        If ExcludeColumn Then
          IncludeColumn = True
        ElseIf Not schemarow.IsValueNull AndAlso schemarow.Value.Trim <> "" Then
          IncludeColumn = True
        End If
        If IncludeColumn Then
          Dim ColName As String
          If ExplodeGroups Then
            ColName = schemarow.ColumnName
          Else
            ColName = ColumnName
          End If
          Dim newcol = New DataColumn(ColName)
          ' A null Value becomes an empty default. This keeps later string reads of the row from
          ' hitting DBNull.
          If schemarow.IsValueNull Then
            newcol.DefaultValue = ""
          Else
            newcol.DefaultValue = schemarow.Value
          End If
          ' Stores the schema Column number and DataType on the column for code that reads the
          ' table later.
          newcol.ExtendedProperties("NU") = schemarow.Column
          newcol.ExtendedProperties("T") = schemarow.DataType
          NewDT.Columns.Add(newcol)
        End If

      End If

    Next

    Return NewDT
  End Function

  ''' <summary>
  ''' Creates a result row that starts with the template defaults. For each source column, every
  ''' "{ColumnName}" placeholder in every result cell is replaced with that column's value as a
  ''' string. For example, "Hi {First} {Last}" becomes "Hi Ann {Last}" after First="Ann", and
  ''' becomes "Hi Ann Lee" after Last="Lee". Replacements build up in newrow, and a final pass
  ''' clears any placeholders that are still unset.
  ''' </summary>
  Public Shared Function GetTransformedRow(ResultTable As DataTable, SourceRow As DataRow, JobID As Guid) As DataRow
    'Create the new row based on table.schema
    Dim newrow As DataRow = ResultTable.NewRow
    For colIdx As Integer = 0 To SourceRow.Table.Columns.Count - 1
      Dim column As String = SourceRow.Table.Columns(colIdx).ColumnName
      Dim columnvalue As String = ""
      ' DBNull values stay as "", so their placeholders are replaced with nothing.
      If Not IsDBNull(SourceRow(colIdx)) Then
        Try
          ' Relies on implicit string conversion. A value that cannot convert, such as a byte
          ' array, is logged and left as "".
          columnvalue = SourceRow(colIdx)
        Catch ex As Exception
          LogHelper.Log("Could not convert value in column " & SourceRow.Table.Columns(colIdx).ColumnName & " to string.", "Dispatch Transform", JobID, TraceEventType.Information)
        End Try
      End If

      'If transform template already includes value of column then sub real field value for template column
      For tidx As Integer = 0 To newrow.Table.Columns.Count - 1
        ' Reading the cell as a string is valid because every column from GetResultsTable has a
        ' string default.
        Dim templatecolumnvalue As String = newrow(tidx)
        Dim pos As Integer = InStr(templatecolumnvalue, "{" & column & "}")

        If pos > 0 Then
          ' For the "@mobileNumber" column, parentheses, dashes and spaces are removed: "(555)
          ' 123-4567" becomes "5551234567". Because columnvalue itself is reassigned, any later
          ' result column in this loop also receives the stripped value for this source column.
          If newrow.Table.Columns(tidx).ColumnName = "@mobileNumber" Then
            columnvalue = columnvalue.Replace("(", "").Replace(")", "").Replace("-", "").Replace(" ", "")
          End If
          newrow(tidx) = templatecolumnvalue.Replace("{" & column & "}", columnvalue)
        End If
      Next
    Next
    'Scan through any remaining columns and strip out any template references to fields with no response values based on setting
    For tidx As Integer = 0 To ResultTable.Columns.Count - 1
      ' Runs over every result column after all source columns are applied, so only placeholders
      ' with no matching source column remain to be handled.
      newrow(tidx) = SharedTransformer.RemoveUnsetFields(JobID, newrow(tidx), Nothing, False)
    Next

    Return newrow
  End Function

#End Region

#Region "Prepare Data Set for Flattening"

  ''' <summary>
  ''' Returns the name of the table that flattening starts from. This applies only to Datasource
  ''' jobs: Excel uses Job.TableName, database types use the DataSet's first table, and
  ''' QuickBooksSalesOrder uses the fixed "Sales Order". Every other case returns "", including a
  ''' database type with an empty DataSet and Salesforce.
  ''' </summary>
  Public Shared Function GetBaseTable(Job As JobDataSet.JobRow, DataSet As DataSet) As String
    If Job.JobType = JobType.Datasource Then
      Select Case Job.ExportType
        Case JobExportType.Excel
          Return Job.TableName
        Case JobExportType.Access20072010, JobExportType.Access2013, JobExportType.SQL, JobExportType.MySQL, JobExportType.Oracle, JobExportType.ODBC, JobExportType.ASE
          If DataSet.Tables.Count > 0 Then
            Return DataSet.Tables(0).TableName
          End If
        Case JobExportType.QuickBooksSalesOrder
          Return "Sales Order"
      End Select
    End If
    Return ""
  End Function

  ''' <summary>
  ''' Returns True for the listed types only when MakeDataFlat is set, and always for
  ''' QuickBooksSalesOrder. Non-Datasource jobs and any type not listed, such as Method, get False.
  ''' </summary>
  Public Shared Function SupportsNormalized(Job As JobDataSet.JobRow) As Boolean

    If Job.JobType = JobType.Datasource Then
      Select Case Job.ExportType
        Case JobExportType.Access20072010, JobExportType.Access2013, JobExportType.SQL, JobExportType.MySQL, JobExportType.Oracle,
             JobExportType.Excel, JobExportType.Salesforce, JobExportType.ODBC, JobExportType.ASE
          If Job.MakeDataFlat Then
            Return True
          End If
        Case JobExportType.QuickBooksSalesOrder
          Return True
      End Select
    End If
    Return False
  End Function

#End Region

#Region "Build Flat DataTable Sequence"

  ''' <summary>
  ''' Returns an empty table when Import is Nothing or has no table with that name. Otherwise it
  ''' produces one flat row for each base row. For base table Order with child Line holding up to 3
  ''' rows, the columns include "/Order/Id", "/Order/Id(1)" and "/Order/Line/Sku(1)" through
  ''' "/Order/Line/Sku(3)".
  ''' </summary>
  Public Shared Function BuildFlatDataTable(Import As DataSet, BaseTable As String) As DataTable
    Dim retDT As New DataTable
    Dim rowCounts As New Dictionary(Of String, Integer)
    If Not Import Is Nothing AndAlso Not Import.Tables(BaseTable) Is Nothing Then
      SetRowCounts(Import.Tables(BaseTable), rowCounts)
      AddColumnsRecursive(Import.Tables(BaseTable), "/", rowCounts, retDT)
      PopulateRows(Import.Tables(BaseTable), rowCounts, retDT)
    End If
    Return retDT
  End Function

  ''' <summary>
  ''' Each base row starts its own recursion as a one-element array, so the base path always records
  ''' a count of 1.
  ''' </summary>
  Private Shared Sub SetRowCounts(BaseTable As DataTable, ByRef rowCounts As Dictionary(Of String, Integer))
    For Each row As DataRow In BaseTable.Rows
      SetRowCountsRecursive({row}, "/", rowCounts)
    Next
  End Sub

  ''' <summary>
  ''' Records, for each table path, the largest number of sibling rows found under any single
  ''' parent. If order A has 2 lines and order B has 3, "/Order/Line/" ends at 3. Keys use table
  ''' names only, so the same child table reached through different parents shares one count. A path
  ''' is added only when some parent actually has child rows.
  ''' </summary>
  Private Shared Sub SetRowCountsRecursive(CurrentRows As DataRow(), XPath As String, ByRef rowCounts As Dictionary(Of String, Integer))
    XPath = XPath & CurrentRows(0).Table.TableName & "/"
    'Check dictionary for key
    If rowCounts.ContainsKey(XPath) Then
      'Update if more than currently set
      If CurrentRows.Count > rowCounts.Item(XPath) Then
        rowCounts.Item(XPath) = CurrentRows.Count
      End If
    Else
      'Add if not already there
      rowCounts.Add(XPath, CurrentRows.Count)
    End If
    For Each rel As DataRelation In CurrentRows(0).Table.ChildRelations
      ' Relations from a table to itself are skipped, which stops endless recursion on
      ' self-referencing tables.
      If rel.ChildTable.TableName <> rel.ParentTable.TableName Then
        For i = 0 To CurrentRows.Count - 1
          Dim childrows As DataRow() = CurrentRows(i).GetChildRows(rel.RelationName)
          If childrows.Count > 0 Then
            SetRowCountsRecursive(childrows, XPath, rowCounts)
          End If
        Next
      End If
    Next
  End Sub

  ''' <summary>
  ''' Adds the flat columns for one table path, then repeats for its child tables. A path absent
  ''' from RowCounts (no rows ever reached it) is skipped along with its whole subtree. A path with
  ''' count 1 gets both a plain column and "(1)". A count of 3 gives "(1)" to "(3)" only, with no
  ''' plain column. Columns mapped as Hidden are never added.
  ''' </summary>
  Private Shared Sub AddColumnsRecursive(CurrentTable As DataTable, XPath As String, RowCounts As Dictionary(Of String, Integer), ByRef dt As DataTable)

    'Add XPath to CurrentTable
    XPath = XPath & CurrentTable.TableName & "/"

    'Check dictionary for key
    If RowCounts.ContainsKey(XPath) Then

      'Get columns for CurrentTable
      If RowCounts.Item(XPath) = 1 Then
        For c As Integer = 0 To CurrentTable.Columns.Count - 1
          If CurrentTable.Columns(c).ColumnMapping <> MappingType.Hidden Then
            Dim newcolumn As String = XPath & CurrentTable.Columns(c).ColumnName
            'Check for existence of column
            If dt.Columns(newcolumn) Is Nothing Then
              dt.Columns.Add(newcolumn)
            End If
          End If
        Next
      End If
      For c As Integer = 0 To CurrentTable.Columns.Count - 1
        For rc As Integer = 1 To RowCounts.Item(XPath)
          If CurrentTable.Columns(c).ColumnMapping <> MappingType.Hidden Then
            Dim newcolumn As String = XPath & CurrentTable.Columns(c).ColumnName & "(" & rc & ")"
            'Check for existence of column
            If dt.Columns(newcolumn) Is Nothing Then
              dt.Columns.Add(newcolumn)
            End If
          End If
        Next
      Next

      'Recurse if ChildRelations for CurrentTable
      For Each rel As DataRelation In CurrentTable.ChildRelations
        If rel.ChildTable.TableName <> rel.ParentTable.TableName Then
          AddColumnsRecursive(rel.ChildTable, XPath, RowCounts, dt)
        End If
      Next

    End If

  End Sub

  ''' <summary>
  ''' Creates one flat row for each base row. The base row is written as number 1, which fills both
  ''' its plain and "(1)" columns.
  ''' </summary>
  Private Shared Sub PopulateRows(BaseTable As DataTable, RowCounts As Dictionary(Of String, Integer), ByRef dt As DataTable)
    For Each row As DataRow In BaseTable.Rows
      Dim r = dt.NewRow
      PopulateRowRecursive(row, "/", RowCounts, 1, r)
      dt.Rows.Add(r)
    Next
  End Sub

  ''' <summary>
  ''' Writes a row's values into the columns for its path. The n-th child of a parent goes to the
  ''' "(n)" columns, and the plain column is also written when that path's count is 1. Every path
  ''' and index reached here was also reached by SetRowCountsRecursive, so the key and the columns
  ''' already exist.
  ''' </summary>
  Private Shared Sub PopulateRowRecursive(CurrentRow As DataRow, XPath As String, RowCounts As Dictionary(Of String, Integer), RowNumber As Integer, ByRef dr As DataRow)

    'Add XPath to CurrentRow
    XPath = XPath & CurrentRow.Table.TableName & "/"

    'Add columns to row
    For c As Integer = 0 To CurrentRow.Table.Columns.Count - 1
      ' Byte array values are skipped, so binary cells stay empty in the flat table. DBNull values
      ' still pass through.
      If Not CurrentRow(c).GetType Is GetType(Byte()) Then
        If CurrentRow.Table.Columns(c).ColumnMapping <> MappingType.Hidden Then
          Dim columnpath As String = XPath & CurrentRow.Table.Columns(c).ColumnName
          If RowCounts.Item(XPath) = 1 Then
            dr(columnpath) = CurrentRow(c)
          End If
          dr(columnpath & "(" & RowNumber & ")") = CurrentRow(c)
        End If
      End If
    Next

    'Recurse if ChildRelations exist
    For Each rel As DataRelation In CurrentRow.Table.ChildRelations
      If rel.ChildTable.TableName <> rel.ParentTable.TableName Then
        Dim rows = CurrentRow.GetChildRows(rel.RelationName)
        For i As Integer = 0 To rows.Count - 1
          PopulateRowRecursive(rows(i), XPath, RowCounts, i + 1, dr)
        Next
      End If
    Next

  End Sub

  ''' <summary>
  ''' Makes sure the filter column exists. With headers, Filter is a column name and is added if
  ''' missing. Without headers, it is read as an index. With 3 columns and Filter "3", "_Filter_" is
  ''' added at index 3. With Filter "5", "_Filter_" is added at index 3 and Filter is rewritten to
  ''' 3. A non-numeric value or an index below the count changes nothing.
  ''' </summary>
  Private Shared Sub SetFilterField(ByRef Job As JobDataSet.JobRow, ByRef dt As DataTable)
    If Not Job.IsFilterNull AndAlso Job.Filter <> "" Then
      If Job.IncludeColumnHeaders Then
        If dt.Columns(Job.Filter) Is Nothing Then
          dt.Columns.Add(Job.Filter)
        End If
      Else
        Dim IndexNo As Integer
        If Int32.TryParse(Job.Filter, IndexNo) Then
          If dt.Columns.Count = IndexNo Then
            dt.Columns.Add("_Filter_")
          ElseIf dt.Columns.Count < IndexNo Then
            dt.Columns.Add("_Filter_")
            Job.Filter = dt.Columns.Count - 1
          End If
        End If
      End If
    End If
  End Sub

#End Region

End Class
