''' <summary>
''' Declares the user32 calls for posting window messages and registers one named message when the
''' class is first used. Every process that registers the same name gets the same message id, and
''' posting it to HWND_BROADCAST sends it to all top-level windows.
''' </summary>
Class NativeMethods
    Public Const HWND_BROADCAST As Integer = &HFFFF
    <Runtime.InteropServices.DllImport("user32")> _
    Public Shared Function PostMessage(hwnd As IntPtr, msg As Integer, wparam As IntPtr, lparam As IntPtr) As Boolean
    End Function
    <Runtime.InteropServices.DllImport("user32")> _
    Public Shared Function RegisterWindowMessage(message As String) As Integer
    End Function
    Public Shared ReadOnly WM_SHOWSYNCANDSAVE As Integer = RegisterShowMessage()
    ' Where user32 is missing (Mono on Linux) no window message carries -1, so WndProc matches none.
    Private Shared Function RegisterShowMessage() As Integer
        Try
            Return RegisterWindowMessage("WM_SHOWSYNCANDSAVE")
        Catch ex As Exception When TypeOf ex Is DllNotFoundException OrElse TypeOf ex Is EntryPointNotFoundException
            Return -1
        End Try
    End Function
End Class
