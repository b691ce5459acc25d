' Dialog that asks for an email address. The OK or Cancel toolbar buttons, or the Enter or Escape
' keys, set DialogResult and close the form, and the caller then reads EmailTo.
Imports System.Windows.Forms

Public Class EmailToForm

    Private Sub EmailToForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.EmailToTextBox.Focus()
    End Sub

    Private Sub OkToolStripButton_Click(sender As Object, e As EventArgs) Handles OkToolStripButton.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub CancelToolStripButton_Click(sender As Object, e As EventArgs) Handles CancelToolStripButton.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns the text exactly as typed, with no trimming or validation.
    ''' </summary>
    Public ReadOnly Property EmailTo() As String
        Get
            Return Me.EmailToTextBox.Text
        End Get
    End Property

    Private Sub EmailToForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' The keys call the button handlers, so keyboard and clicks end the dialog the same way.
        If e.KeyCode = Keys.Enter Then
            Me.OkToolStripButton_Click(Me, New EventArgs)
        ElseIf e.KeyCode = Keys.Escape Then
            Me.CancelToolStripButton_Click(Me, New EventArgs)
        End If
    End Sub

End Class
