''' <summary>
''' Tab-page container that hides its tab buttons at run time by intercepting one window message,
''' and picks tab sizing by design mode.
''' </summary>
Public Class WizardPages

#Region " HACK TO SUPRESS THE TAB BUTTONS FROM BEING SHOWN IN RUNTIME "
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' At run time this message returns 1 without reaching the base handler.
        If m.Msg = &H1328 AndAlso Not Me.DesignMode() Then
            m.Result = New IntPtr(1)
        Else
            MyBase.WndProc(m)
        End If
    End Sub

    Public Sub New()
        MyBase.New()
        If Me.DesignMode Then
            Me.SizeMode = TabSizeMode.Normal
        Else
            Me.SizeMode = TabSizeMode.Fixed
        End If
    End Sub
#End Region

End Class
