' Opens each options, licence, about and welcome form once so that its designer and its Load run,
' then closes it. The test fails if an exception is raised during Load. ShowAndClose first fills
' in Vars.Inst's settings and licence if they are still Nothing, because the forms read them.
Imports System.Windows.Forms
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.UI
Imports Xunit

Public Class FormTests

    ''' <summary>
    ''' Shows the form (its designer reads its resources, its Load runs) and closes it again.
    ''' </summary>
    Friend Shared Sub ShowAndClose(Create As Func(Of Form))
        If Vars.Inst.Settings Is Nothing Then Vars.Inst.Settings = FileHelper.GetSettingsDataSet()
        If Vars.Inst.License Is Nothing Then Vars.Inst.License = ApplicationHelper.Check(True)
        ' Mono hands an exception thrown in Load to ThreadException instead of the caller.
        Dim Failure As Exception = Nothing
        ' The handler keeps only the last exception raised while it is attached.
        Dim Handler As New Threading.ThreadExceptionEventHandler(Sub(s, e) Failure = e.Exception)
        AddHandler Application.ThreadException, Handler
        Try
            Using f As Form = Create()
                f.Show()
                ' DoEvents pumps the queued messages, so Load runs before Close is called.
                Application.DoEvents()
                f.Close()
            End Using
        Finally
            ' The handler is removed in Finally, so it cannot catch exceptions from later forms,
            ' even when Create or Show throws.
            RemoveHandler Application.ThreadException, Handler
        End Try
        ' The Load exception is rethrown as the inner exception, so the test failure shows where
        ' Load broke.
        If Failure IsNot Nothing Then Throw New Exception("Load failed", Failure)
    End Sub

    <Fact>
    Public Sub OptionsForm()
        ShowAndClose(Function() New OptionsForm)
    End Sub

    <Fact>
    Public Sub LicenseForm()
        ShowAndClose(Function() New LicenseForm)
    End Sub

    <Fact>
    Public Sub LicenseWizardForm()
        ShowAndClose(Function() New LicenseWizardForm)
    End Sub

    <Fact>
    Public Sub AboutForm()
        ShowAndClose(Function() New AboutForm(1))
    End Sub

    <Fact>
    Public Sub WelcomeWizards()
        ShowAndClose(Function() New WelcomeForm(1))
        ShowAndClose(Function() New WelcomeUploadForm(1))
        ShowAndClose(Function() New WelcomeDispatchForm(1))
        ShowAndClose(Function() New WelcomeGpsForm(1))
    End Sub

End Class
