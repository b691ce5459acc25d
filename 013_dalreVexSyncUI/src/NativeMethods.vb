Class NativeMethods
    Public Const HWND_BROADCAST As Integer = &HFFFF
    <Runtime.InteropServices.DllImport("user32")> _
    Public Shared Function PostMessage(hwnd As IntPtr, msg As Integer, wparam As IntPtr, lparam As IntPtr) As Boolean
    End Function
    <Runtime.InteropServices.DllImport("user32")> _
    Public Shared Function RegisterWindowMessage(message As String) As Integer
    End Function
    Public Shared ReadOnly WM_SHOWSYNCANDSAVE As Integer = RegisterWindowMessage("WM_SHOWSYNCANDSAVE")
End Class
