' Registers, and later disables, a Windows scheduled task named SyncAndSaveTimer that runs the
' entry program with the _RunTimer_ argument. RunTask builds the full definition and creates or
' replaces the task. StopTask finds the existing task and registers it again with its definition
' disabled. Both register under the configured user, with a password decrypted from the shared
' settings.
Imports Microsoft.Win32.TaskScheduler
Imports dalreVex.Sync.Utilities

Public Class TaskSchedulerHelper

    Public Shared Function RunTask() As Boolean
        LogHelper.Log("Setting up windows task", "Task", Nothing, TraceEventType.Information)
        Using ts As New TaskService()
            ' Create a new task definition and assign properties
            Dim td As TaskDefinition = ts.NewTask()
            td.RegistrationInfo.Description = "SyncAndSaveTimer"
            td.RegistrationInfo.Author = "dalreVex"
            td.RegistrationInfo.Source = "Sync & Save"
            ' StartWhenAvailable lets a missed run start as soon as possible. The time limit from
            ' settings is applied to both the task and its trigger.
            td.Settings.StartWhenAvailable = True
            td.Settings.ExecutionTimeLimit = TimeSpan.FromMinutes(My.Settings.TaskMaxMinutes)
            td.Settings.Enabled = True

            ' Create a trigger that will fire the task every minute
            Dim trigger As DailyTrigger = New DailyTrigger(1)
            ' The trigger starts at midnight today, carrying over the current second, and repeats
            ' every minute from there.
            trigger.StartBoundary = New Date(Now.Year, Now.Month, Now.Day, 0, 0, Now.Second)
            trigger.Repetition.Interval = TimeSpan.FromMinutes(1)
            trigger.ExecutionTimeLimit = TimeSpan.FromMinutes(My.Settings.TaskMaxMinutes)
            td.Triggers.Add(trigger)

            ' Create an action that launches this program with the timer argument
            Dim action As New ExecAction()
            Dim codeBase = Reflection.Assembly.GetEntryAssembly.CodeBase
            ' CodeBase is a file URI whose path is escaped, so spaces appear as %20 until
            ' unescaped.
            action.Path = Uri.UnescapeDataString((New Uri(codeBase)).AbsolutePath)
            action.Arguments = "_RunTimer_"
            td.Actions.Add(action)

            Dim Username = Vars.Inst.Vals.TaskSchedulerUser
            Dim Password = (New Utilities.Encryption).Decrypt(Vars.Inst.Vals.TaskSchedulerPassword)

            ' CreateOrUpdate replaces an earlier registration, so calling RunTask again enables
            ' the task once more. Exceptions are not caught here, so True is returned only after
            ' registration succeeds.
            ts.RootFolder.RegisterTaskDefinition("SyncAndSaveTimer", td, TaskCreation.CreateOrUpdate, Username, Password, TaskLogonType.Password)
        End Using
        Return True
    End Function
    Public Shared Sub StopTask()
        LogHelper.Log("Disabling windows task", "Task", Nothing, TraceEventType.Information)
        Using ts As New TaskService()
            For Each scheduledTask As Task In ts.RootFolder.Tasks
                If scheduledTask.Name = "SyncAndSaveTimer" Then
                    Dim Username = Vars.Inst.Vals.TaskSchedulerUser
                    Dim Password = (New Utilities.Encryption).Decrypt(Vars.Inst.Vals.TaskSchedulerPassword)

                    scheduledTask.Definition.Settings.Enabled = False
                    ' The changed definition is registered again under the same credentials so
                    ' that the disabled state is stored. If no task in the root folder has this
                    ' name, nothing changes.
                    ts.RootFolder.RegisterTaskDefinition("SyncAndSaveTimer", scheduledTask.Definition, TaskCreation.CreateOrUpdate, Username, Password, TaskLogonType.Password)
                    Exit For
                End If

            Next
        End Using

    End Sub

End Class
