' Pushes values from a DataRow column into named fields of a ProvideX dispatch object, with one
' setter per kind of value. Each setter reads the column as a string, skips it when empty,
' converts it, then calls nSetValue. When that call returns 0, the setter raises
' ApplicationException carrying the caller's Title and sLastErrorMsg. The string, date and boolean
' setters append "$" to the field name; the decimal setter passes the name unchanged with a
' Decimal value.
Imports dalreVex.Sync.Model

Public Class SG100Utilities
    Public Shared Sub SetString(ByVal SGObject As ProvideX.PvxDispatch, ByVal Title As String, ByVal dr As System.Data.DataRow, ByVal Column As Integer, ByVal Name As String)
        Dim Value As String = dr(Column)
        If Value <> "" Then
            ' The "$" is appended only after the empty check, so an empty column sets nothing.
            Name = Name + "$"
            If SGObject.nSetValue(Name, Value) = 0 Then
                Throw New System.ApplicationException(Title + " Set String " + Name + " " + Value + " " & SGObject.sLastErrorMsg)
            End If
        End If
    End Sub

    Public Shared Sub SetDate(ByVal SGObject As ProvideX.PvxDispatch, ByVal Title As String, ByVal dr As System.Data.DataRow, ByVal Column As Integer, ByVal Name As String)
        Dim Value As String = dr(Column)
        If Value <> "" Then
            Name = Name + "$"
            Dim d As System.DateTime
            ' Text that doesn't parse as a date is skipped without raising, so the field stays
            ' unset.
            If (System.DateTime.TryParse(Value, d)) Then
                Value = GetDateString(d)
                If SGObject.nSetValue(Name, Value) = 0 Then
                    Throw New System.ApplicationException(Title + " Set Date " + Name + " " + Value + " " & SGObject.sLastErrorMsg)
                End If
            End If
        End If
    End Sub

    Public Shared Sub SetDecimal(ByVal SGObject As ProvideX.PvxDispatch, ByVal Title As String, ByVal dr As System.Data.DataRow, ByVal Column As Integer, ByVal Name As String)
        Dim Value As String = dr(Column)
        If Value <> "" Then
            Dim d As System.Decimal
            ' Decimal.TryParse follows the current culture, so separators in the text must match
            ' it; text that fails is skipped without error.
            If (System.Decimal.TryParse(Value, d)) Then
                If SGObject.nSetValue(Name, d) = 0 Then
                    Throw New System.ApplicationException(Title + " Set Decimal " + Name + " " + Value + " " & SGObject.sLastErrorMsg)
                End If
            End If
        End If
    End Sub

    Public Shared Sub SetBoolean(ByVal SGObject As ProvideX.PvxDispatch, ByVal Title As String, ByVal dr As System.Data.DataRow, ByVal Column As Integer, ByVal Name As String)
        Dim Value As String = dr(Column)
        If Value <> "" Then
            Dim Result As String = ""
            Name = Name + "$"
            ' Words outside the recognised sets are skipped without raising.
            If TryParseBoolean(Value, Result) Then
                If SGObject.nSetValue(Name, Result) = 0 Then
                    Throw New System.ApplicationException(Title + " Set Boolean " + Name + " " + Result + " " & SGObject.sLastErrorMsg)
                End If
            End If
        End If
    End Sub

    Private Shared Function TryParseBoolean(Value As String, ByRef Result As String) As Boolean
        ' Matching is case-insensitive, so "YES" and "y" both give "Y".
        Select Case Value.ToLowerInvariant
            Case "true", "1", "yes", "y"
                Result = "Y"
                Return True

            Case "false", "0", "no", "n"
                Result = "N"
                Return True

            Case Else
                Return False

        End Select
    End Function

    Public Shared Function GetDateString(ByVal d As System.DateTime) As String
        ' Gives year, month and day with no separators. Mid keeps the last two digits of the
        ' zero-padded month: month 3 gives Mid("03",1,2)="03" and month 12 gives
        ' Mid("012",2,2)="12". The day uses the same start with no length, so day 7 gives "07".
        Return d.Year.ToString + Mid("0" + d.Month.ToString, Len(d.Month.ToString), 2) + Mid("0" + d.Day.ToString, Len(d.Day.ToString))
    End Function

End Class
