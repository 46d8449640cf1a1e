''' <summary>
''' Contract for units exposing their input as a read-write CDictObject.
''' </summary>
Public Interface IInputUnit
    Property Input() As CDictObject

End Interface
