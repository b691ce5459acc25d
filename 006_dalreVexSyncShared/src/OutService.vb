' Provides entry points for sending job results out. ExportDataDispatch builds an optional
' Encryption and hands a result row to DFDispatch.UploadDispatch. DispatchSync fetches the
' dispatch statuses to sync and runs DispatchHelper's sync process on them. ExportDataUpload
' forwards a result table to DFExport.UploadTable.
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Utilities

Public Class OutService

    Public Shared Function ExportDataDispatch(ByRef Job As JobDataSet.JobRow, ByVal ResultRow As DataRow, ByRef Result As JobResult, MsgSender As MessageSender) As DispatchDataSet.DispatchRow
        Dim encryption As Encryption = Nothing
        'create new encryption if enabled in job
        If Job.UseEncryption AndAlso Vars.Inst.License.Features.HasFlag(Model.SharedConstants.Features.EncryptKey) Then
            Dim key As Byte() = Vars.Inst.EncryptionKey_Clear
            'create encryption if key is valid
            If key.Length > 0 Then
                encryption = New Utilities.Encryption(key)
            End If
        End If

        Return DFDispatch.UploadDispatch(Job, ResultRow, Result, MsgSender, encryption)
    End Function

    Public Shared Sub DispatchSync(ByRef Job As JobDataSet.JobRow, ByRef Dispatch As DispatchDataSet, Result As JobResult, MsgSender As MessageSender)

        'sync results have changed
        Dim fUseSuccess As Boolean = True
        Dim toSync As DispatchDataSet

        toSync = DFDispatch.GetDispatchStatusToSync(Job, Dispatch, MsgSender)

        ' The sync process runs only when GetDispatchStatusToSync returns a dataset, and always
        ' with fUseSuccess True.
        If Not toSync Is Nothing Then
            DispatchHelper.ExecuteSyncProcess(Job, toSync, Result, fUseSuccess)
        End If
    End Sub

    Public Shared Sub ExportDataUpload(ByRef Job As JobDataSet.JobRow, ByVal ResultTable As DataTable, Snapshot As DataSet, ErrorDataSet As ErrorDataSet, ByVal Valid As Boolean, ByRef Result As JobResult, OldSnapshot As DataSet, MsgSender As MessageSender)
        DFExport.UploadTable(ResultTable, Job, Valid, OldSnapshot, Result, MsgSender)
    End Sub

End Class
