''' <summary>
''' Generic event argument classes that carry one, two or three typed values, fixed when the object
''' is built. Each larger class inherits the smaller one, so a handler that expects fewer values
''' still accepts the richer arguments.
''' </summary>
Public Class EventArgs(Of T)
    Inherits EventArgs

    Public Sub New(ByVal value As T)
        Me._value = value
    End Sub

    Private _value As T
    Public ReadOnly Property Value As T
        Get
            Return _value
        End Get
    End Property

End Class

Public Class EventArgs(Of T, U)
    Inherits EventArgs(Of T)

    ''' <summary>
    ''' Chaining to the base constructor stores the first value there, so Value keeps working
    ''' unchanged.
    ''' </summary>
    Public Sub New(ByVal value As T, ByVal value2 As U)
        MyBase.New(value)

        Me._value2 = value2
    End Sub

    Private _value2 As U
    Public ReadOnly Property Value2 As U
        Get
            Return _value2
        End Get
    End Property

End Class

Public Class EventArgs(Of T, U, V)
    Inherits EventArgs(Of T, U)

    Public Sub New(ByVal value As T, ByVal value2 As U, ByVal value3 As V)
        MyBase.New(value, value2)

        Me._value3 = value3
    End Sub

    Private _value3 As V
    Public ReadOnly Property Value3 As V
        Get
            Return _value3
        End Get
    End Property

End Class
