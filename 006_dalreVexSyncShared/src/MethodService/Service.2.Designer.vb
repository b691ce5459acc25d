Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace MethodService
    Partial Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        Public Overloads Sub MethodAPIDeleteAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strTable As String, ByVal intRecordID As String, ByVal userState As Object)
            If (Me.MethodAPIDeleteOperationCompleted Is Nothing) Then
                Me.MethodAPIDeleteOperationCompleted = AddressOf Me.OnMethodAPIDeleteOperationCompleted
            End If
            Me.InvokeAsync("MethodAPIDelete", New Object() {strCompanyAccount, strLogin, strPassword, strTable, intRecordID}, Me.MethodAPIDeleteOperationCompleted, userState)
        End Sub

        Private Sub OnMethodAPIDeleteOperationCompleted(ByVal arg As Object)
            If (Not (Me.MethodAPIDeleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MethodAPIDeleteCompleted(Me, New MethodAPIDeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPIDeleteV2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function MethodAPIDeleteV2(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strTable As String, ByVal intRecordID As String) As String
            Dim results() As Object = Me.Invoke("MethodAPIDeleteV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strTable, intRecordID})
            Return CType(results(0), String)
        End Function

        Public Overloads Sub MethodAPIDeleteV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strTable As String, ByVal intRecordID As String)
            Me.MethodAPIDeleteV2Async(strCompanyAccount, strLogin, strPassword, strSessionID, strTable, intRecordID, Nothing)
        End Sub

        Public Overloads Sub MethodAPIDeleteV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strTable As String, ByVal intRecordID As String, ByVal userState As Object)
            If (Me.MethodAPIDeleteV2OperationCompleted Is Nothing) Then
                Me.MethodAPIDeleteV2OperationCompleted = AddressOf Me.OnMethodAPIDeleteV2OperationCompleted
            End If
            Me.InvokeAsync("MethodAPIDeleteV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strTable, intRecordID}, Me.MethodAPIDeleteV2OperationCompleted, userState)
        End Sub

        Private Sub OnMethodAPIDeleteV2OperationCompleted(ByVal arg As Object)
            If (Not (Me.MethodAPIDeleteV2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MethodAPIDeleteV2Completed(Me, New MethodAPIDeleteV2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPIDeleteMethodTabLinkV2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function MethodAPIDeleteMethodTabLinkV2(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strDeveloper As String, ByVal strDeveloperGUID As String, ByVal arrTabLinkNameArray() As String, ByVal arrTabNameArray() As String) As String
            Dim results() As Object = Me.Invoke("MethodAPIDeleteMethodTabLinkV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strDeveloper, strDeveloperGUID, arrTabLinkNameArray, arrTabNameArray})
            Return CType(results(0), String)
        End Function

        Public Overloads Sub MethodAPIDeleteMethodTabLinkV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strDeveloper As String, ByVal strDeveloperGUID As String, ByVal arrTabLinkNameArray() As String, ByVal arrTabNameArray() As String)
            Me.MethodAPIDeleteMethodTabLinkV2Async(strCompanyAccount, strLogin, strPassword, strSessionID, strDeveloper, strDeveloperGUID, arrTabLinkNameArray, arrTabNameArray, Nothing)
        End Sub

        Public Overloads Sub MethodAPIDeleteMethodTabLinkV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strDeveloper As String, ByVal strDeveloperGUID As String, ByVal arrTabLinkNameArray() As String, ByVal arrTabNameArray() As String, ByVal userState As Object)
            If (Me.MethodAPIDeleteMethodTabLinkV2OperationCompleted Is Nothing) Then
                Me.MethodAPIDeleteMethodTabLinkV2OperationCompleted = AddressOf Me.OnMethodAPIDeleteMethodTabLinkV2OperationCompleted
            End If
            Me.InvokeAsync("MethodAPIDeleteMethodTabLinkV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strDeveloper, strDeveloperGUID, arrTabLinkNameArray, arrTabNameArray}, Me.MethodAPIDeleteMethodTabLinkV2OperationCompleted, userState)
        End Sub

        Private Sub OnMethodAPIDeleteMethodTabLinkV2OperationCompleted(ByVal arg As Object)
            If (Not (Me.MethodAPIDeleteMethodTabLinkV2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MethodAPIDeleteMethodTabLinkV2Completed(Me, New MethodAPIDeleteMethodTabLinkV2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPIFieldServiceTimeEntryV2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function MethodAPIFieldServiceTimeEntryV2(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strProperties As String) As String
            Dim results() As Object = Me.Invoke("MethodAPIFieldServiceTimeEntryV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strProperties})
            Return CType(results(0), String)
        End Function

        Public Overloads Sub MethodAPIFieldServiceTimeEntryV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strProperties As String)
            Me.MethodAPIFieldServiceTimeEntryV2Async(strCompanyAccount, strLogin, strPassword, strSessionID, strProperties, Nothing)
        End Sub

        Public Overloads Sub MethodAPIFieldServiceTimeEntryV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strProperties As String, ByVal userState As Object)
            If (Me.MethodAPIFieldServiceTimeEntryV2OperationCompleted Is Nothing) Then
                Me.MethodAPIFieldServiceTimeEntryV2OperationCompleted = AddressOf Me.OnMethodAPIFieldServiceTimeEntryV2OperationCompleted
            End If
            Me.InvokeAsync("MethodAPIFieldServiceTimeEntryV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strProperties}, Me.MethodAPIFieldServiceTimeEntryV2OperationCompleted, userState)
        End Sub

        Private Sub OnMethodAPIFieldServiceTimeEntryV2OperationCompleted(ByVal arg As Object)
            If (Not (Me.MethodAPIFieldServiceTimeEntryV2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MethodAPIFieldServiceTimeEntryV2Completed(Me, New MethodAPIFieldServiceTimeEntryV2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPIInsert", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function MethodAPIInsert(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strTable As String, ByVal arrInsertFieldsArray() As String, ByVal arrInsertValueArray() As String, ByRef intResponseRecordID As String) As String
            Dim results() As Object = Me.Invoke("MethodAPIInsert", New Object() {strCompanyAccount, strLogin, strPassword, strTable, arrInsertFieldsArray, arrInsertValueArray, intResponseRecordID})
            intResponseRecordID = CType(results(1), String)
            Return CType(results(0), String)
        End Function

        Public Overloads Sub MethodAPIInsertAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strTable As String, ByVal arrInsertFieldsArray() As String, ByVal arrInsertValueArray() As String, ByVal intResponseRecordID As String)
            Me.MethodAPIInsertAsync(strCompanyAccount, strLogin, strPassword, strTable, arrInsertFieldsArray, arrInsertValueArray, intResponseRecordID, Nothing)
        End Sub

        Public Overloads Sub MethodAPIInsertAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strTable As String, ByVal arrInsertFieldsArray() As String, ByVal arrInsertValueArray() As String, ByVal intResponseRecordID As String, ByVal userState As Object)
            If (Me.MethodAPIInsertOperationCompleted Is Nothing) Then
                Me.MethodAPIInsertOperationCompleted = AddressOf Me.OnMethodAPIInsertOperationCompleted
            End If
            Me.InvokeAsync("MethodAPIInsert", New Object() {strCompanyAccount, strLogin, strPassword, strTable, arrInsertFieldsArray, arrInsertValueArray, intResponseRecordID}, Me.MethodAPIInsertOperationCompleted, userState)
        End Sub

        Private Sub OnMethodAPIInsertOperationCompleted(ByVal arg As Object)
            If (Not (Me.MethodAPIInsertCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MethodAPIInsertCompleted(Me, New MethodAPIInsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPIInsertV2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function MethodAPIInsertV2(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strTable As String, ByVal arrInsertFieldsArray() As String, ByVal arrInsertValueArray() As String) As String
            Dim results() As Object = Me.Invoke("MethodAPIInsertV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strTable, arrInsertFieldsArray, arrInsertValueArray})
            Return CType(results(0), String)
        End Function

        Public Overloads Sub MethodAPIInsertV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strTable As String, ByVal arrInsertFieldsArray() As String, ByVal arrInsertValueArray() As String)
            Me.MethodAPIInsertV2Async(strCompanyAccount, strLogin, strPassword, strSessionID, strTable, arrInsertFieldsArray, arrInsertValueArray, Nothing)
        End Sub

        Public Overloads Sub MethodAPIInsertV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strTable As String, ByVal arrInsertFieldsArray() As String, ByVal arrInsertValueArray() As String, ByVal userState As Object)
            If (Me.MethodAPIInsertV2OperationCompleted Is Nothing) Then
                Me.MethodAPIInsertV2OperationCompleted = AddressOf Me.OnMethodAPIInsertV2OperationCompleted
            End If
            Me.InvokeAsync("MethodAPIInsertV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strTable, arrInsertFieldsArray, arrInsertValueArray}, Me.MethodAPIInsertV2OperationCompleted, userState)
        End Sub

        Private Sub OnMethodAPIInsertV2OperationCompleted(ByVal arg As Object)
            If (Not (Me.MethodAPIInsertV2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MethodAPIInsertV2Completed(Me, New MethodAPIInsertV2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPIInsertFile", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function MethodAPIInsertFile(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strTable As String, ByVal arrUpdateFieldsArray() As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal fileAttachment() As Byte, ByVal strFileName As String) As String
            Dim results() As Object = Me.Invoke("MethodAPIInsertFile", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strTable, arrUpdateFieldsArray, fileAttachment, strFileName})
            Return CType(results(0), String)
        End Function

        Public Overloads Sub MethodAPIInsertFileAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strTable As String, ByVal arrUpdateFieldsArray() As String, ByVal fileAttachment() As Byte, ByVal strFileName As String)
            Me.MethodAPIInsertFileAsync(strCompanyAccount, strLogin, strPassword, strSessionID, strTable, arrUpdateFieldsArray, fileAttachment, strFileName, Nothing)
        End Sub

        Public Overloads Sub MethodAPIInsertFileAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strTable As String, ByVal arrUpdateFieldsArray() As String, ByVal fileAttachment() As Byte, ByVal strFileName As String, ByVal userState As Object)
            If (Me.MethodAPIInsertFileOperationCompleted Is Nothing) Then
                Me.MethodAPIInsertFileOperationCompleted = AddressOf Me.OnMethodAPIInsertFileOperationCompleted
            End If
            Me.InvokeAsync("MethodAPIInsertFile", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strTable, arrUpdateFieldsArray, fileAttachment, strFileName}, Me.MethodAPIInsertFileOperationCompleted, userState)
        End Sub

        Private Sub OnMethodAPIInsertFileOperationCompleted(ByVal arg As Object)
            If (Not (Me.MethodAPIInsertFileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MethodAPIInsertFileCompleted(Me, New MethodAPIInsertFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPISelect_DataSet", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function MethodAPISelect_DataSet(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByRef datReturnedDataSet As System.Data.DataSet, ByVal strTable As String, ByVal strFields As String, ByVal strWhereClause As String, ByVal strGroupByClause As String, ByVal strHaving As String, ByVal strOrderBy As String) As String
            Dim results() As Object = Me.Invoke("MethodAPISelect_DataSet", New Object() {strCompanyAccount, strLogin, strPassword, datReturnedDataSet, strTable, strFields, strWhereClause, strGroupByClause, strHaving, strOrderBy})
            datReturnedDataSet = CType(results(1), System.Data.DataSet)
            Return CType(results(0), String)
        End Function

        Public Overloads Sub MethodAPISelect_DataSetAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal datReturnedDataSet As System.Data.DataSet, ByVal strTable As String, ByVal strFields As String, ByVal strWhereClause As String, ByVal strGroupByClause As String, ByVal strHaving As String, ByVal strOrderBy As String)
            Me.MethodAPISelect_DataSetAsync(strCompanyAccount, strLogin, strPassword, datReturnedDataSet, strTable, strFields, strWhereClause, strGroupByClause, strHaving, strOrderBy, Nothing)
        End Sub

        Public Overloads Sub MethodAPISelect_DataSetAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal datReturnedDataSet As System.Data.DataSet, ByVal strTable As String, ByVal strFields As String, ByVal strWhereClause As String, ByVal strGroupByClause As String, ByVal strHaving As String, ByVal strOrderBy As String, ByVal userState As Object)
            If (Me.MethodAPISelect_DataSetOperationCompleted Is Nothing) Then
                Me.MethodAPISelect_DataSetOperationCompleted = AddressOf Me.OnMethodAPISelect_DataSetOperationCompleted
            End If
            Me.InvokeAsync("MethodAPISelect_DataSet", New Object() {strCompanyAccount, strLogin, strPassword, datReturnedDataSet, strTable, strFields, strWhereClause, strGroupByClause, strHaving, strOrderBy}, Me.MethodAPISelect_DataSetOperationCompleted, userState)
        End Sub

        Private Sub OnMethodAPISelect_DataSetOperationCompleted(ByVal arg As Object)
            If (Not (Me.MethodAPISelect_DataSetCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MethodAPISelect_DataSetCompleted(Me, New MethodAPISelect_DataSetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPISelect_DataSetV2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function MethodAPISelect_DataSetV2(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByRef datReturnedDataSet As System.Data.DataSet, ByVal strTable As String, ByVal strFields As String, ByVal strWhereClause As String, ByVal strGroupByClause As String, ByVal strHaving As String, ByVal strOrderBy As String) As String
            Dim results() As Object = Me.Invoke("MethodAPISelect_DataSetV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, datReturnedDataSet, strTable, strFields, strWhereClause, strGroupByClause, strHaving, strOrderBy})
            datReturnedDataSet = CType(results(1), System.Data.DataSet)
            Return CType(results(0), String)
        End Function

        Public Overloads Sub MethodAPISelect_DataSetV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal datReturnedDataSet As System.Data.DataSet, ByVal strTable As String, ByVal strFields As String, ByVal strWhereClause As String, ByVal strGroupByClause As String, ByVal strHaving As String, ByVal strOrderBy As String)
            Me.MethodAPISelect_DataSetV2Async(strCompanyAccount, strLogin, strPassword, strSessionID, datReturnedDataSet, strTable, strFields, strWhereClause, strGroupByClause, strHaving, strOrderBy, Nothing)
        End Sub

        Public Overloads Sub MethodAPISelect_DataSetV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal datReturnedDataSet As System.Data.DataSet, ByVal strTable As String, ByVal strFields As String, ByVal strWhereClause As String, ByVal strGroupByClause As String, ByVal strHaving As String, ByVal strOrderBy As String, ByVal userState As Object)
            If (Me.MethodAPISelect_DataSetV2OperationCompleted Is Nothing) Then
                Me.MethodAPISelect_DataSetV2OperationCompleted = AddressOf Me.OnMethodAPISelect_DataSetV2OperationCompleted
            End If
            Me.InvokeAsync("MethodAPISelect_DataSetV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, datReturnedDataSet, strTable, strFields, strWhereClause, strGroupByClause, strHaving, strOrderBy}, Me.MethodAPISelect_DataSetV2OperationCompleted, userState)
        End Sub

        Private Sub OnMethodAPISelect_DataSetV2OperationCompleted(ByVal arg As Object)
            If (Not (Me.MethodAPISelect_DataSetV2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MethodAPISelect_DataSetV2Completed(Me, New MethodAPISelect_DataSetV2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPISelect_XML", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function MethodAPISelect_XML(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByRef xmlReturnedDataSet As String, ByVal strTable As String, ByVal strFields As String, ByVal strWhereClause As String, ByVal strGroupByClause As String, ByVal strHaving As String, ByVal strOrderBy As String) As String
            Dim results() As Object = Me.Invoke("MethodAPISelect_XML", New Object() {strCompanyAccount, strLogin, strPassword, xmlReturnedDataSet, strTable, strFields, strWhereClause, strGroupByClause, strHaving, strOrderBy})
            xmlReturnedDataSet = CType(results(1), String)
            Return CType(results(0), String)
        End Function

        Public Overloads Sub MethodAPISelect_XMLAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal xmlReturnedDataSet As String, ByVal strTable As String, ByVal strFields As String, ByVal strWhereClause As String, ByVal strGroupByClause As String, ByVal strHaving As String, ByVal strOrderBy As String)
            Me.MethodAPISelect_XMLAsync(strCompanyAccount, strLogin, strPassword, xmlReturnedDataSet, strTable, strFields, strWhereClause, strGroupByClause, strHaving, strOrderBy, Nothing)
        End Sub

        Public Overloads Sub MethodAPISelect_XMLAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal xmlReturnedDataSet As String, ByVal strTable As String, ByVal strFields As String, ByVal strWhereClause As String, ByVal strGroupByClause As String, ByVal strHaving As String, ByVal strOrderBy As String, ByVal userState As Object)
            If (Me.MethodAPISelect_XMLOperationCompleted Is Nothing) Then
                Me.MethodAPISelect_XMLOperationCompleted = AddressOf Me.OnMethodAPISelect_XMLOperationCompleted
            End If
            Me.InvokeAsync("MethodAPISelect_XML", New Object() {strCompanyAccount, strLogin, strPassword, xmlReturnedDataSet, strTable, strFields, strWhereClause, strGroupByClause, strHaving, strOrderBy}, Me.MethodAPISelect_XMLOperationCompleted, userState)
        End Sub

        Private Sub OnMethodAPISelect_XMLOperationCompleted(ByVal arg As Object)
            If (Not (Me.MethodAPISelect_XMLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MethodAPISelect_XMLCompleted(Me, New MethodAPISelect_XMLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPISelect_XMLV2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function MethodAPISelect_XMLV2(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strTable As String, ByVal strFields As String, ByVal strWhereClause As String, ByVal strGroupByClause As String, ByVal strHaving As String, ByVal strOrderBy As String) As String
            Dim results() As Object = Me.Invoke("MethodAPISelect_XMLV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strTable, strFields, strWhereClause, strGroupByClause, strHaving, strOrderBy})
            Return CType(results(0), String)
        End Function

        Public Overloads Sub MethodAPISelect_XMLV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strTable As String, ByVal strFields As String, ByVal strWhereClause As String, ByVal strGroupByClause As String, ByVal strHaving As String, ByVal strOrderBy As String)
            Me.MethodAPISelect_XMLV2Async(strCompanyAccount, strLogin, strPassword, strSessionID, strTable, strFields, strWhereClause, strGroupByClause, strHaving, strOrderBy, Nothing)
        End Sub

        Public Overloads Sub MethodAPISelect_XMLV2Async(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strSessionID As String, ByVal strTable As String, ByVal strFields As String, ByVal strWhereClause As String, ByVal strGroupByClause As String, ByVal strHaving As String, ByVal strOrderBy As String, ByVal userState As Object)
            If (Me.MethodAPISelect_XMLV2OperationCompleted Is Nothing) Then
                Me.MethodAPISelect_XMLV2OperationCompleted = AddressOf Me.OnMethodAPISelect_XMLV2OperationCompleted
            End If
            Me.InvokeAsync("MethodAPISelect_XMLV2", New Object() {strCompanyAccount, strLogin, strPassword, strSessionID, strTable, strFields, strWhereClause, strGroupByClause, strHaving, strOrderBy}, Me.MethodAPISelect_XMLV2OperationCompleted, userState)
        End Sub

        Private Sub OnMethodAPISelect_XMLV2OperationCompleted(ByVal arg As Object)
            If (Not (Me.MethodAPISelect_XMLV2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MethodAPISelect_XMLV2Completed(Me, New MethodAPISelect_XMLV2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MethodAPIUpdate", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function MethodAPIUpdate(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strTable As String, ByVal arrUpdateFieldsArray() As String, ByVal arrUpdateValueArray() As String, ByVal intRecordID As String) As String
            Dim results() As Object = Me.Invoke("MethodAPIUpdate", New Object() {strCompanyAccount, strLogin, strPassword, strTable, arrUpdateFieldsArray, arrUpdateValueArray, intRecordID})
            Return CType(results(0), String)
        End Function

        Public Overloads Sub MethodAPIUpdateAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strTable As String, ByVal arrUpdateFieldsArray() As String, ByVal arrUpdateValueArray() As String, ByVal intRecordID As String)
            Me.MethodAPIUpdateAsync(strCompanyAccount, strLogin, strPassword, strTable, arrUpdateFieldsArray, arrUpdateValueArray, intRecordID, Nothing)
        End Sub

        Public Overloads Sub MethodAPIUpdateAsync(ByVal strCompanyAccount As String, ByVal strLogin As String, ByVal strPassword As String, ByVal strTable As String, ByVal arrUpdateFieldsArray() As String, ByVal arrUpdateValueArray() As String, ByVal intRecordID As String, ByVal userState As Object)
            If (Me.MethodAPIUpdateOperationCompleted Is Nothing) Then
                Me.MethodAPIUpdateOperationCompleted = AddressOf Me.OnMethodAPIUpdateOperationCompleted
            End If
            Me.InvokeAsync("MethodAPIUpdate", New Object() {strCompanyAccount, strLogin, strPassword, strTable, arrUpdateFieldsArray, arrUpdateValueArray, intRecordID}, Me.MethodAPIUpdateOperationCompleted, userState)
        End Sub

    End Class

End Namespace
