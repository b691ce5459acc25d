Option Compare Text

Imports dalreVex.Sync.Utils

Public NotInheritable Class AboutForm
    Private ServiceType As Int32

    Public Sub New(_ServiceType As Int32)
        Me.ServiceType = _ServiceType

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    Private Sub AboutForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim applicationTitle As String
        ' If no title is set, the assembly name without its extension is used, so the caption and
        ' product label are never left blank.
        If My.Application.Info.Title <> "" Then
            applicationTitle = My.Application.Info.Title
        Else
            applicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = My.Resources.About.Title & " | " & applicationTitle

        ' Initialize all of the text displayed on the About Box.
        Me.LabelProductName.Text = applicationTitle.Replace("&", "&&")
        Me.VersionLabel.Text = My.Application.Info.Version.ToString()
        ' Appends the bitness of the running process rather than of the operating system.
        If Environment.Is64BitProcess Then
            Me.VersionLabel.Text &= " x64"
        Else
            Me.VersionLabel.Text &= " x86"
        End If
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.ComponentsTextBox.Text = My.Resources.About.Components
        Me.SupportLabel.Text = My.Resources.About.WebSite
        Me.TextBoxDescription.Text = My.Resources.About.Description

    End Sub

End Class
