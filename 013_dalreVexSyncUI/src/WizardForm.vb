' Provides a three-page tabbed wizard form whose toolbar buttons and Enter key move between the
' pages. On load it sets the title, creates a message sender tagged with that title, and sets up
' the toolbar for the selected page. Each later page change sets up the toolbar again. The
' navigation methods and ConfigureTab are overridable, and they all branch on the same page index
' fields.
Imports dalreVex.Sync.Utilities

Public Class WizardForm

    ' Some frequently used variables that reflect the tab position
    Protected inWelcome As Integer = 0
    Protected inStart As Integer = 1
    Protected inStatus As Integer = 2

    ' The default title
    Private title As String = "Wizard"

#Region " MessageBus Related Code "

    ' MsgSender is the one used for messaging
    Private WithEvents MsgSender As MessageBus.cSender = Nothing

#End Region

    Private Sub WizardForm_Load( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the title
        Me.Text = title

        ' Create a message sender to allow a prefix in each message that indicates
        ' who sent the message
        MsgSender = New MessageBus.cSender(title)

        ' Configure the tabs
        Me.ConfigureTab()

    End Sub

    Private Sub WizardPages1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardPages1.SelectedIndexChanged
        ' Configure the tab
        Me.ConfigureTab()
    End Sub

    Private Sub NextToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextToolStripButton.Click
        Me.GoForward()
    End Sub

    Private Sub BackToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackToolStripButton.Click
        Me.GoBack()
    End Sub

    Private Sub CancelToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelToolStripButton.Click
        Me.DoCancel()
    End Sub

    ''' <summary>
    ''' Enter takes the same GoForward path as the Next button, so pressing it on the start page
    ''' closes the form.
    ''' </summary>
    Private Sub WizardForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Me.GoForward()
        End Select
    End Sub

    ''' <summary>
    ''' On the status page both buttons are disabled and the progress bar is reset to 0, so the user
    ''' cannot leave it with the toolbar. Any index not listed leaves the buttons unchanged.
    ''' </summary>
    Public Overridable Sub ConfigureTab()

        Select Case WizardPages1.SelectedIndex
            Case inWelcome
                NextToolStripButton.Text = My.Resources.Welcome.Next1
                NextToolStripButton.Enabled = True
                BackToolStripButton.Enabled = False

            Case inStart
                NextToolStripButton.Text = My.Resources.Welcome.Finish
                NextToolStripButton.Enabled = True
                BackToolStripButton.Enabled = True

            Case inStatus
                NextToolStripButton.Text = My.Resources.Welcome.Next1
                NextToolStripButton.Enabled = False
                BackToolStripButton.Enabled = False

                StatusProgressBar.Value = 0

        End Select
    End Sub

    ''' <summary>
    ''' The start page's Next button reads Finish, so a second step forward from welcome closes the
    ''' form.
    ''' </summary>
    Public Overridable Sub GoForward()
        Select Case WizardPages1.SelectedIndex
            Case inWelcome
                WizardPages1.SelectTab(inStart)
            Case inStart
                Me.Close()
            Case inStatus
                ' Do nothing
        End Select
    End Sub

    ''' <summary>
    ''' Only the start page can step back, to the welcome page; the other pages ignore Back.
    ''' </summary>
    Public Overridable Sub GoBack()
        Select Case WizardPages1.SelectedIndex
            Case inWelcome

            Case inStart
                WizardPages1.SelectTab(inWelcome)
            Case inStatus

        End Select
    End Sub

    Public Overridable Sub DoCancel()
        Me.Close()
    End Sub

End Class
