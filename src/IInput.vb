''' <summary>
''' Contract for input sections with two show flags, input validation and default setup.
''' </summary>
Public Interface IInput

    Property Show1() As Boolean
    Property Show2() As Boolean
    Function ValidateInput() As Boolean
    Function SetDefault() As Boolean

End Interface
