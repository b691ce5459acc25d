' Recipients added through AddRecipientTo are copied into one unmanaged block of records, and a
' message record points to that block. Both are passed to MAPISendMail. The block, and the strings
' marshalled into it, are released in a Finally, whether the call returns or throws.
Imports System.Runtime.InteropServices

''' <summary>
''' Simple MAPI (mapi32.dll): opens the default mail program's send window with the recipients,
''' subject and body filled in. Throws where the mail program refuses or mapi32 is missing, so the
''' caller can fall back to a mailto link.
''' </summary>
Public Class MAPI
    Private Const MAPI_TO As Integer = 1
    Private Const MAPI_LOGON_UI As Integer = &H1
    Private Const MAPI_DIALOG As Integer = &H8
    ''' <summary>
    ''' MAPISendMail returns 0 on success and this code when the user cancels; only codes above 1
    ''' are treated as failures.
    ''' </summary>
    Private Const MAPI_USER_ABORT As Integer = 1
    ''' <summary>
    ''' AddRecipientTo appends to this list, and SendMailPopup reads it; nothing here removes
    ''' entries.
    ''' </summary>
    Private Recipients As New List(Of MapiRecipDesc)

    Public Sub AddRecipientTo(ByVal Email As String)
        Recipients.Add(New MapiRecipDesc With {.recipClass = MAPI_TO, .name = Email})
    End Sub

    Public Sub SendMailPopup(ByVal Subject As String, ByVal Body As String)
        Dim size As Integer = Marshal.SizeOf(GetType(MapiRecipDesc))
        ' Allocates one record per recipient, with at least one slot so the allocation is never
        ' zero bytes; three recipients, for example, take three times the record size.
        Dim buffer As IntPtr = Marshal.AllocHGlobal(size * Math.Max(Recipients.Count, 1))
        Try
            For i As Integer = 0 To Recipients.Count - 1
                ' Each record goes at offset i times the record size, with its strings marshalled
                ' as ANSI; False because the fresh block holds nothing to free.
                Marshal.StructureToPtr(Recipients(i), IntPtr.Add(buffer, i * size), False)
            Next
            Dim msg As New MapiMessage With {.subject = Subject, .noteText = Body, .recipCount = Recipients.Count, .recips = buffer}
            ' No session and no parent window are passed; the flags allow a logon prompt and show
            ' the send window.
            Dim result As Integer = MAPISendMail(IntPtr.Zero, IntPtr.Zero, msg, MAPI_LOGON_UI Or MAPI_DIALOG, 0)
            If result > MAPI_USER_ABORT Then Throw New InvalidOperationException("MAPISendMail failed: " & result)
        Finally
            For i As Integer = 0 To Recipients.Count - 1
                ' DestroyStructure frees the strings that StructureToPtr allocated for each record
                ' before the block itself is freed.
                Marshal.DestroyStructure(IntPtr.Add(buffer, i * size), GetType(MapiRecipDesc))
            Next
            Marshal.FreeHGlobal(buffer)
        End Try
    End Sub

    <DllImport("MAPI32.DLL", CharSet:=CharSet.Ansi)>
    Private Shared Function MAPISendMail(ByVal session As IntPtr, ByVal hwnd As IntPtr, ByVal message As MapiMessage, ByVal flags As Integer, ByVal reserved As Integer) As Integer
    End Function

    ''' <summary>
    ''' Sequential layout keeps the fields in the order the native message structure expects, so
    ''' they must not be reordered.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Ansi)>
    Private Class MapiMessage
        Public reserved As Integer
        Public subject As String
        Public noteText As String
        Public messageType As String
        Public dateReceived As String
        Public conversationID As String
        Public flags As Integer
        Public originator As IntPtr
        Public recipCount As Integer
        Public recips As IntPtr
        Public fileCount As Integer
        Public files As IntPtr
    End Class

    ''' <summary>
    ''' Each field must stay in native order, because records are written into the block at fixed
    ''' record-size offsets.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Ansi)>
    Private Class MapiRecipDesc
        Public reserved As Integer
        Public recipClass As Integer
        Public name As String
        Public address As String
        Public eIDSize As Integer
        Public entryID As IntPtr
    End Class
End Class
