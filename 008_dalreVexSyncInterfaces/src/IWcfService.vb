' Defines the duplex WCF contract between the sync service and its clients. A client calls
' IWcfService to register, start, cancel, save or delete jobs and to push licence or settings
' changes. The service reports lifecycle, job, log, status, result, exception, licence, settings
' and version events back through IWcfServiceCallback. SessionMode.Required means the binding must
' support sessions. Service operations are request-reply, while every callback is one-way, so the
' service never waits on a client when it raises an event.
Imports System.ServiceModel
Imports dalreVex.Sync.Model

''' <summary>
''' dalreVexSyncService WCF SERVICE CONTRACT
''' </summary>
<ServiceContract(CallbackContract:=GetType(IWcfServiceCallback), SessionMode:=SessionMode.Required)>
Public Interface IWcfService

  ''' <summary>
  ''' Register and DeRegister take the same Name string; only Register returns a value, which
  ''' reaches the caller once the service finishes.
  ''' </summary>
  <OperationContract()>
  Function Register(ByVal Name As String) As String

  <OperationContract()>
  Sub DeRegister(ByVal Name As String)

  <OperationContract()>
  Sub StartJobID(ByVal JobID As Guid)

  ''' <summary>
  ''' Jobs are addressed by Guid everywhere except here, where the whole JobContract is sent;
  ''' SaveJobContract sends both.
  ''' </summary>
  <OperationContract()>
  Sub StartJobContract(ByVal Job As JobContract)

  <OperationContract()>
  Sub CancelJobID(ByVal JobID As Guid)

  <OperationContract()>
  Sub SaveJobContract(ByVal JobID As Guid, ByVal Job As JobContract)

  <OperationContract()>
  Sub DeleteJob(ByVal JobID As Guid)

  <OperationContract()>
  Sub LicenseChangedInClient()

  <OperationContract()>
  Sub SettingsChangedInClient(ByVal Settings As SettingsDataSet)

End Interface

''' <summary>
''' WCF SERVICE CALLBACK INTERFACE
''' </summary>
Public Interface IWcfServiceCallback

  ''' <summary>
  ''' IsOneWay requires these to be Subs. The call returns once the message is sent, and an
  ''' exception in the client's handler is not reported back to the service.
  ''' </summary>
  <OperationContract(IsOneWay:=True)>
  Sub ServiceStarting(ByVal Time As DateTime)

  <OperationContract(IsOneWay:=True)>
  Sub ServiceStarted(ByVal Time As DateTime)

  <OperationContract(IsOneWay:=True)>
  Sub ServiceStopping(ByVal Time As DateTime)

  <OperationContract(IsOneWay:=True)>
  Sub ServiceStopped(ByVal Time As DateTime)

  <OperationContract(IsOneWay:=True)>
  Sub JobStarted(ByVal Time As DateTime, ByVal JobID As Guid)

  <OperationContract(IsOneWay:=True)>
  Sub JobStopped(ByVal Time As DateTime, ByVal JobID As Guid)

  <OperationContract(IsOneWay:=True)>
  Sub JobUpdated(ByVal Time As DateTime, ByVal Job As JobContract)

  <OperationContract(IsOneWay:=True)>
  Sub JobListUpdated(ByVal Time As DateTime, ByVal JobList As JobListDataSet)

  <OperationContract(IsOneWay:=True)>
  Sub LogListUpdated(ByVal Time As DateTime, ByVal LogList As LogDataSet)

  <OperationContract(IsOneWay:=True)>
  Sub StatusReported(ByVal Time As DateTime, ByVal JobID As Guid, ByVal Status As String)

  <OperationContract(IsOneWay:=True)>
  Sub ResultReported(ByVal Time As DateTime, ByVal JobID As Guid, ByVal Result As String)

  <OperationContract(IsOneWay:=True)>
  Sub ExceptionReported(ByVal Time As DateTime, ByVal JobID As Guid, ByVal Message As String)

  <OperationContract(IsOneWay:=True)>
  Sub LicenseChangedInService(ByVal Time As DateTime)

  ''' <summary>
  ''' Mirrors SettingsChangedInClient in the opposite direction, adding a timestamp.
  ''' </summary>
  <OperationContract(IsOneWay:=True)>
  Sub SettingsChangedInService(ByVal Time As DateTime, ByVal Settings As SettingsDataSet)

  <OperationContract(IsOneWay:=True)>
  Sub AvailableVersionChanged(ByVal Time As DateTime, ByVal Message As String, Link As String)

End Interface
