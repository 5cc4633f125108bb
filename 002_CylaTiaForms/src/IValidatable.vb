Option Explicit On
''' <summary>
''' ErrorMessage is passed ByRef so an implementation can return a message.
''' </summary>
Public Interface IValidatable

    ''' <summary>
    ''' Instance validation.
    ''' </summary>
    Function Validate(ByRef ErrorMessage As String) As Boolean

End Interface
