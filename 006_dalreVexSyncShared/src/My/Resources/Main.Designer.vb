Option Strict On
Option Explicit On

Imports System

Namespace My.Resources

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Public Class Main

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
        Friend Sub New()
            MyBase.New
        End Sub

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("dalreVex.Sync.Shared.Main", GetType(Main).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Public Shared ReadOnly Property LogFilesSent() As String
            Get
                Return ResourceManager.GetString("LogFilesSent", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Notify() As String
            Get
                Return ResourceManager.GetString("Notify", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatusLoading() As String
            Get
                Return ResourceManager.GetString("StatusLoading", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Time() As String
            Get
                Return ResourceManager.GetString("Time", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Version() As String
            Get
                Return ResourceManager.GetString("Version", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WindowsTaskNotConfigured() As String
            Get
                Return ResourceManager.GetString("WindowsTaskNotConfigured", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WindowsTaskScheduler() As String
            Get
                Return ResourceManager.GetString("WindowsTaskScheduler", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
