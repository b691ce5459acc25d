' Dialog that saves whether the demo-mode notice keeps appearing when OK is pressed, and opens
' help on F1.
Imports dalreVex.Sync.Shared

Public Class JobDemoNotifyForm

    Private Sub JobDemoNotifyForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub OKToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles OKToolStripButton.Click
        ' A ticked box stores False, so DemoModeNotify is the inverse of the checkbox, and the
        ' setting is saved before the form closes.
        My.Settings.DemoModeNotify = Not CheckBox1.Checked
        My.Settings.Save()
        Me.Close()
    End Sub

    Private Sub JobDemoNotifyForm_KeyDown(sender As Object, e As Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.F1) Then
            HelpHelper.ViewHelp(HelpHelper.HelpScreen.ScheduledJobManageSetupDialog)
        End If
    End Sub
End Class
