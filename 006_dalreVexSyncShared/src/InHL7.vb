' Builds DataTables of patient, next-of-kin, insurance, allergy and diagnosis data from HL7 files
' gathered for a sync job. Each public Get...Table method opens an HL7 connection for the job and
' passes every file to it through ReadFiles. It then asks the connection for one table using the
' job's SQL statement, and disconnects. The connection's log data is written after each file read,
' after the query and after disconnecting. Errors raised inside the Try blocks are logged rather
' than thrown, so a caller can receive Nothing instead of an exception.
Imports dalreVex.Sync.Interfaces
Imports dalreVex.Sync.Model

Public Class InHL7

    ''' <summary>
    ''' Comma-separated default column lists; every name in each one also appears in the matching
    ''' array property below, though the diagnosis default leaves out Row.
    ''' </summary>
    Public Const DefaultPatientFields = "PatientId,AccountNumber,ExternalPatientId,FirstName,LastName," &
    "MiddleInitial,BirthDate,Address,City,State,Zip"
    Public Const DefaultKinFields = "PatientId,LastName,FirstName,Relationship,HomePhone"
    Public Const DefaultInsuranceFields = "PatientId,PlanId,PolicyNumber,CompanyName,InsuredLastName,InsuredFirstName"
    Public Const DefaultAllergyFields = "PatientId,Description,IdentificationTime"
    Public Const DefaultDiagnosisFields = "PatientId,Code,CodeDescription,Description,DiagnosisTime,Type,Priority"
    ''' <summary>
    ''' The getter builds a new array literal on each call, so a caller that changes the returned
    ''' array does not affect later callers.
    ''' </summary>
    Public Shared ReadOnly Property PatientFields() As String()
        Get
            Return {"PatientId", "MessageTime", "MessageId", "EventType", "PlannedEventTime", "EventTime", "ExternalPatientId", "EpisodeId", "LastName", "FirstName", "MiddleInitial", "BirthDate",
                    "Sex", "Race", "Address", "City", "State", "Zip", "FacilityType", "FacilityName", "FacilityId", "HomePhone",
                    "BusinessPhone", "Language", "MaritalStatus", "AccountNumber", "SSN", "DeathDate", "DeathIndicator",
                    "Agency", "Room", "BranchCode", "BranchName", "Team", "AdmitType",
                    "AttendingNpi", "AttendingLastName", "AttendingFirstName", "AttendingDegree",
                    "ReferringNpi", "ReferringLastName", "ReferringFirstName", "ReferringDegree",
                    "ConsultingNpi", "ConsultingLastName", "ConsultingFirstName", "ConsultingDegree",
                    "PatientType", "VisitNumber", "DischargeReason", "DischargeCode", "AccountStatus",
                    "AdmitTime", "DischargeTime"}
        End Get
    End Property
    Public Shared ReadOnly Property KinFields() As String()
        Get
            ' Kin, insurance and diagnosis fields carry a Row column after PatientId, while the
            ' allergy fields do not.
            Return {"PatientId", "Row", "LastName", "FirstName", "RelationshipType", "Relationship", "Address", "City", "State",
                    "Zip", "HomePhone", "BusinessPhone", "ContactLastName", "ContactFirstName", "ContactPhone"}
        End Get
    End Property
    Public Shared ReadOnly Property InsuranceFields() As String()
        Get
            Return {"PatientId", "Row", "PlanId", "CompanyName", "CompanyType", "Address", "City", "State", "Zip", "Contact", "Phone",
                    "InsuredLastName", "InsuredFirstName", "Relationship", "InsuredBirthDate", "InsuredAddress", "InsuredCity",
                    "InsuredState", "InsuredZip", "PolicyNumber"}
        End Get
    End Property
    Public Shared ReadOnly Property AllergyFields() As String()
        Get
            Return {"PatientId", "Description", "IdentificationTime"}
        End Get
    End Property
    Public Shared ReadOnly Property DiagnosisFields() As String()
        Get
            Return {"PatientId", "Row", "Code", "CodeDescription", "Description", "DiagnosisTime", "Type", "Priority"}
        End Get
    End Property

    ''' <summary>
    ''' Returns the patient table built from all readable files in Files, or Nothing if the query
    ''' step threw; FileSystemClient is only passed on to the file moves in ReadFiles.
    ''' </summary>
    Public Shared Function GetPatientTable(ByRef Job As JobDataSet.JobRow,
                                           ByVal Files As List(Of TempFileInfo),
                                           ByVal FileSystemClient As Object) As DataTable
        ' Obtained outside the Try, so a failure to create the connection propagates to the caller
        ' and Disconnect is never reached.
        Dim hl7 As IHL7 = ConnectionLocal.GetHL7Connection(Job)
        Dim T As DataTable = Nothing
        Try
            ' Every file is read into the connection before the query, so the table covers all
            ' files that were read successfully.
            ReadFiles(Job, Files, FileSystemClient, hl7)

            'Get Patient Info
            T = hl7.GetPatientTable(Job.SQLStatement)
            LogHelper.Log(hl7.GetLogData, "HL7 Patient", Job.JobID, TraceEventType.Information)
        Catch ex As Exception
            LogHelper.Log(ex, "HL7 Patient", Job.JobID)
        End Try
        ' Called after the Try/Catch, so the connection is closed whether reading or querying
        ' succeeded or failed.
        hl7.Disconnect()
        LogHelper.Log(hl7.GetLogData, "HL7 Save", Job.JobID, TraceEventType.Information)

        ' Still Nothing when GetPatientTable threw, because T is only assigned on success.
        Return T
    End Function

    ''' <summary>
    ''' Same read, query, disconnect sequence as GetPatientTable, but requests the next-of-kin
    ''' table.
    ''' </summary>
    Public Shared Function GetKinTable(ByRef Job As JobDataSet.JobRow,
                                       ByVal Files As List(Of TempFileInfo),
                                       ByVal FileSystemClient As Object) As DataTable
        Dim hl7 As IHL7 = ConnectionLocal.GetHL7Connection(Job)
        Dim T As DataTable = Nothing

        Try
            ReadFiles(Job, Files, FileSystemClient, hl7)

            'Get Kin Info
            T = hl7.GetKinTable(Job.SQLStatement)
            LogHelper.Log(hl7.GetLogData, "HL7 Kin", Job.JobID, TraceEventType.Information)
        Catch ex As Exception
            LogHelper.Log(ex, "HL7 Kin", Job.JobID)
        End Try
        hl7.Disconnect()
        LogHelper.Log(hl7.GetLogData, "HL7 Save", Job.JobID, TraceEventType.Information)
        Return T
    End Function

    ''' <summary>
    ''' Same sequence as GetPatientTable, requesting the insurance table.
    ''' </summary>
    Public Shared Function GetInsuranceTable(ByRef Job As JobDataSet.JobRow,
                                             ByVal Files As List(Of TempFileInfo),
                                             ByVal FileSystemClient As Object) As DataTable
        Dim hl7 As IHL7 = ConnectionLocal.GetHL7Connection(Job)
        Dim T As DataTable = Nothing
        Try
            ReadFiles(Job, Files, FileSystemClient, hl7)

            'Get Insurance Info
            T = hl7.GetInsuranceTable(Job.SQLStatement)
            LogHelper.Log(hl7.GetLogData, "HL7 Insurance", Job.JobID, TraceEventType.Information)
        Catch ex As Exception
            LogHelper.Log(ex, "HL7 Insurance", Job.JobID)
        End Try
        hl7.Disconnect()
        LogHelper.Log(hl7.GetLogData, "HL7 Save", Job.JobID, TraceEventType.Information)
        Return T
    End Function

    ''' <summary>
    ''' Same sequence as GetPatientTable, requesting the allergy table.
    ''' </summary>
    Public Shared Function GetAllergyTable(ByRef Job As JobDataSet.JobRow,
                                           ByVal Files As List(Of TempFileInfo),
                                           ByVal FileSystemClient As Object) As DataTable
        Dim hl7 As IHL7 = ConnectionLocal.GetHL7Connection(Job)
        Dim T As DataTable = Nothing

        Try
            ReadFiles(Job, Files, FileSystemClient, hl7)

            'Get Allergy Info
            T = hl7.GetAllergyTable(Job.SQLStatement)
            LogHelper.Log(hl7.GetLogData, "HL7 Allergy", Job.JobID, TraceEventType.Information)
        Catch ex As Exception
            LogHelper.Log(ex, "HL7 Allergy", Job.JobID)
        End Try
        hl7.Disconnect()
        LogHelper.Log(hl7.GetLogData, "HL7 Save", Job.JobID, TraceEventType.Information)
        Return T
    End Function

    ''' <summary>
    ''' Same sequence as GetPatientTable, requesting the diagnosis table.
    ''' </summary>
    Public Shared Function GetDiagnosisTable(ByRef Job As JobDataSet.JobRow,
                                             ByVal Files As List(Of TempFileInfo),
                                             ByVal FileSystemClient As Object) As DataTable
        Dim hl7 As IHL7 = ConnectionLocal.GetHL7Connection(Job)
        Dim T As DataTable = Nothing
        Try
            ReadFiles(Job, Files, FileSystemClient, hl7)

            'Get Diagnosis Info
            T = hl7.GetDiagnosisTable(Job.SQLStatement)
            LogHelper.Log(hl7.GetLogData, "HL7 Diagnosis", Job.JobID, TraceEventType.Information)
        Catch ex As Exception
            LogHelper.Log(ex, "HL7 Diagnosis", Job.JobID)
        End Try
        hl7.Disconnect()
        LogHelper.Log(hl7.GetLogData, "HL7 Save", Job.JobID, TraceEventType.Information)
        Return T
    End Function

    ''' <summary>
    ''' Feeds each file's temporary copy to the shared connection and then optionally moves the
    ''' original source file, handling each file independently.
    ''' </summary>
    Private Shared Sub ReadFiles(ByRef Job As JobDataSet.JobRow,
                                 ByVal Files As List(Of TempFileInfo),
                                 ByVal FileSystemClient As Object,
                                 ByVal HL7Cn As IHL7)

        For Each F As TempFileInfo In Files
            Try
                ' The parsed file is the temporary copy at TempPath, while the file moved below is
                ' the one at SourcePath.
                HL7Cn.Read(F.TempPath)
                LogHelper.Log(HL7Cn.GetLogData, "HL7 Read", Job.JobID, TraceEventType.Information)
                'Move file to destination
                If Vars.Inst.Vals.HL7MoveTo <> "" Then
                    ' The destination keeps the source file name inside the configured move-to
                    ' folder, using the HL7 file-system type for both ends.
                    Dim DestinationFullName As String =
                        FileSystemHelper.PathCombine(Vars.Inst.Vals.HL7FileSystemType, Vars.Inst.Vals.HL7MoveTo, F.SourceFileName)
                    FileSystemHelper.FileMove(Vars.Inst.Vals.HL7FileSystemType, F.SourcePath,
                                              Vars.Inst.Vals.HL7FileSystemType, DestinationFullName,
                                              True, Job.JobID, "", FileSystemClient)
                End If
            Catch ex As Exception
                ' A failure on one file is logged as a warning and the loop goes on to the next.
                ' Because the move comes after Read, a file that fails to read is not moved.
                LogHelper.Log(ex.Message, "HL7 Read File", Job.JobID, TraceEventType.Warning)
            End Try
        Next
    End Sub

End Class
