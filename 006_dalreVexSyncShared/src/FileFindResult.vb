''' <summary>
''' Mutable result holder for a file lookup: whether a file was found, its path, and whether an
''' upgrade applies and from which version string.
''' </summary>
Public Class FileFindResult
    Private _Found As Boolean
    Public Property Found() As Boolean
        Get
            Return _Found
        End Get
        Set(ByVal value As Boolean)
            _Found = value
        End Set
    End Property
    Private _Path As String
    Public Property Path() As String
        Get
            Return _Path
        End Get
        Set(ByVal value As String)
            _Path = value
        End Set
    End Property


    Private _Upgrade As Boolean = False

    Public Property Upgrade As Boolean
        Get
            Return _Upgrade
        End Get
        Set(value As Boolean)
            _Upgrade = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to "0.0.0", so readers get a version-shaped string even when no version was set.
    ''' Path has no default and stays Nothing.
    ''' </summary>
    Private _UpgradeFrom As String = "0.0.0"

    Public Property UpgradeFrom As String
        Get
            Return _UpgradeFrom
        End Get
        Set(value As String)
            _UpgradeFrom = value
        End Set
    End Property
End Class
