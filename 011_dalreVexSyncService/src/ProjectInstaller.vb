Public Class ProjectInstaller

    ''' <summary>
    ''' Installs two services that run as LocalSystem, configured in InitializeComponent.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

        'Add initialization code after the call to InitializeComponent

    End Sub

End Class
