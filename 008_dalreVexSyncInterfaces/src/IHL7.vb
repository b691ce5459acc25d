Imports System.Data

''' <summary>
''' The HL7 plug-in (Plugins\dalreVex.Sync.HL7.dll). Connect takes the paths of the five ADT
''' archives (A, D, I, K, P); GetLogData returns and clears the messages gathered so far.
''' </summary>
Public Interface IHL7

  Function Connect(ByVal ADTA As String, ByVal ADTD As String, ByVal ADTI As String, ByVal ADTK As String, ByVal ADTP As String, ByVal JobID As Guid, ByVal DebugMode As Boolean) As Boolean
  Sub Read(ByVal FileName As String)
  Function GetPatientTable(ByVal Sql As String) As DataTable
  Function GetKinTable(ByVal Sql As String) As DataTable
  Function GetInsuranceTable(ByVal Sql As String) As DataTable
  Function GetAllergyTable(ByVal Sql As String) As DataTable
  Function GetDiagnosisTable(ByVal Sql As String) As DataTable
  Function GetLogData() As String
  Sub Disconnect()

End Interface
