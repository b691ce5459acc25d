' Edits the task-scheduler credentials kept in Vars.Inst.Vals. The username starts out as the
' current Windows account. SaveData encrypts a non-empty password, stores both values and persists
' them through Vars.Inst.Save. OK or Enter saves, invokes the optional _ReturnRow callback and
' closes the form. Cancel sets Canceled, invokes the callback and closes without saving.
Option Compare Text
Imports System.Security.Principal
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar
Imports dalreVex.Sync.Shared
Imports dalreVex.Sync.Utilities
Public Class UserForm
  Public Delegate Sub ReturnRow(ByVal sender As Object)
  Private HasChanges As Boolean
  Public _ReturnRow As ReturnRow
  Public Canceled As Boolean = False

  Private Sub UserForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    Me.Text = My.Resources.JobDatabaseSettings.Title
    Me.UsernameTextBox.Text = WindowsIdentity.GetCurrent().Name
    HasChanges = False
    UsernameTextBox.Focus()
  End Sub

  ''' <summary>
  ''' Prompts only while HasChanges is set. Yes saves, and the form stays open if SaveData returns
  ''' False. No returns and lets the form close. Cancel falls through to e.Cancel = True, which
  ''' stops the close.
  ''' </summary>
  Private Sub UserForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    If HasChanges Then
      Select Case MessageBox.Show(My.Resources.JobDatabaseSettings.Save, My.Resources.JobDatabaseSettings.Title, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        Case Windows.Forms.DialogResult.Yes
          e.Cancel = Not SaveData()
          Return
        Case Windows.Forms.DialogResult.Cancel
        Case Else
          Return
      End Select
      e.Cancel = True

    End If
  End Sub

  Private Function SaveData() As Boolean
    ' An empty box stores an empty string instead of an encrypted value, so clearing the box
    ' clears the saved password.
    If PasswordTextbox.Text <> "" Then
      Dim encrypt As New Encryption()
      Dim encodedPW As String = encrypt.Encrypt(PasswordTextbox.Text)
      Vars.Inst.Vals.TaskSchedulerPassword = encodedPW
    Else
      Vars.Inst.Vals.TaskSchedulerPassword = ""
    End If

    Vars.Inst.Vals.TaskSchedulerUser = UsernameTextBox.Text

    Vars.Inst.Save()

    ' Reset before OK calls Close, so FormClosing does not ask a second time.
    HasChanges = False
    Return True
  End Function

  Private Sub OKToolStripButton_Click(sender As Object, e As EventArgs) Handles OKToolStripButton.Click
    If SaveData() Then
      If _ReturnRow IsNot Nothing Then
        _ReturnRow.Invoke(Me)
      End If
      Me.Close()
    End If
  End Sub

  Private Sub CancelToolStripButton_Click(sender As Object, e As EventArgs) Handles CancelToolStripButton.Click
    ' Cleared so that closing skips the save prompt. Canceled lets the callback tell a cancel
    ' apart from an OK.
    HasChanges = False
    Canceled = True
    If _ReturnRow IsNot Nothing Then
      _ReturnRow.Invoke(Me)
    End If
    Me.Close()
  End Sub

  Private Sub UserForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
    Select Case e.KeyCode
      Case Keys.Enter
        OKToolStripButton_Click(Me, New EventArgs)
    End Select
  End Sub

  Public Sub New()

    ' This call is required by the designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.

  End Sub

  Private Sub ShowPasswordCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles ShowPasswordCheckBox.CheckedChanged
    ' A checked box shows the password as plain text.
    PasswordTextbox.UseSystemPasswordChar = Not ShowPasswordCheckBox.Checked
  End Sub
End Class
