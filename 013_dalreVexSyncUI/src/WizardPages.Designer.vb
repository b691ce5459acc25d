Partial Class WizardPages
    Inherits System.Windows.Forms.TabControl

    ' We override on component Dispose() to reset the font that may have been set on the hard-coded default tab fonts (not accessible)
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            Me.Font = Nothing
        Catch ex As Exception
        End Try
        MyBase.Dispose(disposing)
    End Sub

End Class
