' Makes sure a cloud or accounting service has stored credentials, and runs an external helper
' program to obtain them when it does not. CheckOAuth picks the service name, the helper argument
' and the stored token to test for the chosen service. If a token is already present, it returns
' True at once. Otherwise, once the user confirms, it starts the helper, waits for it, and reads
' the KEY:value pairs the helper leaves in oauth.txt. It then copies the required fields into
' Vars.Inst, saves them and deletes the file.
Option Compare Text

Imports dalreVex.Sync.Model.SharedConstants
Imports dalreVex.Sync.[Shared]

Public Class OAuth
    ''' <summary>
    ''' Returns True if a token was already stored or new tokens were saved, and False on cancel,
    ''' missing fields or an exception. A type outside these four cases leaves isNotOAuth False, so
    ''' the result is True with no prompt.
    ''' </summary>
    Public Shared Function CheckOAuth(Type As OAuthType) As Boolean
        Dim isNotOAuth As Boolean = False
        Dim outSuccess As Boolean = False
        Dim ServiceName As String = ""
        Dim parameters As String = ""
        Select Case Type
            Case OAuthType.Dropbox
                ServiceName = "Dropbox"
                parameters = "dropbox"
                ' Only the stored access token is tested; an empty string counts as never
                ' authorized.
                If Vars.Inst.Vals.DropBoxToken = "" Then
                    isNotOAuth = True
                End If
            Case OAuthType.Box
                ServiceName = "Box"
                parameters = "box"
                If Vars.Inst.Vals.BoxToken = "" Then
                    isNotOAuth = True
                End If
            Case OAuthType.GoogleDrive
                ServiceName = "Google Drive"
                parameters = "google"
                If Vars.Inst.Vals.GoogleToken = "" Then
                    isNotOAuth = True
                End If
            Case OAuthType.QBO
                ServiceName = "QuickBooks Online"
                parameters = "quickbooks"
                If Vars.Inst.Vals.QBOToken = "" Then
                    isNotOAuth = True
                End If
        End Select

        If isNotOAuth = True Then
            ' Choosing Cancel leaves outSuccess False, so the failure message below is still
            ' shown.
            If MessageBox.Show(String.Format(dalreVex.Sync.[Shared].My.Resources.General.AuthorizeInstructions, ServiceName), ServiceName, MessageBoxButtons.OKCancel) = DialogResult.OK Then
                ' The catch block below takes every exception, so the cursor reset after the Try
                ' block runs in each case unless logging itself throws.
                Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                Try
                    Dim processFileName As String = Application.StartupPath + "\dalreVex.Sync.OAuth.exe"
                    LogHelper.Log("Begin process: " + processFileName + " " + parameters, ServiceName)

                    Dim oauthProcess As New Process With {
                        .StartInfo = New ProcessStartInfo With {
                            .FileName = processFileName,
                            .Arguments = parameters,
                            .UseShellExecute = True,
                            .CreateNoWindow = False
                        }
                    }

                    oauthProcess.Start()
                    ' The timeout is given in seconds and multiplied to milliseconds, so a setting
                    ' of 120 waits 120000 ms. If the helper is still running when the wait ends,
                    ' the code reads the file anyway and does not stop the helper.
                    oauthProcess.WaitForExit(1000 * My.Settings.OAuthTimeoutSeconds)
                    System.Threading.Thread.Sleep(500)
                    ' The file is taken from the folder one level above the all-users
                    ' application-data path that My.Computer reports, not from inside it.
                    Dim oauthFilePath = IO.Directory.GetParent(
                        My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData).FullName +
                        "\oauth.txt"
                    Dim res As String = ""
                    If System.IO.File.Exists(oauthFilePath) Then
                        res = System.IO.File.ReadAllText(oauthFilePath)
                    Else
                        LogHelper.Log("File not found: " + oauthFilePath, ServiceName)
                    End If
                    Dim token As String = ""
                    Dim refreshToken As String = ""
                    Dim secret As String = ""
                    Dim company As String = ""
                    Dim expiresIn As Int32 = 0
                    ' For example, "TOKEN:abc REFRESHTOKEN:def EXPIRESIN:3600" gives token abc,
                    ' refresh token def and expiry 3600. A piece whose value contains another
                    ' colon splits into more than two parts and is skipped. Unknown keys are
                    ' ignored, and a repeated key keeps its last value.
                    If res <> "" Then
                        Dim parts = res.Split(" ")
                        For Each part In parts
                            Dim value = part.Split(":")
                            If value.Count = 2 Then
                                ' Option Compare Text makes this match ignore case, so "token" is
                                ' read the same as "TOKEN".
                                Select Case value(0)
                                    Case "TOKEN"
                                        token = value(1)
                                    Case "REFRESHTOKEN"
                                        refreshToken = value(1)
                                    Case "EXPIRESIN"
                                        ' The text is converted to Int32 implicitly; a non-numeric
                                        ' value throws, and the catch below turns that into a
                                        ' failure.
                                        expiresIn = value(1)
                                    Case "SECRET"
                                        secret = value(1)
                                    Case "COMPANY"
                                        company = value(1)
                                End Select
                            End If
                        Next
                    End If
                    ' Each service needs different fields: Google needs token, refresh token and a
                    ' nonzero expiry; Box needs token and refresh token; Dropbox needs token and
                    ' secret; QuickBooks Online needs token, refresh token and company. The file
                    ' is deleted only on success, so an incomplete file stays on disk.
                    Select Case Type
                        Case OAuthType.GoogleDrive
                            If token <> "" And refreshToken <> "" And expiresIn <> 0 Then
                                LogHelper.Log("Received google tokens successfully", ServiceName)
                                Vars.Inst.GoogleToken_Clear = token
                                Vars.Inst.GoogleRefreshToken_Clear = refreshToken
                                Vars.Inst.Vals.GoogleTokenExpiresInSeconds = expiresIn
                                Vars.Inst.Vals.GoogleTokenIssued = Now
                                Vars.Inst.Save()
                                System.IO.File.Delete(oauthFilePath)
                                outSuccess = True
                            Else
                                LogHelper.Log("Google authorization failed", ServiceName)
                            End If
                        Case OAuthType.Box
                            If token <> "" And refreshToken <> "" Then
                                LogHelper.Log("Received Box tokens successfully", ServiceName)
                                Vars.Inst.BoxToken_Clear = token
                                Vars.Inst.BoxRefreshToken_Clear = refreshToken
                                Vars.Inst.Save()
                                System.IO.File.Delete(oauthFilePath)
                                outSuccess = True
                            Else
                                LogHelper.Log("Box authentication failed", ServiceName)
                            End If
                        Case OAuthType.Dropbox
                            If token <> "" And secret <> "" Then
                                LogHelper.Log("Received Dropbox tokens successfully", ServiceName)
                                Vars.Inst.DropboxToken_Clear = token
                                Vars.Inst.DropboxSecret_Clear = secret
                                Vars.Inst.Save()
                                System.IO.File.Delete(oauthFilePath)
                                outSuccess = True
                            Else
                                LogHelper.Log("Dropbox authorization failed", ServiceName)
                            End If
                        Case OAuthType.QBO
                            If token <> "" And refreshToken <> "" And company <> "" Then
                                LogHelper.Log("Received QuickBooks Online tokens successfully", ServiceName)
                                Vars.Inst.QBOToken_Clear = token
                                Vars.Inst.QBORefreshToken_Clear = refreshToken
                                Vars.Inst.Vals.QBOCompany = company
                                ' The QuickBooks Online expiry is set to 60 minutes from now; the
                                ' parsed EXPIRESIN value is not used for this service.
                                Vars.Inst.Vals.QBOExpire = Date.Now.AddMinutes(60)
                                Vars.Inst.Save()
                                System.IO.File.Delete(oauthFilePath)
                                outSuccess = True
                            Else
                                LogHelper.Log("QuickBooks Online authorization failed", ServiceName)
                            End If
                    End Select
                Catch ex As Exception
                    ' Covers a failed helper start, file read or delete errors and a bad EXPIRESIN
                    ' number; outSuccess stays False.
                    My.Application.LogToUi(ex, ServiceName, True)
                End Try
                Cursor.Current = System.Windows.Forms.Cursors.Default
            End If
        Else
            outSuccess = True
        End If
        ' Shown after cancel, incomplete tokens or an exception, in addition to any message the
        ' catch block already logged.
        If Not outSuccess Then
            My.Application.LogToUi(dalreVex.Sync.[Shared].My.Resources.General.AuthorizeFailed, ServiceName, True, Nothing, True)
        End If
        Return outSuccess
    End Function
End Class
