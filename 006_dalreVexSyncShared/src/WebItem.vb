''' <summary>
''' A small tree model for remote folders and files. WebItem holds an Id, a Name and a Folder or
''' File kind. WebFolder keeps child folder and file lists filled through AddFolder and AddFile, and
''' WebFile derives its extension from Name.
''' </summary>
Public Class WebItem
    Public Enum WebItemType
        Folder
        File
    End Enum

    Public Property Id As String
    Public Property Name As String
    Public Property Type As WebItemType

    Public Sub New(Id As String, Name As String, Type As WebItemType)
        Me.Id = Id
        Me.Name = Name
        Me.Type = Type
    End Sub
End Class
Public Class WebFolder
    Inherits WebItem

    ''' <summary>
    ''' Both lists are created with the folder and exposed read-only, so callers can add children
    ''' but cannot replace the lists.
    ''' </summary>
    Public ReadOnly Property Folders As New List(Of WebFolder)
    Public ReadOnly Property Files As New List(Of WebFile)

    Public Sub New(Id As String, Name As String)
        MyBase.New(Id, Name, WebItemType.Folder)
    End Sub

    Public Sub AddFolder(Folder As WebFolder)
        Folders.Add(Folder)
    End Sub

    Public Sub AddFile(File As WebFile)
        Files.Add(File)
    End Sub
End Class
Public Class WebFile
    Inherits WebItem

    Public Sub New(Id As String, Name As String)
        MyBase.New(Id, Name, WebItemType.File)
    End Sub

    Public ReadOnly Property Extension As String
        Get
            ' GetExtension includes the dot, so report.pdf gives .pdf, and a name without an
            ' extension gives an empty string.
            Return IO.Path.GetExtension(Name)
        End Get
    End Property
End Class
