' Uploads local files to Dropbox through the DropboxClient passed to the constructor, and turns
' SDK exceptions into a not-found flag or readable text. Upload opens the file and sends it in one
' request when it fits in chunkSize; larger files go through ChunkUpload, which streams them as an
' upload session.
Imports Dropbox.Api
Imports Dropbox.Api.Files
Imports System.IO

Public Class DropboxHelper
    Private client As DropboxClient
    Private chunkSize As Integer = 4 * 1024 * 1024

    Sub New(client As DropboxClient)
        Me.client = client
    End Sub

    Public Shared Function CheckIsNotFound(ex As Exception) As Boolean
        ' True only if ex is exactly an AggregateException holding an ApiException(Of
        ' GetMetadataError) whose error is a path not-found; the exact type checks mean subclasses
        ' do not match.
        If ex.[GetType]() Is GetType(AggregateException) Then
            Dim aex As AggregateException = CType(ex, AggregateException)

            For Each ex1 As Exception In aex.InnerExceptions
                If ex1.[GetType]() Is GetType(ApiException(Of GetMetadataError)) Then
                    Dim apiException = CType(ex1, ApiException(Of GetMetadataError))

                    If apiException.ErrorResponse.IsPath AndAlso apiException.ErrorResponse.AsPath.Value.IsNotFound Then
                        Return True
                    End If
                End If
            Next
        End If

        Return False
    End Function

    Public Shared Function GetErrorMessage(ex As Exception) As String
        Dim Result As String = ""

        If ex.[GetType]() Is GetType(AggregateException) Then
            Dim aex As AggregateException = CType(ex, AggregateException)

            ' An aggregate gives one CRLF-ended line per inner exception; any other exception
            ' gives a single line with no line break.
            For Each ex1 As Exception In aex.InnerExceptions
                Result &= ex1.[GetType].ToString & ": " & ex1.Message & vbCrLf
            Next
        Else
            Result = ex.[GetType].ToString & ": " & ex.Message
        End If

        Return Result
    End Function

    Public Async Function Upload(localPath As String, remotePath As String) As Task(Of FileMetadata)
        Using stream As FileStream = File.Open(localPath, FileMode.Open)
            If stream.Length <= chunkSize Then
                Return Await client.Files.UploadAsync(remotePath, , , , , , stream)
            Else
                Return Await ChunkUpload(remotePath, stream)
            End If
        End Using
    End Function

    Private Async Function ChunkUpload(path As String, stream As FileStream) As Task(Of FileMetadata)
        ' Upload calls this only above 4 MiB, so there are at least two chunks and the last one
        ' finishes the session; a 10 MiB file gives Ceiling(2.5) = 3 chunks.
        Dim numChunks As ULong = CULng(Math.Ceiling(CType(stream.Length / chunkSize, Double)))
        Dim buffer As Byte() = New Byte(chunkSize - 1) {}
        Dim sessionId As String = Nothing

        For idx As ULong = 0 To numChunks - 1
            Dim byteRead = stream.Read(buffer, 0, chunkSize)

            ' Only the bytes actually read are sent, so a short last chunk carries no stale buffer
            ' data.
            Using memStream As New MemoryStream(buffer, 0, byteRead)
                If idx = 0 Then
                    Dim result As UploadSessionStartResult = Await client.Files.UploadSessionStartAsync(False, memStream)
                    sessionId = result.SessionId
                Else
                    ' The offset assumes every earlier chunk was full: chunk 2 of a 10 MiB file
                    ' starts at 8 MiB.
                    Dim cursor As New UploadSessionCursor(sessionId, CULng(chunkSize) * idx)

                    If idx = numChunks - 1 Then
                        Return Await client.Files.UploadSessionFinishAsync(cursor, New CommitInfo(path), memStream)
                    Else
                        Await client.Files.UploadSessionAppendV2Async(cursor, , memStream)
                    End If
                End If
            End Using
        Next

        Return Nothing
    End Function
End Class
