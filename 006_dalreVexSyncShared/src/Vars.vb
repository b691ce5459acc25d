' Holds the process's runtime settings in one lazily created instance reached through Inst. The
' settings live in a SettingsDataSet whose first Settings row backs Vals. Save writes the whole
' set through FileHelper and then sends a SaveVars command on the message bus under the role
' "Vars". The *_Clear properties each wrap one secret column of that row: they decrypt on read and
' encrypt on write with a new Encryption object per call, so Settings must be assigned and hold a
' row before any of them is touched. Setting ServiceName also derives ConfigDatabase.
Imports dalreVex.Sync.Model.SharedConstants
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.Utilities

Public Class Vars
    ''' <summary>
    ''' Stays Nothing until Settings is assigned; HasVals and Save treat Nothing as "no settings
    ''' loaded".
    ''' </summary>
    Private _Values As SettingsDataSet
    Private _License As CheckResult
    Private _ServiceName As String
    Private _ConfigDatabase As String
    ''' <summary>
    ''' Fallback for Debug, used only while no settings row exists; the constructor sets it to True.
    ''' </summary>
    Private _Debug As Boolean
    Private _OffsetSeconds As Integer = 0
    ''' <summary>
    ''' Created in the constructor with Role as its identity and used by Save to broadcast that
    ''' settings were written.
    ''' </summary>
    Private WithEvents MsgSender As dalreVex.Sync.Utilities.MessageBus.cSender = Nothing
    Private Role As String = "Vars"
    Public UserInterfaceState As UIState
    Public InstanceType As InstanceType
    Public MainFormLoadingComplete As Boolean = False
    Public EndJobs As Boolean = False
    Public MainThreadReady As Boolean = False
    Public RequestingMasterLock As Boolean = False

    Public Shared ReadOnly Property Inst() As Vars
        Get
            ' A Static local is initialised once, so the first read of Inst builds the instance
            ' and every later read returns that same object.
            Static c_vars As New Vars
            Return c_vars
        End Get
    End Property

    ''' <summary>
    ''' Private, so Inst is the only way to obtain a Vars.
    ''' </summary>
    Private Sub New()
        MsgSender = New dalreVex.Sync.Utilities.MessageBus.cSender(Role)
        _Debug = True
    End Sub

    ''' <summary>
    ''' Does nothing when no data set is assigned; the SaveVars message is sent only after
    ''' SaveSettingsDataSet returns, so an exception there suppresses the notification.
    ''' </summary>
    Public Sub Save()
        If _Values IsNot Nothing Then
            FileHelper.SaveSettingsDataSet(_Values)
            MsgSender.SendMessage(New dalreVex.Sync.Utilities.CommandMessage(CommandMessageType.SaveVars))
        End If
    End Sub
    Public Property ServiceName As String
        Get
            Return _ServiceName
        End Get
        Set(value As String)
            ' The raw name is stored before the derivation runs, so a Nothing value, which makes
            ' Replace throw, leaves ServiceName changed and ConfigDatabase unchanged.
            _ServiceName = value
            ' Spaces become underscores, then the text is lowercased and suffixed, e.g. "My Sync
            ' Service" gives "my_sync_service_config".
            _ConfigDatabase = value.Replace(" ", "_").ToLower & "_config"
        End Set
    End Property
    ''' <summary>
    ''' Remains Nothing until ServiceName has been set once.
    ''' </summary>
    Public ReadOnly Property ConfigDatabase As String
        Get
            Return _ConfigDatabase
        End Get
    End Property

    ''' <summary>
    ''' Assigning here neither persists nor notifies; call Save for that.
    ''' </summary>
    Public Property Settings As SettingsDataSet
        Get
            Return _Values
        End Get
        Set(value As SettingsDataSet)
            _Values = value
        End Set
    End Property
    ''' <summary>
    ''' False both for a missing data set and for an empty Settings table, which makes it the guard
    ''' callers need before using Vals.
    ''' </summary>
    Public ReadOnly Property HasVals As Boolean
        Get
            If _Values Is Nothing Then Return False
            Return _Values.Settings.Rows.Count > 0
        End Get
    End Property
    ''' <summary>
    ''' Always indexes row 0 without checking, so it throws when Settings is Nothing or the table
    ''' has no rows.
    ''' </summary>
    Public ReadOnly Property Vals As SettingsDataSet.SettingsRow
        Get
            Return _Values.Settings(0)
        End Get
    End Property

    Public Property License As CheckResult
        Get
            Return _License
        End Get
        Set(value As CheckResult)
            _License = value
        End Set
    End Property

    ''' <summary>
    ''' Once a row exists its Debug column wins; before that the constructor's True is returned.
    ''' </summary>
    Public ReadOnly Property Debug As Boolean
        Get
            If HasVals Then Return _Values.Settings(0).Debug
            Return _Debug
        End Get
    End Property

    ''' <summary>
    ''' Each *_Clear property stores ciphertext in the row column and hands plaintext to callers;
    ''' setting one changes only the in-memory row, so Save is needed to write it to disk.
    ''' </summary>
    Public Property ProxyPassword_Clear As String
        Get
            Return (New Encryption).Decrypt(Vals.ProxyPassword)
        End Get
        Set(value As String)
            Vals.ProxyPassword = (New Encryption).Encrypt(value)
        End Set
    End Property
    Public Property ClickatellPassword_Clear As String
        Get
            Return (New Encryption).Decrypt(Vals.ClickatellPassword)
        End Get
        Set(value As String)
            Vals.ClickatellPassword = (New Encryption).Encrypt(value)
        End Set
    End Property
    Public Property EmailPassword_Clear As String
        Get
            Return (New Encryption).Decrypt(Vals.EmailPassword)
        End Get
        Set(value As String)
            Vals.EmailPassword = (New Encryption).Encrypt(value)
        End Set
    End Property
    Public Property SalesforcePassword_Clear As String
        Get
            Return (New Encryption).Decrypt(Vals.SalesforcePassword)
        End Get
        Set(value As String)
            Vals.SalesforcePassword = (New Encryption).Encrypt(value)
        End Set
    End Property

    Public Property DropboxToken_Clear As String
        Get
            Return (New Encryption).Decrypt(Vals.DropBoxToken)
        End Get
        Set(value As String)
            Vals.DropBoxToken = (New Encryption).Encrypt(value)
        End Set
    End Property
    Public Property DropboxSecret_Clear As String
        Get
            Return (New Encryption).Decrypt(Vals.DropBoxSecret)
        End Get
        Set(value As String)
            Vals.DropBoxSecret = (New Encryption).Encrypt(value)
        End Set
    End Property

    Public Property GoogleToken_Clear As String
        Get
            Return (New Encryption).Decrypt(Vals.GoogleToken)
        End Get
        Set(value As String)
            Vals.GoogleToken = (New Encryption).Encrypt(value)
        End Set
    End Property
    Public Property GoogleRefreshToken_Clear As String
        Get
            Return (New Encryption).Decrypt(Vals.GoogleRefreshToken)
        End Get
        Set(value As String)
            Vals.GoogleRefreshToken = (New Encryption).Encrypt(value)
        End Set
    End Property
    Public Property BoxToken_Clear As String
        Get
            Return (New Encryption).Decrypt(Vals.BoxToken)
        End Get
        Set(value As String)
            Vals.BoxToken = (New Encryption).Encrypt(value)
        End Set
    End Property
    Public Property BoxRefreshToken_Clear As String
        Get
            Return (New Encryption).Decrypt(Vals.BoxRefreshToken)
        End Get
        Set(value As String)
            Vals.BoxRefreshToken = (New Encryption).Encrypt(value)
        End Set
    End Property

    Public Property QBOToken_Clear As String
        Get
            Return (New Encryption).Decrypt(Vals.QBOToken)
        End Get
        Set(value As String)
            Vals.QBOToken = (New Encryption).Encrypt(value)
        End Set
    End Property
    Public Property QBOTokenSecret_Clear As String
        Get
            Return (New Encryption).Decrypt(Vals.QBOTokenSecret)
        End Get
        Set(value As String)
            Vals.QBOTokenSecret = (New Encryption).Encrypt(value)
        End Set
    End Property
    Public Property QBORefreshToken_Clear As String
        Get
            Return (New Encryption).Decrypt(Vals.QBORefreshToken)
        End Get
        Set(value As String)
            Vals.QBORefreshToken = (New Encryption).Encrypt(value)
        End Set
    End Property
    ''' <summary>
    ''' Unlike the string wrappers, the key is a byte array: it is turned into a string with UTF-16
    ''' (Encoding.Unicode) before encryption and back into bytes after decryption, e.g. bytes
    ''' 65,0,66,0 are stored as the encryption of "AB".
    ''' </summary>
    Public Property EncryptionKey_Clear As Byte()
        Get
            Return System.Text.Encoding.Unicode.GetBytes((New Encryption).Decrypt(Vals.EncryptionKey))
        End Get
        Set(value As Byte())
            ' Nothing and a zero-length array are treated alike: the column is set to an empty
            ' string and Encrypt is not called.
            If value Is Nothing Then
                Vals.EncryptionKey = ""
                Exit Property
            End If
            If value.Length = 0 Then
                Vals.EncryptionKey = ""
                Exit Property
            End If
            Vals.EncryptionKey = (New Encryption).Encrypt(System.Text.Encoding.Unicode.GetString(value))
        End Set
    End Property
    Public Property NetworkfleetToken_Clear As String
        Get
            Return (New Encryption).Decrypt(Vals.NetworkfleetToken)
        End Get
        Set(value As String)
            Vals.NetworkfleetToken = (New Encryption).Encrypt(value)
        End Set
    End Property
    Public Property NetworkfleetRefreshToken_Clear As String
        Get
            Return (New Encryption).Decrypt(Vals.NetworkfleetRefreshToken)
        End Get
        Set(value As String)
            Vals.NetworkfleetRefreshToken = (New Encryption).Encrypt(value)
        End Set
    End Property
    Public Property NetworkfleetPassword_Clear As String
        Get
            Return (New Encryption).Decrypt(Vals.NetworkfleetPassword)
        End Get
        Set(value As String)
            Vals.NetworkfleetPassword = (New Encryption).Encrypt(value)
        End Set
    End Property
    Public Property SftpPassword_Clear As String
        Get
            Return (New Encryption).Decrypt(Vals.SftpPassword)
        End Get
        Set(value As String)
            Vals.SftpPassword = (New Encryption).Encrypt(value)
        End Set
    End Property
    Public Property FleetmaticsPassword_Clear As String
        Get
            Return (New Encryption).Decrypt(Vals.FleetmaticsPassword)
        End Get
        Set(value As String)
            Vals.FleetmaticsPassword = (New Encryption).Encrypt(value)
        End Set
    End Property

    Public Property SharepointPassword_Clear As String
        Get
            Return (New Encryption).Decrypt(Vals.SharepointPassword)
        End Get
        Set(value As String)
            Vals.SharepointPassword = (New Encryption).Encrypt(value)
        End Set
    End Property

    ''' <summary>
    ''' Vals is read again on every get and set, so after Settings is replaced these wrappers read
    ''' and write the new data set's first row.
    ''' </summary>
    Public Property LanraZoPassword_Clear As String
        Get
            Return (New Encryption).Decrypt(Vals.LanraZoPassword)
        End Get
        Set(value As String)
            Vals.LanraZoPassword = (New Encryption).Encrypt(value)
        End Set
    End Property
End Class
