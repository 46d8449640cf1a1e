''' <summary>
''' Contract for objects that run their calculation from a CFInput argument.
''' </summary>
Public Interface ICalculate
    Sub Calculate(ByVal i_oInput As CFInput)
End Interface
