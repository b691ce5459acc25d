''' <summary>
''' Shared, stateless string helpers that turn spreadsheet-style text into QuickBooks values:
''' spotting ListID-shaped text, checking percentages, converting duration strings to a TimeSpan,
''' and mapping Yes/No and 1/0 to Boolean text.
''' </summary>
Public Class QBUtilities


    Public Shared Function IsListID(ByVal st As String) As Boolean

        ' InStr is 1-based, so a dash at position 9 has eight characters before it and
        ' Substring(i) starts just after it; only the ten trailing characters are checked, as an
        ' Integer.
        If st.Length = 19 Then
            Dim i As Integer = InStr(st, "-")

            If i = 9 Then
                Dim i2 As Integer
                Return Integer.TryParse(st.Substring(i, st.Length - i), i2)
            End If
        ElseIf st.Length = 17 Then
            Dim i As Integer = InStr(st, "-")

            If i = 7 Then
                Dim i2 As Integer
                Return Integer.TryParse(st.Substring(i, st.Length - i), i2)
            End If
        End If

        Return False

    End Function

    Public Shared Function IsPercentage(ByVal st As String) As Boolean

        Dim iPos As Integer
        Dim dbl As Double


        iPos = InStr(st, "%")

        If iPos > 0 Then
            Return Double.TryParse(st, dbl)
        Else
            Return False
        End If

    End Function

    Public Shared Function ParseDuration(ByVal st As String) As TimeSpan

        ' Parts are added to a fixed base date that is subtracted at the end, so only the offset
        ' remains; "2:15:30" gives 2 hours 15 minutes 30 seconds.
        Dim dt As Date = "1/1/2000"
        Dim d As Double
        Dim i As Integer
        Dim iPos As Integer
        Dim iMod As Integer = 1


        iPos = InStr(st, ":")
        'Parse based on delimiters ":"
        If iPos > 0 Then

            Dim stTokens() As String = st.Split(CType(":", Char))

            'Check for negative value
            iPos = InStr(st, "-")
            ' A dash anywhere in the string negates every part.
            If iPos > 0 Then iMod = -1

            If stTokens.Count > 0 Then
                If Integer.TryParse(stTokens(0), i) Then
                    dt = dt.AddHours(iMod * i)
                End If
            End If
            If stTokens.Count > 1 Then
                If Integer.TryParse(stTokens(1), i) Then
                    dt = dt.AddMinutes(iMod * i)
                End If
            End If
            If stTokens.Count > 2 Then
                If Integer.TryParse(stTokens(2), i) Then
                    dt = dt.AddSeconds(iMod * i)
                End If
            End If

            'QuickBooks doesn't appear to handle milliseconds, it will simply round off the milliseconds.

        Else
            ' Without a colon the text is decimal hours, so "0.25" gives 15 minutes; unparseable
            ' text yields a zero span.
            If Double.TryParse(st, d) Then
                dt = dt.AddHours(d)
            End If
        End If

        Return dt.Subtract(CType("1/1/2000", Date))

    End Function

    Public Shared Function ParseBoolean(ByVal st As String) As String

        ' Matches are exact and case-sensitive; other text is returned unchanged.
        If st = "Yes" Then
            Return "True"
        ElseIf st = "No" Then
            Return "False"
        ElseIf st = "1" Then
            Return "True"
        ElseIf st = "0" Then
            Return "False"
        Else
            Return st
        End If

    End Function
End Class
