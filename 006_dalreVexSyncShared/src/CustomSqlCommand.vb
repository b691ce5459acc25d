' Tokenizes one SQL-like statement with a character-class state machine, then answers questions
' about it lazily: the statement kind, the target table, the assigned fields and their values, a
' simple WHERE key field, each clause's text and an optional leading IF condition. The constructor
' parses once into a token list that every other member reads. SetParameters later writes a data
' row's values into the parameter tokens, and ResetCachedVariables must follow any such change,
' because each derived answer is cached in a field whose empty or sentinel value means not yet
' computed. Clause text is rebuilt from each token's ParseValue, so bound values appear in it.
' Field values come from token Value through EvaluateTokens and, for simple CASE expressions,
' EvaluateCase. The IF condition is evaluated with CalcEngine, and logging uses the optional job
' row.
Imports CalcEngine
Imports System.Data
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Utilities

Public Class CustomSqlCommand
    Implements IDisposable

    ''' <summary>
    ''' Classes of a single character; the class of the previous character decides where one token
    ''' ends, and the class of a token's last character decides which token type it becomes.
    ''' </summary>
    Private Enum CharType
        NormalChar
        OperatorChar
        DelimiterChar
        QuoteChar
        StartBracketChar
        EndBracketChar
    End Enum

    ''' <summary>
    ''' Record appends the character to the pending text; AddAndRecord emits the pending text as a
    ''' token and starts new pending text with the character.
    ''' </summary>
    Private Enum ParseAction
        Record
        Add
        AddAndRecord
        MoveNext
        Fail
    End Enum

    ''' <summary>
    ''' Tracks which part of a simple CASE expression EvaluateCase is reading, so each parameter or
    ''' literal is taken as the case value, a WHEN candidate, a THEN result or the ELSE result.
    ''' </summary>
    Private Enum CaseStep
        CaseStep
        WhenStep
        ThenStep
        ElseStep
    End Enum

    ''' <summary>
    ''' The member order matches System.Data.StatementType (Select, Insert, Update, Delete, Batch as
    ''' 0 to 4), which StatementType relies on when it casts one to the other; UPSERT maps to Batch.
    ''' </summary>
    Enum CommandType
        SelectType
        InsertType
        UpdateType
        DeleteType
        UpsertType
    End Enum

#Region "Public Class Token"
    ''' <summary>
    ''' One lexical unit: Name is the text used for matching, Value the evaluated content (replaced
    ''' for parameters by SetParameters), and ParseValue the text written back when clauses are
    ''' rebuilt.
    ''' </summary>
    Public Class Token
        Enum TokenType
            KeywordToken
            OperatorToken
            ObjectToken
            ParameterToken
            LiteralToken
            DelimiterToken
        End Enum
        Private _Name As String
        Private _Type As TokenType
        Private _Value As Object
        Private _ParseValue As String
        Private _DateType As SchemaHelper.DataTypes

        ''' <summary>
        ''' Bracketed objects and quoted literals lose their delimiters in Name and Value, and
        ''' literals also undo doubled quotes, e.g. 'O''Brien' gives O'Brien; ParseValue keeps the
        ''' raw text such as [Order] or the quoted form.
        ''' </summary>
        Sub New(ByVal aName As String, ByVal Type As TokenType)
            _Type = Type

            Select Case _Type
                Case TokenType.ObjectToken
                    Dim cn As String = aName.ToString()
                    If cn.StartsWith("[") And cn.EndsWith("]") Then
                        cn = cn.Remove(0, 1)
                        cn = cn.Remove(cn.Length - 1, 1)
                        _Name = cn
                        _Value = cn
                    End If
                Case TokenType.LiteralToken
                    Dim v As String = aName.ToString()
                    If v.StartsWith("'") And v.EndsWith("'") Then
                        v = v.Remove(0, 1)
                        v = v.Remove(v.Length - 1, 1)
                        v = v.Replace("''", "'") 'Accomodate quotes
                        _Name = v
                        _Value = v
                    End If
            End Select

            ' Comparing with an empty string also catches Nothing, so every other token type, and
            ' an empty pair such as [] or '' whose stripped text is empty, falls back to the raw
            ' text; a parameter's Value therefore starts as its own name, e.g. @Id.
            If _Name = "" Then _Name = aName
            If _Value = "" Then _Value = aName
            _ParseValue = aName

        End Sub

        ''' <summary>
        ''' The parameter form shows both name and current value, so a dump after SetParameters
        ''' reveals what was bound.
        ''' </summary>
        Overrides Function toString() As String
            Select Case _Type
                Case TokenType.KeywordToken
                    Return Name & " (Keyword)"
                Case TokenType.OperatorToken
                    Return Name & " (Operator)"
                Case TokenType.ObjectToken
                    Return Name & " (Object)"
                Case TokenType.ParameterToken
                    Return _Name & ": " & _Value & "(Parameter)"
                Case TokenType.LiteralToken
                    Return Name & " (Literal)"
                Case TokenType.DelimiterToken
                    Return Name & " (Delimiter)"
                Case Else
                    Return Name
            End Select
        End Function

        Public ReadOnly Property Name As String
            Get
                Return _Name
            End Get
        End Property
        Public ReadOnly Property Type As TokenType
            Get
                Return _Type
            End Get
        End Property
        Public Property Value() As Object
            Get
                Return _Value
            End Get
            Set(ByVal Value As Object)
                _Value = Value
            End Set
        End Property
        Public Property ParseValue() As String
            Get
                Return _ParseValue
            End Get
            Set(ByVal value As String)
                _ParseValue = value
            End Set
        End Property
        ''' <summary>
        ''' Only parameter tokens carry a data type; SetParameters assigns it alongside the value,
        ''' and assigning one to any other token type throws.
        ''' </summary>
        Public Property DataType() As SchemaHelper.DataTypes
            Get
                Return _DateType
            End Get
            Set(value As SchemaHelper.DataTypes)
                If _Type = TokenType.ParameterToken Then
                    _DateType = value
                Else
                    Throw New Exception("Cannot assign a data type to a non-parameter token.")
                End If
            End Set
        End Property

    End Class
#End Region

#Region "Public Class Field"
    ''' <summary>
    ''' A column paired with the tokens that follow it in a SET list, VALUES list or WHERE clause;
    ''' the value is evaluated on each read, so it reflects the tokens' current values.
    ''' </summary>
    Public Class Field
        Private FieldToken As Token
        Private ValueTokens As List(Of Token)

        Public Sub New(ByVal FieldToken As Token)
            Me.FieldToken = FieldToken
            ValueTokens = New List(Of Token)
        End Sub

        Public Sub AddValueToken(ByVal ValueToken As Token)
            ValueTokens.Add(ValueToken)
        End Sub
        Public ReadOnly Property Name() As String
            Get
                Return FieldToken.Name
            End Get
        End Property

        ''' <summary>
        ''' Picks the first object, parameter or literal value, or the CASE result, from the
        ''' collected tokens; it is Nothing when no value token was collected.
        ''' </summary>
        Public ReadOnly Property Value() As Object
            Get
                Return EvaluateTokens(ValueTokens)
            End Get
        End Property

        Public ReadOnly Property CleanValue() As Object
            Get
                'Value=nothing returns a row to insert (or update)
                'completely empty (with database default values)
                Return Nothing
            End Get
        End Property
    End Class
#End Region

    ''' <summary>
    ''' Only unquoted, unbracketed words in this list become keyword tokens, matched
    ''' case-insensitively and stored in upper case; every clause search compares against these
    ''' upper-case names.
    ''' </summary>
    Private ReadOnly Keywords() As String = {
        "IF",
        "SELECT", "UPDATE", "INSERT", "UPSERT", "DELETE", "INTO",
        "FROM", "SET", "VALUES", "CASE", "WHEN", "THEN", "ELSE",
        "BEGIN", "END", "WHERE", "GROUP", "ORDER", "BY", "ASC",
        "DESC", "HAVING", "AS", "AND", "OR", "NOT", "ALL", "ANY",
        "BETWEEN", "IN", "LIKE", "SOME"}
    ''' <summary>
    ''' A run of these characters forms one operator token, so &lt;&gt; or &gt;= stays together.
    ''' </summary>
    Private ReadOnly Operators() As Char = {"="c, "<"c, ">"c, "+"c, "-"c, "/"c, "%"c, "&"c, "|"c, "^"c, "!"c, "~"c}
    ''' <summary>
    ''' A run of delimiters forms one delimiter token, e.g. ", " or " (", so callers test a
    ''' delimiter for a contained comma rather than equality; only these four characters separate
    ''' words, and tabs or line breaks become part of a word.
    ''' </summary>
    Private ReadOnly Delimiters() As Char = {" "c, ","c, "("c, ")"c}
    Private ReadOnly Quote As Char = "'"c
    Private ReadOnly StartBracket As Char = "["c
    Private ReadOnly EndBracket As Char = "]"c

    Protected _OriginalStatement As String
    Protected _Job As JobDataSet.JobRow
    ''' <summary>
    ''' An object word whose first character equals this string becomes a parameter token, so only a
    ''' one-character marker can ever match.
    ''' </summary>
    Private _ParameterString As String
    Private _Tokens As List(Of Token)
    ''' <summary>
    ''' PreviousCharType, InQuotes and InBrackets are tokenizer state, reset at the start of Parse
    ''' and advanced per character by Parse and GetAction.
    ''' </summary>
    Private PreviousCharType As CharType
    Private InQuotes As Boolean
    Private InBrackets As Boolean
    ''' <summary>
    ''' -1 is the not-yet-computed sentinel; the other caches below use an empty string or Nothing
    ''' the same way, so a cached empty result is recomputed on each request.
    ''' </summary>
    Private _StatementType As CommandType = CType(-1, CommandType)
    Private _TableName As String
    Private _ToString As String
    Private _KeyField As Field
    Private _IfResult As Boolean
    ''' <summary>
    ''' _IfResult is meaningful only once _IfEvaluated is set, since False is also a valid result.
    ''' </summary>
    Private _IfEvaluated As Boolean = False
    Private _FieldList As List(Of Field)
    Private _SelectClause As String
    Private _WhereClause As String
    Private _OrderByClause As String
    Private _HavingClause As String
    Private _GroupByClause As String

    ''' <summary>The job's id, or an empty id for a command built without a job.</summary>
    Protected ReadOnly Property JobID As Guid
        Get
            If _Job Is Nothing Then Return Guid.Empty
            Return _Job.JobID
        End Get
    End Property

    Public Sub New(ByVal Statement As String, ByVal ParameterString As String)
        Me.New(Statement, Nothing, ParameterString)
    End Sub
    ''' <summary>
    ''' Parsing happens only here; the statement is not tokenized again, so later changes reach the
    ''' command only through parameter token values.
    ''' </summary>
    Public Sub New(ByVal Statement As String, ByVal Job As JobDataSet.JobRow, ByVal ParameterString As String)
        If Statement = "" And Job IsNot Nothing Then
            _OriginalStatement = Job.SQLStatement
        Else
            _OriginalStatement = Statement
        End If
        _Job = Job
        ' _ParameterString must be assigned before Parse runs, because AddObjectOrParameter reads
        ' it while tokens are emitted.
        _ParameterString = ParameterString
        Parse(Statement)
    End Sub

    ''' <summary>
    ''' Builds a diagnostic text: the original statement followed by the parsed view (kind, table,
    ''' each field with its evaluated value, then each non-empty clause), cached until
    ''' ResetCachedVariables; it throws, like StatementType and TableName, when no statement keyword
    ''' or table is found.
    ''' </summary>
    Public Overrides Function toString() As String
        Dim result As String
        If _ToString = "" Then
            result = _OriginalStatement
            Select Case StatementType
                Case CommandType.SelectType
                    result &= vbCrLf & "SELECT "
                Case CommandType.UpdateType
                    result &= vbCrLf & "UPDATE "
                Case CommandType.InsertType
                    result &= vbCrLf & "INSERT "
                Case CommandType.DeleteType
                    result &= vbCrLf & "DELETE "
                Case CommandType.UpsertType
                    result &= vbCrLf & "UPSERT "
            End Select

            result &= TableName
            ' GetFieldList is Nothing for SELECT and DELETE, which have no field list.
            If GetFieldList IsNot Nothing Then
                For Each fld As Field In GetFieldList()
                    result += vbCrLf & fld.Name & " = " & fld.Value
                Next
            End If
            Dim ClauseString As String = ""
            ClauseString = GetSelectClause()
            If ClauseString <> "" Then result &= vbCrLf & ClauseString
            ClauseString = GetWhereClause()
            If ClauseString <> "" Then result &= vbCrLf & ClauseString
            ClauseString = GetGroupByClause()
            If ClauseString <> "" Then result &= vbCrLf & ClauseString
            ClauseString = GetHavingClause()
            If ClauseString <> "" Then result &= vbCrLf & ClauseString
            ClauseString = GetOrderByClause()
            If ClauseString <> "" Then result &= vbCrLf & ClauseString
            _ToString = result
        End If
        Return _ToString
    End Function

#Region "Call these functions in your DataProvider"
    ''' <summary>
    ''' Walks the statement one character at a time; each character's action depends on its own
    ''' class and the previous character's class, and a token is emitted only when a later character
    ''' ends it.
    ''' </summary>
    Private Sub Parse(ByVal Statement As String)
        _Tokens = New List(Of Token)
        Dim Current As String = ""
        PreviousCharType = CharType.NormalChar
        InQuotes = False
        InBrackets = False

        ' With the space appended, "UPDATE [T]" ends on a delimiter that flushes [T]; a delimiter
        ' run at the very end, such as a closing ")", is never flushed, and a quote or bracket
        ' left open swallows the rest of the text without emitting it.
        Statement = Statement.TrimStart.TrimEnd() & " " 'Append a space char so any final token gets recorded
        For i As Integer = 0 To Statement.Count - 1
            Dim mych As Char = Statement.Chars(i)
            Dim myType As CharType = GetCharType(mych)
            Dim action As ParseAction = GetAction(mych, myType)
            Current = ProcessAction(mych, Current, action, myType)

            ' Set after processing, so GetAction and AddToken both see the class of the character
            ' before the current one; inside quotes it still advances, so the closing quote is
            ' what marks the token as a literal.
            PreviousCharType = myType
        Next

    End Sub

    'Return a charactertype given a char
    Private Function GetCharType(ByVal st As Char) As CharType
        If st = Quote Then Return CharType.QuoteChar
        If st = StartBracket Then Return CharType.StartBracketChar
        If st = EndBracket Then Return CharType.EndBracketChar
        If Array.IndexOf(Delimiters, st) > -1 Then Return CharType.DelimiterChar
        If Array.IndexOf(Operators, st) > -1 Then Return CharType.OperatorChar
        Return CharType.NormalChar
    End Function

    'Determine what type of action to perform for this hChar
    Private Function GetAction(ByVal st As Char, ByVal myType As CharType) As ParseAction
        'Determine if we are still in quotes or brackets
        'if the current character is a closing quote (or bracket)
        'then update the InQuotes (or InBrackets)
        If InQuotes Then
            If myType = CharType.QuoteChar Then InQuotes = False
            Return ParseAction.Record
        End If

        If InBrackets Then
            If myType = CharType.EndBracketChar Then InBrackets = False
            Return ParseAction.Record
        End If

        'D = Normal Char
        'O = Operator Char
        'E = Delimiter Char
        'Q = Quote Char
        'R = End Quote Char
        'B = Start Bracket Char
        'Z = End Bracket Char

        '     D		O	E	Q	R	B	Z
        'Prev:
        'D	    1	    2	2	2	3	2	4
        'O	    2	    3	2	2	3	3	5
        'E	    1	    2	1	2	3	2	4
        'Q	    5	    5	5	1	5	5	5
        'R	    2	    2	2	1	3	2	4
        'B	    2	    2	2	2	3	2	4
        'Z	    5	    2	2	5	5	5	5

        Select Case PreviousCharType

            ' A word ends at an operator or delimiter; a quote or bracket straight after a word
            ' fails and drops the pending text, and the following characters keep failing, so N'x'
            ' produces no token at all.
            Case CharType.NormalChar
                Select Case myType
                    Case CharType.NormalChar
                        'Dn 1
                        Return ParseAction.Record
                    Case CharType.OperatorChar
                        'Dsep 2
                        Return ParseAction.AddAndRecord
                    Case CharType.DelimiterChar
                        'Dsep 2
                        Return ParseAction.AddAndRecord
                    Case Else
                        'Dsep 2
                        Return ParseAction.Fail
                End Select

            ' The previous class is Quote only right after a closing quote; a second quote there
            ' is a doubled quote inside the literal, so quoting resumes and 'it''s' stays one
            ' token.
            Case CharType.QuoteChar
                Select Case myType
                    Case CharType.QuoteChar
                        'Qq 1
                        InQuotes = True
                        Return ParseAction.Record
                    Case CharType.OperatorChar
                        'Qsep 5
                        Return ParseAction.AddAndRecord
                    Case CharType.DelimiterChar
                        'Qsep 5
                        Return ParseAction.AddAndRecord
                    Case Else
                        'Qsep 5
                        Return ParseAction.Fail
                End Select

            ' Consecutive operator characters stay in one token; any other class ends the
            ' operator, and a quote or bracket also opens quoting or bracketing.
            Case CharType.OperatorChar
                Select Case myType
                    Case CharType.NormalChar
                        'Osep 2
                        Return ParseAction.AddAndRecord
                    Case CharType.QuoteChar
                        'Osep 2
                        InQuotes = True
                        Return ParseAction.AddAndRecord
                    Case CharType.StartBracketChar
                        'Osep 2
                        InBrackets = True
                        Return ParseAction.AddAndRecord
                    Case CharType.OperatorChar
                        'On 3
                        Return ParseAction.Record
                    Case CharType.DelimiterChar
                        'Osep 2
                        Return ParseAction.AddAndRecord
                    Case Else
                        'Osep 2
                        Return ParseAction.Fail
                End Select

            ' Consecutive delimiters merge; any non-delimiter ends the run, which is emitted as
            ' its own token.
            Case CharType.DelimiterChar
                Select Case myType
                    Case CharType.QuoteChar
                        'Sep 1
                        InQuotes = True
                        Return ParseAction.AddAndRecord
                    Case CharType.StartBracketChar
                        'Sep 1
                        InBrackets = True
                        Return ParseAction.AddAndRecord
                    Case CharType.DelimiterChar
                        'En 1
                        Return ParseAction.Record
                    Case Else
                        'Sep 1
                        Return ParseAction.AddAndRecord
                End Select

            ' After a closing bracket only an operator or delimiter may follow; anything else
            ' fails and the bracketed name is dropped, e.g. [A]x yields nothing for [A].
            Case CharType.EndBracketChar
                Select Case myType
                    Case CharType.OperatorChar
                        'Zsep 5
                        Return ParseAction.AddAndRecord
                    Case CharType.DelimiterChar
                        'Zsep 5
                        Return ParseAction.AddAndRecord
                    Case Else
                        Return ParseAction.Fail
                End Select

        End Select
        ' Reached for a previous class with no case above, such as a start bracket that did not
        ' open bracketing after a failed character.
        Return ParseAction.Fail

    End Function

    Private Function ProcessAction(ByVal st As Char, ByVal current As String, ByVal action As ParseAction, ByVal myType As CharType) As String
        Dim res As String = ""
        Select Case action
            Case ParseAction.Add
                AddToken(st, current, myType)
                res = ""
            Case ParseAction.AddAndRecord
                AddToken(st, current, myType)
                res = RecordChar(st, "")
            Case ParseAction.Record
                res = RecordChar(st, current)
            ' Fail and MoveNext return the empty res, so the pending text and the current
            ' character are discarded rather than emitted.
            Case ParseAction.MoveNext
        End Select
        Return res
    End Function

    'Performs a Record action for a character and returns the Current string
    Private Function RecordChar(ByVal st As String, ByVal current As String) As String
        'Record Action
        'Add StateChar (hChar) to the Current String
        current = current & st
        Return current
    End Function

    ''' <summary>
    ''' The token type comes from PreviousCharType, the class of the pending text's last character,
    ''' not from the character now ending it.
    ''' </summary>
    Private Sub AddToken(ByVal st As String, ByVal current As String, ByVal myType As CharType)
        If current <> "" Then
            Select Case PreviousCharType
                'Chartypes not Tokenized: StartBracketChar
                Case CharType.OperatorChar
                    _Tokens.Add(New Token(current, Token.TokenType.OperatorToken))
                Case CharType.DelimiterChar
                    _Tokens.Add(New Token(current, Token.TokenType.DelimiterToken))
                Case CharType.QuoteChar
                    _Tokens.Add(New Token(current, Token.TokenType.LiteralToken))
                Case CharType.EndBracketChar
                    AddObjectOrParameter(current)
                Case CharType.NormalChar
                    Dim val As Double
                    ' Numeric words such as 42 or 3.5 become literals whose Value is still the
                    ' string text; TryParse follows the current culture's number format.
                    If Double.TryParse(current, val) Then
                        _Tokens.Add(New Token(current, Token.TokenType.LiteralToken))
                    Else
                        AddObjectOrParameterOrKeyword(current)
                    End If
            End Select
        End If
    End Sub

    Private Sub AddObjectOrParameterOrKeyword(ByVal current As String)
        ' The keyword check runs first, so a word such as SET is never treated as a parameter or
        ' object.
        If Array.IndexOf(Keywords, current.ToUpper) > -1 Then
            _Tokens.Add(New Token(current.ToUpper, Token.TokenType.KeywordToken))
        Else
            AddObjectOrParameter(current)
        End If
    End Sub

    Private Sub AddObjectOrParameter(ByVal current As String)
        ' Only the first character is compared, so with a marker such as @, @Id is a parameter and
        ' [Id] an object.
        If current.Substring(0, 1) = _ParameterString Then
            _Tokens.Add(New Token(current, Token.TokenType.ParameterToken))
        Else
            _Tokens.Add(New Token(current, Token.TokenType.ObjectToken))
        End If
    End Sub

    Public ReadOnly Property StatementType As CommandType
        Get
            If _StatementType = CType(-1, CommandType) Then 'Not Yet Evaluated
                Dim t As System.Data.StatementType = CType(-1, System.Data.StatementType) 'Initialize
                For Each ct As Token In _Tokens
                    If ct.Type = Token.TokenType.KeywordToken Then
                        Select Case ct.Name
                            Case "SELECT"
                                t = System.Data.StatementType.Select
                            Case "UPDATE"
                                t = System.Data.StatementType.Update
                            Case "INSERT"
                                t = System.Data.StatementType.Insert
                            Case "DELETE"
                                t = System.Data.StatementType.Delete
                            Case "UPSERT"
                                t = System.Data.StatementType.Batch
                        End Select
                        If t <> CType(-1, System.Data.StatementType) Then Exit For
                    End If
                Next
                If t = CType(-1, System.Data.StatementType) Then Throw New Exception("Command type not found in statement: " & _OriginalStatement)
                ' The cast works because each System.Data.StatementType value chosen above has the
                ' same number as the intended CommandType member.
                _StatementType = CType(t, CommandType)
            End If
            Return _StatementType
        End Get
    End Property

    Public ReadOnly Property TableName As String
        Get
            ' Takes the first object token after the last occurrence of the clause keyword; INSERT
            ' uses INTO while SELECT and DELETE use FROM, so with a nested FROM the last one wins.
            If _TableName = "" Then
                Dim res As String = ""
                Select Case StatementType
                    Case CommandType.SelectType
                        res = GetTokenAfterKeyword("FROM", Token.TokenType.ObjectToken).Name
                    Case CommandType.UpdateType
                        res = GetTokenAfterKeyword("UPDATE", Token.TokenType.ObjectToken).Name
                    Case CommandType.UpsertType
                        res = GetTokenAfterKeyword("UPSERT", Token.TokenType.ObjectToken).Name
                    Case CommandType.InsertType
                        res = GetTokenAfterKeyword("INTO", Token.TokenType.ObjectToken).Name
                    Case CommandType.DeleteType
                        res = GetTokenAfterKeyword("FROM", Token.TokenType.ObjectToken).Name
                End Select
                If res <> "" Then
                    _TableName = res
                Else
                    Throw New Exception("Table name not found in statement: " & _OriginalStatement)
                End If
            End If
            Return _TableName
        End Get
    End Property

    Public ReadOnly Property KeyField As Field
        Get
            If _KeyField Is Nothing Then
                Dim currField As Field = Nothing
                For Each ct As Token In GetTokensBetween({"WHERE"}, {"GROUP", "HAVING", "ORDER"})
                    Select Case ct.Type
                        Case Token.TokenType.ObjectToken
                            If currField Is Nothing Then
                                currField = New Field(ct)
                            Else
                                'We are looking for only the most simple type of where clause: field = value
                                'Therefore if this is the second "[Object]" we have encountered
                                'then return Nothing so we do not have a KeyField
                                Return Nothing
                            End If
                        Case Else
                            ' Tokens before the first object are ignored; after it, operators,
                            ' delimiters and keywords are collected too, and EvaluateTokens later
                            ' passes over all but value tokens.
                            If currField IsNot Nothing Then currField.AddValueToken(ct)
                    End Select
                Next
                _KeyField = currField
            End If
            Return _KeyField
        End Get
    End Property

    Public ReadOnly Property IfResult As Boolean
        Get
            ' Collects the non-keyword tokens after a leading IF up to the next keyword; the first
            ' keyword other than IF stops the scan, so a statement without IF gives an empty
            ' expression, which EvaluateIf treats as true.
            If Not _IfEvaluated Then
                Dim ifTokens As New List(Of Token)
                Dim IfFound As Boolean = False
                For Each ct As Token In _Tokens
                    If ct.Type = Token.TokenType.KeywordToken Then
                        Select Case ct.Name
                            Case "IF"
                                IfFound = True
                            Case Else
                                ' Any keyword inside the condition, such as AND or NOT, also ends
                                ' it, so only the text before that keyword is evaluated.
                                Exit For
                        End Select
                    ElseIf IfFound Then
                        ifTokens.Add(ct)
                    End If
                Next
                _IfResult = EvaluateIf(ifTokens)
                _IfEvaluated = True
            End If
            Return _IfResult
        End Get
    End Property

#End Region

    ''' <summary>
    ''' KeywordIndex 0 means not found, since a match always stores at least 1, and a keyword that
    ''' is the last token is not counted; e.g. tokens UPDATE, " ", [T] give index 1, and the scan
    ''' returns [T]. Throws rather than returning Nothing.
    ''' </summary>
    Private Function GetTokenAfterKeyword(ByVal KeywordName As String, ByVal TokenType As Token.TokenType) As Token
        'Return the first Token of the given type
        'after the last occurence of the keyword
        Dim KeywordIndex As Integer = 0
        For i As Integer = 0 To _Tokens.Count - 1
            If _Tokens(i).Type = Token.TokenType.KeywordToken Then
                If _Tokens(i).Name = KeywordName AndAlso _Tokens.Count > i + 1 Then
                    KeywordIndex = i + 1
                End If
            End If
        Next
        If KeywordIndex > 0 Then
            For i As Integer = KeywordIndex To _Tokens.Count - 1
                If _Tokens(i).Type = TokenType Then
                    Return _Tokens(i)
                End If
            Next
        End If
        Throw New Exception("Token type " & TokenType.ToString & " not found after " & KeywordName & " in statement: " & _OriginalStatement)

    End Function

#Region "Parse Sub Clauses in SQL"
    ''' <summary>
    ''' Each clause getter returns the raw text between keywords, rebuilt from ParseValue so bound
    ''' parameters appear in place, and caches it; an absent clause is an empty string and is
    ''' searched again on each call.
    ''' </summary>
    Public Function GetSelectClause() As String
        If _SelectClause = "" Then
            Dim Tokens As List(Of Token) = GetTokensBetween({"SELECT"}, {"FROM"})
            _SelectClause = GetTokensString(Tokens)
        End If
        Return _SelectClause
    End Function

    Public Function GetWhereClause() As String
        If _WhereClause = "" Then
            Dim Tokens As List(Of Token) = GetTokensBetween({"WHERE"}, {"GROUP", "HAVING", "ORDER"})
            _WhereClause = GetTokensString(Tokens)
        End If
        Return _WhereClause
    End Function

    Public Function GetGroupByClause() As String
        If _GroupByClause = "" Then
            ' GROUP must come before BY for the start to match, so the BY of a lone ORDER BY is
            ' not taken.
            Dim Tokens As List(Of Token) = GetTokensBetween({"GROUP", "BY"}, {"HAVING", "ORDER"})
            _GroupByClause = GetTokensString(Tokens)
        End If
        Return _GroupByClause
    End Function

    Public Function GetHavingClause() As String
        If _HavingClause = "" Then
            Dim Tokens As List(Of Token) = GetTokensBetween({"HAVING"}, {"ORDER"})
            _HavingClause = GetTokensString(Tokens)
        End If
        Return _HavingClause
    End Function

    Public Function GetOrderByClause() As String
        If _OrderByClause = "" Then
            ' An empty stop list runs to the last token.
            Dim Tokens As List(Of Token) = GetTokensBetween({"ORDER", "BY"}, {})
            _OrderByClause = GetTokensString(Tokens)
        End If
        Return _OrderByClause
    End Function

    Public Function GetFieldList() As List(Of Field)
        If _FieldList Is Nothing Then
            ' INSERT and UPDATE/UPSERT build field lists; SELECT and DELETE leave it Nothing,
            ' which also means the check repeats on each call.
            Select Case StatementType
                Case CommandType.InsertType
                    _FieldList = GetInsertFields()
                Case CommandType.UpdateType, CommandType.UpsertType
                    _FieldList = GetUpdateAndUpsertFields()
            End Select
        End If

        Return _FieldList
    End Function

    Private Function GetInsertFields() As List(Of Field)
        Dim Results As New List(Of Field)
        Dim ObjectList = GetTokensBetween({"INSERT", "INTO"}, {"VALUES"})
        Dim FoundTableName As Boolean = False
        For Each ct As Token In ObjectList
            If Not FoundTableName Then 'Skip the table name objects
                If ct.Type = Token.TokenType.ObjectToken Then FoundTableName = True
            Else
                If ct.Type = Token.TokenType.ObjectToken Then
                    Results.Add(New Field(ct))
                End If
            End If
        Next

        Dim ValueList = GetTokensBetween({"VALUES"}, {})
        ' Without columns the values are not read and the list stays empty; non-comma tokens such
        ' as " (" join the current field and are passed over at evaluation, and a third value for
        ' two fields throws.
        If Results.Count > 0 Then
            Dim ValueIndex As Integer = 0
            For Each ct As Token In ValueList
                If ct.Type = Token.TokenType.DelimiterToken And InStr(ct.Name, ",") > 0 Then
                    ValueIndex += 1
                Else
                    If ValueIndex < Results.Count Then
                        Results(ValueIndex).AddValueToken(ct)
                    Else
                        Throw New Exception("More fields than values in the statement: " & _OriginalStatement)
                    End If
                End If
            Next
        End If
        Return Results
    End Function

    Private Function GetUpdateAndUpsertFields() As List(Of Field)
        Dim Results As New List(Of Field)
        Dim ObjectList = GetTokensBetween({"SET"}, {"WHERE"})
        Dim currField As Field = Nothing
        Dim lastNonDelimToken As Token = Nothing
        For Each ct As Token In ObjectList
            Select Case ct.Type
                Case Token.TokenType.OperatorToken
                    'If this is an "=" then
                    'the last nondelim token was an "[field]"
                    'the last nonDelimToken is our new Field
                    If InStr(ct.Name, "=") > 0 AndAlso lastNonDelimToken IsNot Nothing Then
                        currField = New Field(lastNonDelimToken)
                    End If
                    lastNonDelimToken = ct
                Case Token.TokenType.DelimiterToken
                    If InStr(ct.Name, ",") > 0 AndAlso currField IsNot Nothing Then
                        'The existing currField is complete
                        Results.Add(currField)
                        currField = Nothing
                    End If
                Case Else
                    If currField IsNot Nothing Then currField.AddValueToken(ct)
                    lastNonDelimToken = ct

            End Select
        Next
        ' Adds the field still open after the last value; if none is open, as after a trailing
        ' comma or an empty SET list, Nothing is added.
        Results.Add(currField)
        Return Results
    End Function

    'Used internally by other ParseSQL functions
    Protected Function GetTokensBetween(ByVal StartKeywords() As String, ByVal StopKeywords() As String) As List(Of Token)
        Dim SelectIndex As Integer = -1
        Dim Results As New List(Of Token)
        'Find the Keywords in the correct order or return an empty list
        Dim sIndex As Integer = 0
        Dim curKeyword = StartKeywords(sIndex)

        For i As Integer = 0 To _Tokens.Count - 1
            If _Tokens(i).Type = Token.TokenType.KeywordToken Then
                If _Tokens(i).Name = curKeyword Then
                    If sIndex = StartKeywords.Count - 1 Then
                        SelectIndex = i + 1
                        Exit For
                    Else
                        sIndex += 1
                        curKeyword = StartKeywords(sIndex)
                    End If
                End If
            End If
        Next

        If SelectIndex > -1 Then
            For i As Integer = SelectIndex To _Tokens.Count - 1
                If _Tokens(i).Type = Token.TokenType.KeywordToken Then
                    ' Stop keywords are matched wherever they appear, including inside nested
                    ' parentheses.
                    If Array.IndexOf(StopKeywords, _Tokens(i).Name) > -1 Then Exit For
                End If
                Results.Add(_Tokens(i))
            Next
        End If
        Return Results
    End Function

    ''' <summary>
    ''' Concatenates ParseValue, which keeps quotes, brackets and delimiters, so the source text is
    ''' reproduced with bound parameters substituted, then trims outer whitespace.
    ''' </summary>
    Protected Shared Function GetTokensString(ByVal Tokens As List(Of Token)) As String
        Dim res As String = ""
        For Each ct As Token In Tokens
            res &= ct.ParseValue.ToString
        Next
        Return res.TrimStart().TrimEnd()
    End Function

    'This evaluates the result for a list of token "pairs" [Object] [Value] or [case statement]
    Protected Shared Function EvaluateTokens(ByVal Tokens As List(Of Token)) As Object
        'First determine if we have a complicated case statement in the list
        Dim ContainsCase As Boolean = False
        For Each ct As Token In Tokens
            If ct.Type = Token.TokenType.KeywordToken And ct.Name = "CASE" Then
                ContainsCase = True
                Exit For
            End If
        Next

        If ContainsCase Then
            Return EvaluateCase(Tokens)
        Else
            'Use the first non delimiter token as the value
            'If for some reason we have multiple tokens in the list
            'then this test prevents reporting extra (erroneous) fields
            For Each ct As Token In Tokens
                Select Case ct.Type
                    Case Token.TokenType.ObjectToken, Token.TokenType.ParameterToken, Token.TokenType.LiteralToken
                        Return ct.Value
                End Select
            Next
        End If

        Return Nothing
    End Function

    Private Function EvaluateIf(ByVal Tokens As List(Of Token)) As Boolean
        Dim Expr As String = GetTokensString(Tokens)
        Dim _Result As Boolean = False
        Try
            If Expr = "" Then
                _Result = True
            Else
                Dim calc As New CalcEngine.CalcEngine
                ' The evaluation result is converted to Boolean here; a result that cannot convert
                ' throws and lands in the catch as false.
                _Result = calc.Evaluate(Expr)
            End If
        Catch ex As Exception
            LogHelper.Log(ex.Message & ": " & Expr, "Expression Error", JobID, TraceEventType.Information)
        End Try

        Return _Result
    End Function

    Private Shared Function EvaluateCase(ByVal Tokens As List(Of Token)) As Object
        Dim result As Object = Nothing
        Dim caseparam As Object = Nothing
        Dim currentStep As CaseStep
        Dim matchFound As Boolean = False
        For Each ct As Token In Tokens
            Select Case ct.Type
                Case Token.TokenType.KeywordToken
                    Select Case ct.Name
                        Case "CASE"
                            currentStep = CaseStep.CaseStep
                        Case "WHEN"
                            currentStep = CaseStep.WhenStep
                        Case "THEN"
                            currentStep = CaseStep.ThenStep
                        Case "ELSE"
                            currentStep = CaseStep.ElseStep
                    End Select
                Case Token.TokenType.ParameterToken, Token.TokenType.LiteralToken
                    Select Case currentStep
                        Case CaseStep.CaseStep
                            caseparam = ct.Value
                        Case CaseStep.WhenStep
                            'When a matching "WHEN" is found
                            'then note that we found it with matchFound=True
                            If ct.Value.Equals(caseparam) Then
                                ' matchFound is never cleared, so the first THEN value after any
                                ' match is taken.
                                matchFound = True
                            End If
                        Case CaseStep.ThenStep
                            'The "THEN" statement associated with the "WHEN"
                            'is only evaluated if the "WHEN" test succeeds
                            If matchFound Then
                                result = ct.Value
                            End If
                        Case CaseStep.ElseStep
                            result = ct.Value
                    End Select
            End Select
            ' The loop stops at the first non-Nothing result, so once a match produced a value,
            ' later WHEN branches and the ELSE are not considered.
            If result IsNot Nothing Then Exit For
        Next
        Return result
    End Function

    ''' <summary>
    ''' Parameter values become Nothing and the caches are cleared; ParseValue keeps the text from
    ''' the last binding.
    ''' </summary>
    Public Sub ClearParameters()
        For Each ct As Token In _Tokens
            If ct.Type = Token.TokenType.ParameterToken Then
                ct.Value = Nothing
            End If
        Next
        ResetCachedVariables()
    End Sub

    ''' <summary>
    ''' Binds one data row: each column's name, built with ParameterPrefix, is compared with every
    ''' parameter token, so a parameter used several times gets the value in each place. Columns
    ''' without a matching parameter and parameters without a matching column are left untouched.
    ''' </summary>
    Protected Sub SetParameters(ByVal dr As DataRow, ByVal SendNulls As Boolean, ByVal Result As JobResult, ByVal IsEdit As Boolean, ByVal ParameterPrefix As String, ByVal ExportType As SharedConstants.ExportType, ByRef AttachmentBytes As Double)
        For i As Integer = 0 To dr.Table.Columns.Count - 1
            Dim ParameterName = SchemaHelper.GetColumnName(dr.Table.Columns(i), True, ParameterPrefix)
            For Each ct As Token In _Tokens
                If ct.Type = Token.TokenType.ParameterToken Then
                    If ct.Name <> "" Then
                        If ct.Name = ParameterName Then

                            Dim DataType = SchemaHelper.GetDataType(dr.Table.Columns(i))
                            Dim NullValue As Object
                            ' The fallback passed to GetNulledField depends on the column's data
                            ' type: empty text, False, 0, or DBNull for dates and every other
                            ' type.
                            Select Case DataType
                                Case SchemaHelper.DataTypes.text, SchemaHelper.DataTypes.longtext, SchemaHelper.DataTypes.textnounderscore
                                    NullValue = ""
                                Case SchemaHelper.DataTypes.bit
                                    NullValue = False
                                Case SchemaHelper.DataTypes.int
                                    NullValue = 0
                                Case SchemaHelper.DataTypes.float
                                    NullValue = 0
                                Case SchemaHelper.DataTypes.dateandtime, SchemaHelper.DataTypes.dateandtimelocal
                                    NullValue = DBNull.Value
                                Case Else
                                    NullValue = DBNull.Value
                            End Select

                            ' AttachmentBytes is passed ByRef straight through, so any change
                            ' GetNulledField makes reaches the caller.
                            Dim val As Object = SchemaHelper.GetNulledField(dr(i), NullValue, SendNulls, DataType, ExportType, _Job, Result, IsEdit, AttachmentBytes, "/")
                            ct.Value = val
                            ct.DataType = DataType
                            ' Text and date values are quoted for the rebuilt clause text with
                            ' embedded quotes doubled, e.g. O'Brien becomes 'O''Brien'; every
                            ' other type, dateandtimelocal included, is written as its plain
                            ' ToString text.
                            Select Case DataType
                                Case SchemaHelper.DataTypes.dateandtime, SchemaHelper.DataTypes.datetype, SchemaHelper.DataTypes.text, SchemaHelper.DataTypes.longtext, SchemaHelper.DataTypes.textnounderscore
                                    ct.ParseValue = "'" & val.ToString.Replace("'", "''") & "'"
                                Case Else
                                    ct.ParseValue = val.ToString
                            End Select
                        End If
                    End If
                End If
            Next
        Next
        ' Caches are cleared before the debug log so toString shows the newly bound values.
        ResetCachedVariables()
        If Vars.Inst.Debug Then LogHelper.Log(toString, "CustomCommand", JobID, TraceEventType.Information)
    End Sub

    ''' <summary>
    ''' Must run after any change to token values, since every cached answer derives from them;
    ''' _IfResult needs no reset because clearing _IfEvaluated makes IfResult evaluate again.
    ''' </summary>
    Private Sub ResetCachedVariables()
        _ToString = ""
        _TableName = ""
        _StatementType = CType(-1, CommandType)
        _KeyField = Nothing
        _IfEvaluated = False
        _FieldList = Nothing
        _SelectClause = ""
        _WhereClause = ""
        _OrderByClause = ""
        _HavingClause = ""
        _GroupByClause = ""
    End Sub

#End Region

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' The disposing branch is empty, so disposal only marks the instance as disposed.
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
