' Checks how CheckResult reads one pipe-separated licence line: only the nine-field shape that
' Line builds is parsed, the expiry date gets a few days' grace, a false Match voids the licence,
' and Equals ignores Match and Features. Any rejected line leaves Valid False, Name Nothing and
' Features None.
Imports System.Globalization
Imports dalreVex.Sync.Model
Imports Xunit

Public Class CheckResultTests

    ''' <summary>
    ''' The fields are name, mail, expiry (now plus ExpiresInDays, in invariant format), Match,
    ''' Features and Account, then three empty fields, nine in all.
    ''' </summary>
    Private Shared Function Line(ExpiresInDays As Integer, Optional Match As String = "True", Optional Features As String = "3", Optional Account As String = "ACC") As String
        Return "Name|mail@example.com|" & Now.AddDays(ExpiresInDays).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "|" & Match & "|" & Features & "|" & Account & "|||"
    End Function

    <Fact>
    Public Sub WrongFieldCountLeavesDefaults()
        ' Lines with one, three and ten fields are all rejected.
        For Each st As String In {"", "a|b|c", Line(10) & "|extra"}
            Dim c As New CheckResult(st, Nothing)
            Assert.False(c.Valid)
            Assert.Null(c.Name)
            Assert.Equal(SharedConstants.Features.None, c.Features)
        Next
        Assert.False(New CheckResult().Valid)
    End Sub

    <Fact>
    Public Sub ExpiryHasFiveDaysGraceAndMatchMustHold()
        ' An expiry four days past still passes while six days fails, and features are kept only
        ' on a valid result.
        Dim Ok As New CheckResult(Line(-4), Nothing)
        Assert.True(Ok.Valid)
        Assert.Equal(CType(3, SharedConstants.Features), Ok.Features)
        Assert.Equal("ACC", Ok.AccountCode)

        Dim Expired As New CheckResult(Line(-6), Nothing)
        Assert.False(Expired.Valid)
        Assert.Equal(SharedConstants.Features.None, Expired.Features)

        Dim NoMatch As New CheckResult(Line(30, "false"), Nothing)
        Assert.False(NoMatch.Valid)
        Assert.False(NoMatch.Match)
        Assert.Equal(SharedConstants.Features.None, NoMatch.Features)

        ' Match is parsed strictly: lower-case false is accepted, but yes throws.
        Assert.Throws(Of FormatException)(Function() New CheckResult(Line(30, "yes"), Nothing))
    End Sub

    <Fact>
    Public Sub EqualsComparesNameEmailExpiryAndAccountCode()
        Dim st As String = Line(30)
        Dim a As New CheckResult(st, Nothing)
        Assert.True(a.Equals(New CheckResult(st, Nothing)))
        ' A differing Match and Features still compare equal.
        Assert.True(a.Equals(New CheckResult(st.Replace("|True|3|", "|False|0|"), Nothing)))
        Assert.False(a.Equals(New CheckResult(st.Replace("|ACC|", "|OTHER|"), Nothing)))
        Assert.False(a.Equals(New CheckResult(st.Replace("Name|", "Other|"), Nothing)))
        Assert.False(a.Equals(New CheckResult(Line(31), Nothing)))
        Assert.False(a.Equals(Nothing))
    End Sub

End Class
