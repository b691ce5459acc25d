Imports dalreVex.Sync.Utilities

''' <summary>
''' Shows the errors My.Application.DisplayMessage hands it; later ones are added below the earlier.
''' Email Support sends the text to MainForm, which mails it to the support address.
''' </summary>
Public Class ErrorForm

    Private MsgSender As MessageBus.cSender

    Public Sub New(ByVal Message As String, ByVal Title As String)
        InitializeComponent()
        ReceiveMessage(Message, Title)
    End Sub

    Public Sub ReceiveMessage(ByVal Message As String, ByVal Title As String)
        Text = Title
        If MessageTextBox.TextLength > 0 Then MessageTextBox.AppendText(vbCrLf & vbCrLf)
        MessageTextBox.AppendText(Title & ": " & Message)
    End Sub

    Private Sub CloseToolStripButton_Click(sender As Object, e As EventArgs) Handles CloseToolStripButton.Click
        Close()
    End Sub

    Private Sub EmailToolStripButton_Click(sender As Object, e As EventArgs) Handles EmailToolStripButton.Click
        If MsgSender Is Nothing Then MsgSender = New MessageBus.cSender("ErrorForm")
        MsgSender.SendMessage(New SendMAPIEmailMessage(Text, MessageTextBox.Text))
    End Sub

End Class
