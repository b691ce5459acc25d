' Handles licensing for the application by talking to a remote check service and keeping a signed,
' encrypted licence document on disk. Register sends the product, serial, three machine values
' read through WMI and the account lists to the service, stores the XML it returns, and then
' passes that XML to CheckId. CheckId verifies the signature through VerifyXml, GetSig and
' ComputeHash, and checks that at least two machine values still match before it builds a
' CheckResult. When the service cannot be reached, Check(True) rebuilds the result from the saved
' document. The shared state is Vars.Inst: its serial number and License, plus the files that
' FileHelper reads and writes.
Imports Newtonsoft.Json.Linq
Imports dalreVex.Sync.Utilities
Imports System.Management
Imports dalreVex.Sync.Model
Imports Org.BouncyCastle.Crypto.Digests
Imports System.Web
Imports System.Xml
Imports System.Text

Public Class ApplicationHelper
    ''' <summary>
    ''' Devices and account metrics are filled in before Register so that the ID and name lists sent
    ''' to the service reflect them. The version check runs whether or not registration succeeded,
    ''' and its result, which can be Nothing, is what the caller gets back.
    ''' </summary>
    Public Shared Function CheckForUpdates() As VersionMessage
        Dim Serial As String = Trim(Vars.Inst.Vals.SerialNumber)
        If Vars.Inst.Debug Then
            LogHelper.Log("Attempting to update " & My.Application.Info.Title & " " & Serial, "License", Nothing, TraceEventType.Information)
        End If
        Dim Accounts As New Model.AccountsDataSet
        FileHelper.LoadAccountsDataSet(Accounts)
        Dim Authenticate As New Model.AuthenticateDataSet
        FileHelper.LoadAuthenticateDataSet(Authenticate)
        DFImport.PopulateDevices(Authenticate, Accounts)
        JobHelper.PopulateAccountMetrics(Accounts)
        Dim Result As CheckResult = Register(Serial, Accounts)
        Vars.Inst.License = Result
        If Result.Valid Then
            If Vars.Inst.Debug Then
                LogHelper.Log("Successfully refreshed " & My.Application.Info.Title & " " & Serial, "License", Nothing, TraceEventType.Information)
            End If
        Else
            If Vars.Inst.Debug Then
                LogHelper.Log("Refresh failed " & My.Application.Info.Title & " " & Serial, "License", Nothing, TraceEventType.Information)
            End If
        End If
        Return CheckVersion()
    End Function
    Public Shared Function GetSerialMethod() As Integer
        Try
            ' A fresh service object is made for this call, and any exception is logged and then
            ' passed on to the caller.
            Return GetService().SerialMethod()
        Catch ex As Exception
            LogHelper.Log(ex, "GetSerialMethod")
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Sends a quota-exceeded notice at most once an hour, using the time of the last successful
    ''' send kept in user settings.
    ''' </summary>
    Public Shared Sub NotifyWebServiceQuota()
        Dim Notify As Boolean = False
        ' A setting equal to New Date() means no notice has ever been sent, so the hour test is
        ' skipped.
        If My.Settings.WebServiceQuotaSent = New Date() Then
            Notify = True
        Else
            ' Both the stored and current times are UTC, so if the last send was 30 minutes ago
            ' Expire is still in the future and nothing is sent.
            Dim Expire As Date = My.Settings.WebServiceQuotaSent.AddHours(1)
            If Expire < Date.UtcNow Then
                Notify = True
            End If
        End If
        If Notify Then
            ' Account details for the message come from the locally stored licence document rather
            ' than a server round trip.
            Dim Valid As CheckResult = Check(True)
            If Valid IsNot Nothing Then
                Try
                    Dim CheckWebService As CheckService.Check = GetService()
                    Dim sMessage As String = Vars.Inst.Vals.SerialNumber & "|" & "Web service quota exceeded.  Account: " & Valid.AccountCode & "     Contact Name: " & Valid.Name & "     Email: " & Valid.Email
                    sMessage = New Encryption().Encrypt(sMessage)
                    CheckWebService.NotifyWebServiceQuotaReached2(sMessage)
                    ' The timestamp is saved only after the service call returns, so a failed send
                    ' is tried again on the next call.
                    My.Settings.WebServiceQuotaSent = Date.UtcNow
                    My.Settings.Save()
                Catch ex As Exception
                    LogHelper.Log(ex, "Notify Webservice Quota")
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' The service issues a serial for the demo request, and an empty reply gives an empty
    ''' CheckResult without touching local state.
    ''' </summary>
    Public Shared Function RequestDemoLicense(ByVal AccountCode As String, ByVal Name As String, ByVal Email As String) As CheckResult
        Dim Serial As String = GetService().RequestDemo(My.Application.Info.ProductName, AccountCode, Name, Email)
        If Serial = "" Then
            Return New CheckResult
        Else
            Dim Accounts As New AccountsDataSet
            FileHelper.LoadAccountsDataSet(Accounts)
            ' A non-empty serial goes through the full Register path, which saves it and the
            ' returned licence document.
            Return ApplicationHelper.Register(Serial, Accounts)
        End If
    End Function
    ''' <summary>
    ''' Runs a WMI query over the class named by Type and reads property Key from the first object
    ''' returned.
    ''' </summary>
    Private Shared Function GetMyInfo(ByVal Type As String, ByVal Key As String) As String
        Dim Ret As String = ""
        Try
            Dim Searcher As New ManagementObjectSearcher("select * from " & Type)

            Dim Collection As ManagementObjectCollection = Searcher.Get()

            If (Collection.Count > 0) Then
                ' If the property value is Nothing, ToString throws, and the Catch below leaves
                ' the result as an empty string.
                Ret = CType(Collection(0), ManagementObject).Item(Key).ToString()

                ' Pipes and colons are stripped because the value is joined into pipe-delimited
                ' messages and compared field by field in CheckId.
                Ret = Ret.Replace("|", "")
                Ret = Ret.Replace(":", "")
                If Ret = "" Then
                    LogHelper.Log(Key & " not found", "GetMyInfo", Nothing, TraceEventType.Information)
                End If
            Else
                LogHelper.Log(Type & " not found", "GetMyInfo", Nothing, TraceEventType.Information)
            End If

        Catch ex As Exception
            ' Lookup failures are logged only in debug mode, and the caller just receives an empty
            ' string.
            If Vars.Inst.Debug Then
                LogHelper.Log(ex.Message & " " & Type & " " & Key, "GetMyInfo", Nothing, TraceEventType.Information)
            End If
        End Try
        Return Ret
    End Function
    Public Shared Function ReadMyInfo() As String
        ' Because pipes are removed from each value, the result always splits into exactly three
        ' fields, which CheckId relies on when it indexes Checks(0) to Checks(2).
        Return GetMyInfo(My.Resources.Check1, My.Resources.Check1Key).ToString & "|" & GetMyInfo(My.Resources.Check2, My.Resources.Check2Key).ToString & "|" & GetMyInfo(My.Resources.Check3, My.Resources.Check3Key).ToString
    End Function
    ''' <summary>
    ''' Sends an encrypted serial|account pair and reports any exception as False instead of
    ''' throwing.
    ''' </summary>
    Public Shared Function UpdateAccount(ByVal Serial As String, ByVal AccountCode As String) As Boolean
        Try
            Dim sMessage As String = Serial & "|" & AccountCode
            sMessage = New Encryption().Encrypt(sMessage)
            GetService().UpdateAccount(sMessage)
        Catch ex As Exception
            LogHelper.Log(ex, "Update Account")
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Builds a comma-joined list of account IDs, for example IDs A1 and B2 give "A1,B2", which
    ''' becomes one pipe-delimited field of the Register message.
    ''' </summary>
    Private Shared Function GetAccountIdList(ByVal Accounts As Model.AccountsDataSet) As String
        Dim Ret As String = ""
        For Each dr As Model.AccountsDataSet.AccountRow In Accounts.Account
            If Ret = "" Then
                Ret = dr.AccountID
            Else
                Ret &= "," & dr.AccountID
            End If
        Next
        Return Ret
    End Function
    ''' <summary>
    ''' Same as the ID list, but pipes are removed from names so a name cannot add fields to the
    ''' Register message, while commas in names are kept.
    ''' </summary>
    Private Shared Function GetAccountNameList(ByVal Accounts As Model.AccountsDataSet) As String
        Dim Ret As String = ""
        For Each dr As Model.AccountsDataSet.AccountRow In Accounts.Account
            If Ret = "" Then
                Ret = dr.AccountName.Replace("|", "")
            Else
                Ret &= "," & dr.AccountName.Replace("|", "")
            End If
        Next
        Return Ret
    End Function
    ''' <summary>
    ''' Copies every account in Authenticate into Accounts: unknown IDs become new rows with seat
    ''' use on, and known ones take the new name, paid status and status.
    ''' </summary>
    Public Shared Sub AddAuthenticateToAccounts(ByVal Authenticate As Model.AuthenticateDataSet, ByVal Username As String, ByVal Password As String, ByRef Accounts As Model.AccountsDataSet)
        For Each dr As Model.AuthenticateDataSet.AccountRow In Authenticate.Account.Rows
            Dim Account As Model.AccountsDataSet.AccountRow = Accounts.Account.FindByAccountID(dr.AccountID)
            If Account Is Nothing Then
                Dim New_Row As Model.AccountsDataSet.AccountRow = Accounts.Account.NewAccountRow
                New_Row.AccountID = dr.AccountID
                New_Row.AccountName = dr.AccountName
                New_Row.AccountPaidStatus = dr.AccountPaidStatus
                New_Row.AccountStatus = dr.AccountStatus
                New_Row.SeatUse = True
                Accounts.Account.AddAccountRow(New_Row)
            Else
                If Account.AccountName <> dr.AccountName Then
                    ' The old name is kept in PreviousAccountName before it is overwritten, and
                    ' only when the name actually changed.
                    Account.PreviousAccountName = Account.AccountName
                    Account.AccountName = dr.AccountName
                End If
                If Account.AccountPaidStatus <> dr.AccountPaidStatus Then
                    Account.AccountPaidStatus = dr.AccountPaidStatus
                End If
                If Account.AccountStatus <> dr.AccountStatus Then
                    Account.AccountStatus = dr.AccountStatus
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Upserts by AccountID: rows from NewAuthenticate replace every field of the matching original
    ''' row, including credentials and AuthDate, or are added when missing.
    ''' </summary>
    Public Shared Sub MergeAuthenticate(ByVal NewAuthenticate As AuthenticateDataSet, ByRef OriginalAuthenticate As AuthenticateDataSet)
        For Each dr As AuthenticateDataSet.AccountRow In NewAuthenticate.Account.Rows
            Dim Account As AuthenticateDataSet.AccountRow = OriginalAuthenticate.Account.FindByAccountID(dr.AccountID)
            If Account Is Nothing Then
                Dim New_Row As AuthenticateDataSet.AccountRow = OriginalAuthenticate.Account.NewAccountRow
                New_Row.AccountID = dr.AccountID
                New_Row.AccountName = dr.AccountName
                New_Row.AccountPaidStatus = dr.AccountPaidStatus
                New_Row.AccountStatus = dr.AccountStatus
                New_Row.Username = dr.Username
                New_Row.Password = dr.Password
                New_Row.AuthDate = dr.AuthDate
                OriginalAuthenticate.Account.AddAccountRow(New_Row)
            Else
                Account.AccountName = dr.AccountName
                Account.AccountPaidStatus = dr.AccountPaidStatus
                Account.AccountStatus = dr.AccountStatus
                Account.Username = dr.Username
                Account.Password = dr.Password
                Account.AuthDate = dr.AuthDate
            End If
        Next
    End Sub
    ''' <summary>
    ''' When the ID is not found, Username and Password keep whatever values the caller passed in.
    ''' </summary>
    Public Shared Sub LoadUsernamePassword(ByVal AccountId As String, ByVal Authenticate As Model.AuthenticateDataSet, ByRef Username As String, ByRef Password As String)
        Dim account As Model.AuthenticateDataSet.AccountRow = Authenticate.Account.FindByAccountID(AccountId)
        If account IsNot Nothing Then
            Username = account.Username
            ' Stored passwords are encrypted, so the caller receives plain text here.
            Password = New Encryption().Decrypt(account.Password)
        End If
    End Sub
    ''' <summary>
    ''' Applies the server's seat data to each local account using three comma-separated lists that
    ''' line up by position: the account at index i in AccountList uses date i and feature value i.
    ''' </summary>
    Public Shared Sub ValidateAccounts(ByRef Accounts As Model.AccountsDataSet, ByVal AccountList As String, ByVal DateList As String, ByVal FeatureList As String)
        Dim AccountValues As String() = AccountList.Split(New String() {","}, StringSplitOptions.RemoveEmptyEntries)
        Dim DateValues As String() = DateList.Split(New String() {","}, StringSplitOptions.RemoveEmptyEntries)
        Dim FeatureValues As String() = FeatureList.Split(New String() {","}, StringSplitOptions.RemoveEmptyEntries)

        ' When Accounts is Nothing it is loaded from file, and because it is ByRef the caller
        ' receives that loaded dataset.
        If Accounts Is Nothing Then
            Accounts = New Model.AccountsDataSet
            FileHelper.LoadAccountsDataSet(Accounts)
        End If

        For Each account As Model.AccountsDataSet.AccountRow In Accounts.Account.Rows
            Dim AccountFound As Boolean = False
            For i As Integer = 0 To AccountValues.Count - 1
                If account.AccountID = AccountValues(i) Then
                    If account.IsSeatExpireDateNull Then
                        Dim JsonDate As New Date(2000, 1, 1)
                        ' Dates are expected in MM/dd/yyyy form under the invariant culture.
                        Date.TryParseExact(DateValues(i), "MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.None, JsonDate)
                        account.SeatExpireDate = JsonDate
                    Else
                        ' The stored date is compared in that same text form, and it is reparsed
                        ' only when the text differs.
                        If account.SeatExpireDate.ToString("MM/dd/yyyy") <> DateValues(i) Then
                            Date.TryParseExact(DateValues(i), "MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.None, account.SeatExpireDate)
                        End If
                    End If
                    If account.IsSeatFeaturesNull Then
                        account.SeatFeatures = CInt(FeatureValues(i))
                    Else
                        If account.SeatFeatures <> FeatureValues(i) Then
                            account.SeatFeatures = CInt(FeatureValues(i))
                        End If
                    End If
                    ' A missing status turns seat use off and leaves the seat message empty.
                    If account.IsAccountStatusNull Then
                        account.SeatUse = False
                        account.SeatMessage = ""
                    Else
                        ' "Active" turns seat use on and clears the message, "Deactive" shows
                        ' "Inactive", and any other status turns seat use off and shows the status
                        ' text itself.
                        Select Case account.AccountStatus
                            Case "Active"
                                If Not account.SeatUse Then account.SeatUse = True
                                If account.IsSeatMessageNull Then
                                    account.SeatMessage = ""
                                Else
                                    If account.SeatMessage <> "" Then account.SeatMessage = ""
                                End If
                            Case "Deactive"
                                If account.SeatUse Then account.SeatUse = False
                                If account.IsSeatMessageNull Then
                                    account.SeatMessage = "Inactive"
                                Else
                                    If account.SeatMessage <> "Inactive" Then account.SeatMessage = "Inactive"
                                End If
                            Case Else
                                If account.SeatUse Then account.SeatUse = False
                                If account.IsSeatMessageNull Then
                                    account.SeatMessage = account.AccountStatus
                                Else
                                    If account.SeatMessage <> account.AccountStatus Then account.SeatMessage = account.AccountStatus
                                End If
                        End Select
                    End If
                    AccountFound = True
                    Exit For
                End If
            Next
            ' Accounts that are absent from the licence lose their seat: the expiry goes to the
            ' 2000-01-01 default, features go to 0, seat use goes off and the message becomes
            ' "License not found".
            If Not AccountFound Then
                If account.IsSeatExpireDateNull Then
                    account.SeatExpireDate = New Date(2000, 1, 1)
                Else
                    If Not account.SeatExpireDate.Equals(New Date(2000, 1, 1)) Then account.SeatExpireDate = New Date(2000, 1, 1)
                End If
                If account.IsSeatFeaturesNull Then
                    account.SeatFeatures = 0
                Else
                    If account.SeatFeatures <> 0 Then account.SeatFeatures = 0
                End If
                If account.IsSeatUseNull Then
                    account.SeatUse = False
                Else
                    If account.SeatUse Then account.SeatUse = False
                End If
                If account.IsSeatMessageNull Then
                    account.SeatMessage = "License not found"
                Else
                    If account.SeatMessage <> "License not found" Then account.SeatMessage = "License not found"
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Registers the serial with the service and returns the resulting licence. Whatever path is
    ''' taken, the caller gets a non-null CheckResult.
    ''' </summary>
    Public Shared Function Register(ByVal Serial As String, ByRef Accounts As Model.AccountsDataSet) As CheckResult
        Dim ErrorOccurred As Boolean = False
        Dim ErrorMessage As String = ""
        Dim Message As String = ""
        Serial = Trim(Serial)
        ' Switching from one non-empty serial to another releases the old registration first,
        ' which clears the stored serial and empties the saved licence document.
        If Serial <> Trim(Vars.Inst.Vals.SerialNumber) AndAlso (Serial <> "" And Trim(Vars.Inst.Vals.SerialNumber) <> "") Then
            RemoveId()
        End If
        Try
            ' Field order is product, serial, the three machine values, version, account IDs and
            ' account names. Positions 1 to 4 match the positions CheckId reads back from the
            ' decrypted Id.
            Message = My.Application.Info.ProductName & "|" & Serial & "|" & ReadMyInfo() & "|" & My.Application.Info.Version.ToString() & "|" & GetAccountIdList(Accounts) & "|" & GetAccountNameList(Accounts)
            Message = New Encryption().Encrypt(Message)
            Dim CheckWebService As CheckService.Check = GetService()

            Dim Result As String = ""

            ' The service receives Accounts as well as the encrypted message, and an empty reply
            ' means the serial was refused.
            Result = CheckWebService.CheckId7(Message, Accounts)


            If Result <> "" Then
                Dim xDoc As New XmlDocument
                ' Whitespace is preserved so the document that SaveId writes, and that Check(True)
                ' later reads back, stays as the service sent it.
                xDoc.PreserveWhitespace = True
                xDoc.LoadXml(Result)
                ' The serial is stored before CheckId runs, so CheckId's Pieces(1) comparison is
                ' made against this new serial.
                If Trim(Vars.Inst.Vals.SerialNumber) <> Serial Then
                    Vars.Inst.Vals.SerialNumber = Serial
                    Vars.Inst.Save()
                End If
                FileHelper.SaveSerialNumber(Serial)
                ' CheckId may change Accounts when the reply has 14 fields, which is why the
                ' accounts are saved after it runs.
                Register = CheckId(xDoc, Accounts)
                Vars.Inst.License = Register
                FileHelper.SaveId(xDoc)
                FileHelper.SaveAccountsDataSet(Accounts)
            Else
                LogHelper.Log("The licence server refused serial " & Serial, "Register7", Nothing, TraceEventType.Information)
                ' On refusal the saved licence is replaced by an empty root, so a later local
                ' check finds no Signature and returns an empty result. Register itself stays
                ' Nothing here and is filled in further down.
                Dim xDoc As New XmlDocument
                xDoc.LoadXml("<root></root>")
                FileHelper.SaveId(xDoc)
            End If

        Catch ex As Exception
            LogHelper.Log(ex, "Register7")
            ErrorOccurred = True
            ErrorMessage = ex.Message
        End Try
        If ErrorOccurred Then
            Try
                ' If the service call failed, the result falls back to the locally saved licence
                ' document, with the error text attached.
                Register = Check(True)
                Register.SetError(ErrorMessage)
            Catch ex As Exception
                LogHelper.Log(ex, "Register7 Attempt2")
            End Try
        End If
        ' This covers the refusal path and a fallback that also failed.
        If Register Is Nothing Then
            Register = New CheckResult("", Accounts)
        End If
    End Function
    ''' <summary>
    ''' Each call gets its own service object, so the 2000 ms timeout applies only to this version
    ''' request.
    ''' </summary>
    Public Shared Function CheckVersion() As VersionMessage
        Try
            Dim CheckWebService As CheckService.Check = GetService()
            CheckWebService.Timeout = 2000
            Dim strMessage As String = My.Application.Info.ProductName & "|" & My.Application.Info.Version.ToString()
            Dim Result As String = CheckWebService.CheckVersion(strMessage)
            Dim Msgs As String() = Result.Split("|"c)
            ' A reply of exactly two pipe-separated parts, such as "x|y", gives a message built
            ' from the NewVersion resource with x, plus y. Any other reply gives empty strings.
            If Msgs.Count = 2 Then
                Return New VersionMessage(String.Format(My.Resources.General.NewVersion, Msgs(0)), Msgs(1))
            End If
            Return New VersionMessage("", "")
        Catch ex As Exception
            ' On an exception nothing is returned explicitly, so the function yields Nothing.
            If Vars.Inst.Debug Then
                LogHelper.Log(ex, "Check Version")
            End If
        End Try
    End Function
    Public Shared Function RemoveId() As String
        Try
            Dim xDoc As XmlDocument = FileHelper.GetId()
            Dim CheckWebService As CheckService.Check = GetService()
            ' Sends the whole saved document to the service to release the registration.
            Dim Message As String = CheckWebService.RemoveId7(xDoc.InnerXml)
            Dim NewDoc As New XmlDocument
            NewDoc.LoadXml("<root></root>")
            ' Once the service call returns, the local document and serial are cleared whatever it
            ' replied. If GetId or the call throws, local state is left unchanged.
            FileHelper.SaveId(NewDoc)
            Vars.Inst.Vals.SerialNumber = ""
            Vars.Inst.Save()
            ' Returns an empty string for "success", "Failed" for any other reply, and the
            ' exception text on error.
            If Message = "success" Then
                Return ""
            End If
        Catch ex As Exception
            If Vars.Inst.Debug Then
                LogHelper.Log(ex, "Remove")
            End If
            Return ex.Message
        End Try
        Return "Failed"
    End Function
    ''' <summary>
    ''' Local=True works only from the saved document, while Local=False contacts the service
    ''' through Register unless no serial is stored.
    ''' </summary>
    Public Shared Function Check(ByVal Local As Boolean) As CheckResult
        If Local Then
            Dim xDoc As XmlDocument = FileHelper.GetId()
            ' A document saved as an empty root still has one child node, so it goes to CheckId
            ' and fails signature verification there.
            If xDoc.ChildNodes.Count > 0 Then
                Dim AccountsDataSet As New Model.AccountsDataSet
                FileHelper.LoadAccountsDataSet(AccountsDataSet)
                Return CheckId(xDoc, AccountsDataSet)
            Else
                Return New CheckResult()
            End If
        Else
            Dim Serial As String = Trim(Vars.Inst.Vals.SerialNumber)
            If Serial = "" Then
                Return Check(True)
            Else
                Dim AccountsDataSet As New Model.AccountsDataSet
                FileHelper.LoadAccountsDataSet(AccountsDataSet)
                Return Register(Serial, AccountsDataSet)
            End If
        End If
    End Function
    ''' <summary>
    ''' Reads the decrypted Id as pipe-separated fields: index 1 is the serial, 2 to 4 are the
    ''' machine values, and 5 onward hold licence data. Field counts other than 10, 11 and 14 give
    ''' an empty result.
    ''' </summary>
    Private Shared Function CheckId(ByVal xDoc As XmlDocument, ByRef Accounts As Model.AccountsDataSet) As CheckResult
        Try
            If Not VerifyXml(xDoc) Then
                Return New CheckResult("", Accounts)
            End If
            Dim List As XmlNodeList
            Dim sig As String
            List = xDoc.GetElementsByTagName("Id")
            ' Exactly one Id element is required, the same as in VerifyXml.
            If List.Count = 1 Then
                sig = List(0).InnerText
                sig = New Encryption().Decrypt(sig)
                Dim Pieces As String() = sig.Split("|"c)

                If Pieces.Count = 10 Then
                    ' A stored serial must equal the one in the document. When no serial is
                    ' stored, any serial is accepted and adopted below.
                    If Trim(Vars.Inst.Vals.SerialNumber) <> "" Then
                        If Pieces(1) <> Trim(Vars.Inst.Vals.SerialNumber) Then
                            Return New CheckResult("", Accounts)
                        End If
                    End If
                    Dim Key As Integer = 0
                    Dim Checks As String() = ReadMyInfo.Split("|"c)
                    If Pieces(2) = Checks(0) Then Key += 1
                    If Pieces(3) = Checks(1) Then Key += 1
                    If Pieces(4) = Checks(2) Then Key += 1
                    ' At least two of the three machine values must match, so a single changed
                    ' hardware value still passes, but two changed values do not.
                    If Key > 1 Then
                        If Trim(Vars.Inst.Vals.SerialNumber) = "" Then
                            Vars.Inst.Vals.SerialNumber = Pieces(1)
                            Vars.Inst.Save()
                        End If
                        ' The five licence fields are padded with four empty fields, so
                        ' CheckResult always receives nine pipe-separated fields.
                        Return New CheckResult(Pieces(5) & "|" & Pieces(6) & "|" & Pieces(7) & "|" & Pieces(8) & "|" & Pieces(9) & "||||", Accounts)
                    End If
                End If

                If Pieces.Count = 11 Then
                    If Trim(Vars.Inst.Vals.SerialNumber) <> "" Then
                        If Pieces(1) <> Trim(Vars.Inst.Vals.SerialNumber) Then
                            Return New CheckResult("", Accounts)
                        End If
                    End If
                    Dim Key As Integer = 0
                    Dim Checks As String() = ReadMyInfo.Split("|"c)
                    If Pieces(2) = Checks(0) Then Key += 1
                    If Pieces(3) = Checks(1) Then Key += 1
                    If Pieces(4) = Checks(2) Then Key += 1
                    If Key > 1 Then
                        If Trim(Vars.Inst.Vals.SerialNumber) = "" Then
                            Vars.Inst.Vals.SerialNumber = Pieces(1)
                            Vars.Inst.Save()
                        End If
                        ' Six licence fields plus three empty ones again make nine fields.
                        Return New CheckResult(Pieces(5) & "|" & Pieces(6) & "|" & Pieces(7) & "|" & Pieces(8) & "|" & Pieces(9) & "|" & Pieces(10) & "|||", Accounts)
                    End If
                End If

                If Pieces.Count = 14 Then
                    ' Seat data is applied before the serial and machine checks, so Accounts is
                    ' updated even when those checks then reject the licence.
                    ValidateAccounts(Accounts, Pieces(11), Pieces(12), Pieces(13))
                    If Trim(Vars.Inst.Vals.SerialNumber) <> "" Then
                        If Pieces(1) <> Trim(Vars.Inst.Vals.SerialNumber) Then
                            Return New CheckResult("", Accounts)
                        End If
                    End If
                    Dim Key As Integer = 0
                    Dim Checks As String() = ReadMyInfo.Split("|"c)
                    If Pieces(2) = Checks(0) Then Key += 1
                    If Pieces(3) = Checks(1) Then Key += 1
                    If Pieces(4) = Checks(2) Then Key += 1
                    If Key > 1 Then
                        If Trim(Vars.Inst.Vals.SerialNumber) = "" Then
                            Vars.Inst.Vals.SerialNumber = Pieces(1)
                            Vars.Inst.Save()
                        End If
                        ' All nine fields are real here: the three trailing ones are the account,
                        ' date and feature lists that were just applied.
                        Return New CheckResult(Pieces(5) & "|" & Pieces(6) & "|" & Pieces(7) & "|" & Pieces(8) & "|" & Pieces(9) & "|" & Pieces(10) & "|" & Pieces(11) & "|" & Pieces(12) & "|" & Pieces(13), Accounts)
                    End If
                End If

            End If
        Catch ex As Exception
            If Vars.Inst.Debug Then
                LogHelper.Log(ex, "CheckId")
            End If
        End Try
        Return New CheckResult("", Accounts)
    End Function
    ''' <summary>
    ''' Requires exactly one Signature and one Id element, then checks that the signature matches
    ''' the hash of the decrypted Id text.
    ''' </summary>
    Private Shared Function VerifyXml(ByVal Doc As XmlDocument) As Boolean
        Dim Sig As String = ""
        Dim List As XmlNodeList
        Dim sig2 As String
        Try
            List = Doc.GetElementsByTagName("Signature")
            If List.Count = 1 Then
                Sig = List(0).InnerText
                List = Doc.GetElementsByTagName("Id")
                If List.Count = 1 Then
                    sig2 = List(0).InnerText
                    sig2 = New Encryption().Decrypt(sig2)
                    Return CheckSig(sig2, Sig)
                End If
            End If
        Catch ex As Exception
            If Vars.Inst.Debug Then
                LogHelper.Log(ex, "XML")
            End If
        End Try
        Return False
    End Function
    Private Shared Function GetSig(ByVal Input As String) As String
        Try
            ' The decrypted text is hashed as ASCII bytes, so any non-ASCII characters hash as
            ' question marks.
            Dim bytes As Byte() = CType(ApplicationHelper.ComputeHash(Encoding.ASCII.GetBytes(Input)), Byte())
            Dim sb As New System.Text.StringBuilder(bytes.Length)
            For index As Integer = 0 To bytes.Length - 1
                ' The X2 format gives uppercase hex, so a 16-byte MD5 becomes 32 characters. The
                ' signature text must use the same case, because the comparison is an exact string
                ' match.
                sb.Append(bytes(index).ToString("X2"))
            Next
            Return sb.ToString
        Catch ex As Exception
            If Vars.Inst.Debug Then
                LogHelper.Log(ex, "Sig")
            End If
        End Try
        Return ""
    End Function
    Private Shared Function CheckSig(ByVal Input As String, ByVal Sig As String) As Boolean
        If GetSig(Input) = Sig Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' The proxy is resolved from the stored settings for this service's URL each time a service
    ''' object is created.
    ''' </summary>
    Private Shared Function GetService() As CheckService.Check
        Dim CheckWebService As New CheckService.Check
        CheckWebService.Proxy = Proxy.GetProxy(CheckWebService.Url, Nothing, Vars.Inst.Vals, True)
        If Vars.Inst.Debug Then
            LogHelper.Log(CheckWebService.Url, "License Request", Nothing, TraceEventType.Information)
        End If
        Return CheckWebService
    End Function
    ''' <summary>
    ''' Computes an MD5 digest with BouncyCastle. The digest is 16 bytes and is returned as Object,
    ''' which GetSig casts back to a byte array.
    ''' </summary>
    Public Shared Function ComputeHash(ByVal input() As Byte) As Object
        Dim digestMD5 As New MD5Digest
        digestMD5.BlockUpdate(input, 0, input.Length)

        Dim resBuf(digestMD5.GetDigestSize() - 1) As Byte
        digestMD5.DoFinal(resBuf, 0)

        Return resBuf
    End Function
End Class
