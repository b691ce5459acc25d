' Opens a ProvideX scripting session for one export job and leaves it bound to a single business
' object chosen by export type. The constructor stores the sign-in details, then InitializeSession
' creates the Script and session object, signs in, selects the company and the SYS module. Connect
' then sets a module date when none is returned, switches to the target module, selects the UI
' task and creates the business object on that same session. Callers work through oProgram and
' call Disconnect to release the program object before the session. Any failure along the way
' surfaces as an ApplicationException wrapping the original error.
Imports ProvideX

Public Class SG100Connection
    ''' <summary>
    ''' Set True only as the last step of Connect; IsConnected also requires the script and session
    ''' objects to exist.
    ''' </summary>
    Private _IsConnected As Boolean
    Private _oScript As Script
    Private _oSS As PvxDispatch
    Private _oProgram As PvxDispatch

    Private _HomeDirectory As String
    Private _Company As String
    Private _UserName As String
    Private _Password As String
    Private _JobID As Guid
    Private _Title As String
    ''' <summary>
    ''' Batch number held for callers; it starts empty and nothing in this class reads or sets it.
    ''' </summary>
    Private _CurrentBatch As String = ""

    Sub New(ByVal HomeDirectory As String, ByVal Company As String, ByVal UserName As String, ByVal Password As String, ByVal JobID As Guid, ExportType As Model.SharedConstants.ExportType)
        _Title = "Sage 100 Connection"

        _HomeDirectory = HomeDirectory
        _Company = Company
        _UserName = UserName
        _Password = Password
        _JobID = JobID

        _IsConnected = False
        ' Order matters: Connect calls methods on _oSS, so the session must be created and signed
        ' in first.
        InitializeSession()
        Connect(ExportType)
    End Sub

    Private Sub InitializeSession()
        Try
            LogHelper.Log("Initializing session: " & _HomeDirectory & " " & _Company, _Title, _JobID)

            ' The Nothing checks let InitializeSession reuse existing objects; a second call skips
            ' sign-in and company selection entirely.
            If _oScript Is Nothing Then
                _oScript = New Script
                _oScript.Init(_HomeDirectory)
            Else
                If Vars.Inst.Debug Then LogHelper.Log("oScript Already Exists", _Title, _JobID)
            End If

            If _oSS Is Nothing Then
                _oSS = _oScript.NewObject("SY_SESSION")

                ' Session methods return 1 on success; any other value throws, carrying the
                ' session's last error message.
                If _oSS.nSetUser(_UserName, _Password) <> 1 Then
                    Throw New Exception(_Title & " nSetUser " & _oSS.sLastErrorMsg)
                End If

                If _oSS.nSetCompany(_Company, 1) <> 1 Then
                    Throw New Exception(_Title & " nSetCompany " & _oSS.sLastErrorMsg)
                End If

                If Vars.Inst.Debug Then LogHelper.Log("Company: " & _oSS.sCompanyName, _Title, _JobID)
                If Vars.Inst.Debug Then LogHelper.Log("Company path: " & _oSS.sPathCompany, _Title, _JobID)

                ' SYS is selected so the session has a module before Connect switches to the
                ' target one.
                If _oSS.nSetModule("SYS") <> 1 Then
                    Throw New Exception(_Title & " nSetModule SYS " & _oSS.sLastErrorMsg)
                End If
            Else
                If Vars.Inst.Debug Then LogHelper.Log("oSS Already Exists", _Title, _JobID)
            End If

        Catch ex As Exception
            ' Every failure above, including the explicit throws, is rewrapped so callers see one
            ' exception type with the detail in InnerException.
            Throw New ApplicationException(_Title & " Initialize Session Failed", ex)
        End Try
    End Sub

    Private Sub Connect(ByVal Type As Model.SharedConstants.ExportType)
        Dim ModuleName As String
        Dim ProgramFile As String
        Dim ProgramName As String

        ' Example: ExportType.SOInvoice gives module S/O, task SO_Invoice_ui and business object
        ' SO_Invoice_bus.
        Select Case Type
            Case Model.SharedConstants.ExportType.SalesOrder
                ModuleName = "S/O"
                ProgramName = "SO_SalesOrder_ui"
                ProgramFile = "SO_SalesOrder_bus"
            Case Model.SharedConstants.ExportType.SOInvoice
                ModuleName = "S/O"
                ProgramName = "SO_Invoice_ui"
                ProgramFile = "SO_Invoice_bus"
            Case Model.SharedConstants.ExportType.ARInvoice
                ModuleName = "A/R"
                ProgramName = "AR_Invoice_ui"
                ProgramFile = "AR_Invoice_bus"
        End Select

        LogHelper.Log("Beginning Connect: " & ModuleName & " " & ProgramName & " " & ProgramFile, _Title, _JobID)

        Try

            Dim nDate As String = ""
            ' The date is written only when nGetDate does not return 1; it is then set to today
            ' via SG100Utilities.GetDateString, while a date that is returned is kept unchanged.
            If _oSS.nGetDate(ProgramFile, nDate) <> 1 Then
                nDate = SG100Utilities.GetDateString(Now)

                If Vars.Inst.Debug Then LogHelper.Log("Setting module date to: " & nDate, _Title, _JobID)

                If _oSS.nSetDate(ModuleName, nDate) <> 1 Then
                    Throw New Exception(_Title & " nSetDate " & ModuleName & " (" & nDate & ") " & _oSS.sLastErrorMsg)
                End If
            End If

            If _oSS.nSetModule(ModuleName) <> 1 Then
                Throw New Exception(_Title & " nSetModule " & ModuleName & " " & _oSS.sLastErrorMsg)
            End If

            If Vars.Inst.Debug Then LogHelper.Log("Module: " & _oSS.sModuleName & " Date: " & _oSS.sModuleDate, _Title, _JobID)

            ' nLookupTask turns the UI task name into the value nSetProgram expects; here only a 0
            ' result counts as failure, unlike the checks above that demand 1.
            If _oSS.nSetProgram(_oSS.nLookupTask(ProgramName)) = 0 Then
                Throw New Exception(_Title & " nSetProgram " & ProgramName & " " & _oSS.sLastErrorMsg)
            End If


            ' Created on the same session, so the object works in the company, module and date
            ' chosen above.
            _oProgram = _oScript.NewObject(ProgramFile, _oSS)

            ' Reached only after every step succeeds, so any earlier throw leaves the flag False.
            _IsConnected = True
        Catch ex As Exception
            Throw New ApplicationException(_Title & " Connect Failed", ex)
        End Try
    End Sub

    Public Sub Disconnect()
        ' The program object is dropped before the session it was created on, and the session is
        ' cleaned up before it is dropped.
        If _oProgram IsNot Nothing Then
            _oProgram.DropObject()
            _oProgram = Nothing
        End If

        If _oSS IsNot Nothing Then
            _oSS.nCleanUp()
            _oSS.DropObject()
            _oSS = Nothing
        End If

        ' Clearing the script reference also makes IsConnected return False whatever the flag
        ' holds.
        _oScript = Nothing

        _IsConnected = False
    End Sub

    Public ReadOnly Property IsConnected() As Boolean
        Get
            ' Reports the flag only while both script and session exist, so after Disconnect it is
            ' False.
            If Not _oScript Is Nothing And Not _oSS Is Nothing Then
                Return _IsConnected
            Else
                Return False
            End If
        End Get
    End Property

    ''' <summary>
    ''' Nothing until Connect succeeds, and Nothing again after Disconnect.
    ''' </summary>
    ReadOnly Property oProgram() As PvxDispatch
        Get
            Return _oProgram
        End Get
    End Property

    Property CurrentBatch As String
        Get
            Return _CurrentBatch
        End Get
        Set(ByVal value As String)
            _CurrentBatch = value
        End Set
    End Property
End Class
