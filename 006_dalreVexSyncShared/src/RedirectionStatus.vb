''' <summary>
''' Enumerates possible redirection status
''' </summary>
Public Enum RedirectionStatus
    ''' <summary>
    ''' The request succeeded without having been redirected
    ''' </summary>
    Ok

    ''' <summary>
    ''' The request was instructed to be redirected elsewhere
    ''' </summary>
    ShouldRedirect

    ''' <summary>
    ''' The request was do be redirected, but an error occured in the process
    ''' </summary>
    CanNotRedirect
End Enum
