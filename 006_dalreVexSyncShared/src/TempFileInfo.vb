''' <summary>
''' Holds a source file name, a source path and a temporary path, all set once at construction and
''' read-only afterwards. ToString returns the temporary path, so that path is what appears wherever
''' the object is turned into text.
''' </summary>
Public Class TempFileInfo
    Private _SourceFileName As String
    Private _SourcePath As String
    Private _TempPath As String

    Public Sub New(SourceFileName As String, SourcePath As String, TempPath As String)
        _SourceFileName = SourceFileName
        _SourcePath = SourcePath
        _TempPath = TempPath
    End Sub

    Public Overrides Function ToString() As String
        Return _TempPath
    End Function

    Public ReadOnly Property SourceFileName() As String
        Get
            Return _SourceFileName
        End Get
    End Property

    Public ReadOnly Property SourcePath() As String
        Get
            Return _SourcePath
        End Get
    End Property

    Public ReadOnly Property TempPath() As String
        Get
            Return _TempPath
        End Get
    End Property

End Class
