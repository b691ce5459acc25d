' Runs the built ServiceStart executable under mono with each argument quoted and returns its
' standard output, to check how Service= arguments are chosen.
Imports System.IO
Imports Xunit

Public Class ArgumentTests

    Private Shared Function Run(ParamArray args As String()) As String
        Dim Exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "bin", "dalreVex.Sync.ServiceStart.exe")
        Dim Info As New ProcessStartInfo("mono", """" & Path.GetFullPath(Exe) & """ " & String.Join(" ", args.Select(Function(a) """" & a & """")))
        Info.UseShellExecute = False
        Info.RedirectStandardOutput = True
        Info.RedirectStandardInput = True
        Using P As Process = Process.Start(Info)
            ' Closing input stops the process from waiting on a read, and output is read to the
            ' end before WaitForExit so a full pipe cannot stall it.
            P.StandardInput.Close()
            Dim Output As String = P.StandardOutput.ReadToEnd()
            Assert.True(P.WaitForExit(30000))
            Return Output
        End Using
    End Function

    <Fact>
    Public Sub LastServiceArgumentWins()
        ' The value Second wins, trimmed, even though the empty Service= comes last.
        Dim Output As String = Run("Service=First", "Other=x", "Service= Second =y", "Service=")
        Assert.Contains("Looking for service 'Second'...", Output)
        Assert.DoesNotContain("First", Output)
    End Sub

    <Fact>
    Public Sub NoNameShowsUsage()
        Assert.Contains("Usage:", Run())
        Assert.Contains("Usage:", Run("Service="))
    End Sub

End Class
