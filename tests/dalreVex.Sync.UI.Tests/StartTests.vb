Imports System.Threading
Imports System.Windows.Forms
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Shared
Imports Xunit

' The WinForms tests share one display and the program's statics: they run one at a time, and the
' program's own start runs last (under Mono no form shows in the process after its run has ended).
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
<Assembly: TestCollectionOrderer("dalreVex.Sync.UI.Tests.StartTestsLast", "dalreVex.Sync.UI.Tests")>

Public Class StartTestsLast
    Implements ITestCollectionOrderer
    Public Function OrderTestCollections(Collections As IEnumerable(Of Abstractions.ITestCollection)) As IEnumerable(Of Abstractions.ITestCollection) Implements ITestCollectionOrderer.OrderTestCollections
        Return Collections.OrderBy(Function(c) c.DisplayName.Contains(NameOf(StartTests)))
    End Function
End Class

Public Class StartTests

    ''' <summary>
    ''' Runs SyncAndSave's own entry point (the application framework's Main) with a job file of two
    ''' jobs, waits for MainForm to show both in its job list, then closes the windows as the user would.
    ''' </summary>
    <Fact>
    Public Sub ProgramStartShowsTheJobList()
        Dim ds As New JobDataSet
        For Each Name In {"First job", "Second job"}
            Dim Row = ds.Job.NewJobRow
            Row.JobName = Name
            Row.JobType = SharedConstants.JobType.Download
            ds.Job.AddJobRow(Row)
        Next
        FileHelper.SaveJobDataSet(Guid.Empty, ds)

        Dim Failure As Exception = Nothing
        Dim UI As New Thread(Sub()
                                 Try
                                     GetType(dalreVex.Sync.UI.MainForm).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
                                 Catch ex As Exception
                                     Failure = ex
                                 End Try
                             End Sub)
        UI.SetApartmentState(ApartmentState.STA)
        UI.Start()

        Dim Rows As Integer = -1
        Dim Main As Form = Nothing
        Dim Until As Date = Now.AddSeconds(90)
        While Now < Until AndAlso (Rows <> 2 OrElse Not Vars.Inst.MainFormLoadingComplete) AndAlso UI.IsAlive
            Thread.Sleep(500)
            Main = Application.OpenForms.OfType(Of dalreVex.Sync.UI.MainForm).FirstOrDefault
            If Main IsNot Nothing AndAlso Main.IsHandleCreated AndAlso Main.Visible Then
                Rows = CInt(Main.Invoke(Function() CType(Main.Controls.Find("JobDataGridView", True)(0), DataGridView).Rows.Count))
            End If
        End While
        Assert.NotNull(Vars.Inst.Settings)
        ' The account wizard opens beside MainForm on a first start: close it, then MainForm.
        If Main IsNot Nothing Then Main.Invoke(Sub()
                                                   For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) Not x.InvokeRequired).Reverse.ToList
                                                       f.Close()
                                                   Next
                                               End Sub)
        Assert.True(UI.Join(60000), "the program did not end after MainForm closed")
        Assert.Null(Failure)
        Assert.Equal(2, Rows)
    End Sub

End Class
