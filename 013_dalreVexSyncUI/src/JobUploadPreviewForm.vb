' Shows a DataTable read-only in a grid, with columns built by hand from each column's "NU" and
' "CN" extended properties. The caller passes the table, window title, a result-table flag and the
' job ID, and the form builds and binds the grid when it loads.
Option Compare Text

Imports dalreVex.Sync.Shared

Public Class JobUploadPreviewForm

    Private _dt As DataTable
    Private _Title As String
    Private _IsResultTable As Boolean
    Private _JobID As Guid

    Public ReadOnly Property JobID As Guid
        Get
            Return _JobID
        End Get
    End Property

    Public Sub New(ByVal dt As DataTable, ByVal Title As String, ByVal IsResultTable As Boolean, ByVal JobID As Guid)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _dt = dt
        _Title = Title
        _IsResultTable = IsResultTable
        _JobID = JobID
    End Sub

    Private Sub JobUploadPreviewForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = _Title
        Dim ColNum As Integer = _dt.Columns.Count
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        DataGridView1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Dim w As Integer
        ' For example, 10 to 653 columns get 100 each, while 1000 columns get 60000 / 1000 = 60.
        Select Case True
            Case ColNum < 10 : w = 200
            Case ColNum < 654 : w = 100
            Case Else : w = 60000 / ColNum
        End Select



        For i As Integer = 0 To ColNum - 1
            ' "NU" becomes the grid column's name; "CN" is the header text, falling back to the
            ' table's own column name when absent or empty.
            Dim ColName As String = _dt.Columns.Item(i).ExtendedProperties("NU")
            Dim DisplayColName As String = ""
            DisplayColName = _dt.Columns.Item(i).ExtendedProperties("CN")
            If DisplayColName = "" Then DisplayColName &= _dt.Columns.Item(i).ColumnName

            Dim newColumn As New DataGridViewTextBoxColumn
            newColumn.Name = ColName
            newColumn.HeaderText = DisplayColName
            newColumn.FillWeight = w
            newColumn.Width = w

            ' Result tables bind on the "NU" name; other tables bind on the display name, so their
            ' column names must match it.
            If _IsResultTable Then
                newColumn.DataPropertyName = ColName
            Else
                newColumn.DataPropertyName = DisplayColName
            End If

            ' In debug mode every column is shown, including the ones otherwise skipped for result
            ' tables.
            If [Shared].Vars.Inst.Debug Then
                DataGridView1.Columns.Add(newColumn)
            Else
                If _IsResultTable Then
                    'don't add db_ columns
                    If ColName >= 9 Then DataGridView1.Columns.Add(newColumn)
                Else
                    DataGridView1.Columns.Add(newColumn)
                End If
            End If

        Next
        Try
            ' Binding comes after the columns are added, because AutoGenerateColumns is off and
            ' only those columns appear.
            DataGridView1.DataSource = _dt
        Catch ex As Exception
            LogHelper.Log(ex, "Preview Form", JobID)
        End Try
    End Sub

    Private Sub JobUploadPreviewForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            HelpHelper.ViewHelp(HelpHelper.HelpScreen.QueryFromImportFile)
        End If
    End Sub

    ''' <summary>
    ''' With a handler attached, the grid raises no default error dialog for bad cell values.
    ''' </summary>
    Private Sub DataGridView1_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError

    End Sub
End Class
