' Holds the options form's message sender, which the constructor creates after the designer
' controls are initialized, using the form's role name.
#Region " Imports "

Imports dalreVex.Sync.Shared.Constants
Imports dalreVex.Sync.Shared.Enums
Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Utilities.Extensions
Imports dalreVex.Sync.Utilities.MessageBus
Imports MySql.Data.MySqlClient

#End Region

#Region " Public Class "

Partial Public Class OptionsForm : Inherits BaseForm

#Region " Class Level Declarations "

    Private Active As Boolean = False
    Private Title As String = "Options"

#End Region

#Region " cMSB Implementation "

    Private WithEvents MsgSender As cSender = Nothing
    Private Role As String = "OptionsForm"

#End Region

#Region " Constructor "

    Public Sub New()

        InitializeComponent()
        ' Field initializers run before this constructor body, so Role already holds its value
        ' when it is passed to the sender.
        MsgSender = New cSender(Role)

    End Sub

#End Region

#Region " Controls "

#End Region

End Class

#End Region
