Option Explicit On 
Public Interface IAppliable

    ''' <summary>
    ''' Applies the changes to the object.
    ''' </summary>
    Sub Apply()

    ''' <summary>
    ''' Indicates whether the changes can be applied.
    ''' </summary>
    ReadOnly Property CanApply() As Boolean

    ''' <summary>
    ''' Raised so listeners can read CanApply again after it may change.
    ''' </summary>
    Event CanApplyChanged()

End Interface
