' Starts a Windows service named on the command line in a Service=Name argument. Main parses the
' arguments, asks GetServiceController for a matching installed service, and starts it only when
' it is stopped or paused. If no name is given, the service is not found or an exception occurs,
' it prints a message and waits for console input before exiting.
Option Explicit On
Option Infer On
Option Strict On

Imports System
Imports System.Reflection
Imports System.ServiceProcess

Module Module1

    Sub Main()
        Dim ServiceName As String = Nothing
        Try
            ' Element 0 is the program path, so more than one element means at least one real
            ' argument. The loop still checks every element, and the last Service= argument wins.
            Dim CommandArgs As String() = Environment.GetCommandLineArgs()
            If (CommandArgs.Count > 1) Then
                For Each CommandArg As String In CommandArgs
                    ' Splitting "Service=My Service" gives "Service" and "My Service". With
                    ' "Service=a=b" only "a" is kept.
                    Dim CommandParts As String() = CommandArg.Split({"="}, StringSplitOptions.RemoveEmptyEntries)
                    If CommandParts.Count > 1 Then
                        If CommandParts(0).Trim = "Service" Then
                            ServiceName = CommandParts(1).Trim
                        End If
                    End If
                Next
            End If
            ' A Nothing string compares equal to "" here, so this test also covers the case where
            ' no Service argument was given.
            If ServiceName <> "" Then
                Console.WriteLine("Looking for service '" & ServiceName & "'...")
                Using SvcController As ServiceController = GetServiceController(ServiceName)
                    If (SvcController IsNot Nothing) Then
                        If SvcController.Status = ServiceControllerStatus.Stopped Or SvcController.Status = ServiceControllerStatus.Paused Then
                            Console.WriteLine("Starting service '" & ServiceName & "'...")
                            SvcController.Start()
                        Else
                            Console.WriteLine("Service found, but current state is " & SvcController.Status.ToString)
                        End If
                    Else
                        Console.WriteLine("Could not find service.")
                        Console.WriteLine("Press any key to continue.")
                        Console.Read()
                    End If
                End Using
            Else
                Console.WriteLine("Start a windows service.")
                Console.WriteLine("Usage:")
                Console.WriteLine("  dalreVex.Sync.ServiceStart.exe ""Service=My Service Name""")
                Console.WriteLine("Press any key to continue.")
                Console.Read()
            End If
        Catch ex As Exception
            Console.Write(ex.ToString)
            Console.WriteLine("Press any key to continue.")
            Console.Read()
        End Try
    End Sub

    Private Function GetServiceController(ServiceName As String) As ServiceController
        Dim nservices() As ServiceController
        nservices = ServiceController.GetServices()
        For Each svr As ServiceController In nservices
            ' The match is on the service name, not the display name. Nothing is returned when no
            ' installed service matches.
            If svr.ServiceName = ServiceName Then
                Return svr
            End If
        Next
        Return Nothing
    End Function

End Module
