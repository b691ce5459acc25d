' Gives exclusive access across processes through a named system mutex held for the object's
' lifetime, so callers wrap it in a Using block. The constructor creates or opens the mutex. It
' owns the mutex at once if it was newly created, and otherwise waits up to Milliseconds for it.
' Dispose releases the mutex only when hasHandle shows it was acquired.
Imports System.Threading
Imports Microsoft.Win32.SafeHandles
Imports System.Diagnostics.CodeAnalysis
Imports System.Security.AccessControl
Imports System.Security.Principal
Public Class SystemLock
    Implements IDisposable
#Region "Public"
    ''' <summary>
    ''' True only once the mutex is owned; a mutex is owned per thread, so Dispose must run on the
    ''' thread that built the lock.
    ''' </summary>
    Public hasHandle As Boolean = False
    Public Sub New(ByVal MutexName As String, ByVal Milliseconds As Integer)
        hasHandle = InitMutex(MutexName)
        If Not hasHandle Then
            Try
                ' A negative timeout waits forever, while 0 tests the mutex once and returns.
                If Milliseconds < 0 Then
                    hasHandle = mutex.WaitOne(-1, False)
                Else
                    hasHandle = mutex.WaitOne(Milliseconds, False)
                End If

                If Not hasHandle Then
                    Throw New TimeoutException("Timeout waiting for exclusive access to " & MutexName)
                End If
            Catch ex As AbandonedMutexException
                Log.Instance.h(ex, MutexName, Nothing)
                hasHandle = True
            Catch ex As Exception
                Dim Message As String = Log.GetErrorMessage(ex, True)
                Log.Instance.h(Message, "NewMutex " & MutexName, Nothing, TraceEventType.Information, False)
                Throw
            End Try
        End If
    End Sub
#End Region
#Region "Private"
    Private mutex As Mutex
    Private Function InitMutex(ByVal MutexName As String) As Boolean
        Try
            Dim createdNew As Boolean
            ' Granting the world SID full control lets processes under other accounts open the
            ' same named mutex.
            Dim mAccessRule As New MutexAccessRule(New SecurityIdentifier(WellKnownSidType.WorldSid, Nothing), MutexRights.FullControl, AccessControlType.Allow)
            Dim mSecurity As New MutexSecurity()
            mSecurity.AddAccessRule(mAccessRule)
            ' When the name already exists, initiallyOwned True grants no ownership and createdNew
            ' comes back False, which sends the constructor into WaitOne.
            mutex = New Mutex(True, MutexName, createdNew, mSecurity)
            Return createdNew
        Catch ex As Exception
            Log.Instance.h("HResult: " & ex.HResult, MutexName, Nothing, TraceEventType.Information, False)
            Dim Message As String = Log.GetErrorMessage(ex, True)
            Log.Instance.h(Message, "InitMutex " & MutexName, Nothing, TraceEventType.Information, False)
            Throw
        End Try
    End Function
#End Region
#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                If Not mutex Is Nothing AndAlso hasHandle Then
                    mutex.ReleaseMutex()
                    mutex.Dispose()
                End If
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region
End Class
