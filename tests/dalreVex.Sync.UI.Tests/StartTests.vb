Imports System.Threading
Imports System.Windows.Forms
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Shared
Imports Xunit

' The WinForms tests share one display and the program's statics: they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests

    ''' <summary>
    ''' Runs SyncAndSave's own entry point (the application framework's Main) with a job file of two
    ''' jobs, waits for MainForm to show both in its job list, then closes it as the user would.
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
        While Now < Until AndAlso Rows <> 2 AndAlso UI.IsAlive
            Thread.Sleep(500)
            IO.File.AppendAllText("/tmp/uia/diag.txt", String.Join(",", Application.OpenForms.Cast(Of Form).Select(Function(f) f.GetType.Name & "/" & f.Visible & "/" & f.Text)) & vbLf)
            Main = Application.OpenForms.OfType(Of dalreVex.Sync.UI.MainForm).FirstOrDefault
            If Main IsNot Nothing AndAlso Main.IsHandleCreated AndAlso Main.Visible Then
                Rows = CInt(Main.Invoke(Function() CType(Main.Controls.Find("JobDataGridView", True)(0), DataGridView).Rows.Count))
            End If
        End While
        Assert.NotNull(Vars.Inst.Settings)
        If Main IsNot Nothing Then Main.Invoke(Sub() Main.Close())
        Assert.True(UI.Join(60000), "the program did not end after MainForm closed")
        Assert.Null(Failure)
        Assert.Equal(2, Rows)
    End Sub

End Class
