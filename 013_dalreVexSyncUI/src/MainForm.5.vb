' Declares a private callback delegate type for MainForm.
#Region "Imports"


#End Region

Partial Public Class MainForm
    Inherits UI.BaseForm

#Region "Delegates"

    ''' <summary>
    ''' Private, so only MainForm's partial class files can use it.
    ''' </summary>
    Private Delegate Sub ReceiveDataCallback(ByVal sender As Object)

#End Region

End Class
