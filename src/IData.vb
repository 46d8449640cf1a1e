''' <summary>
''' Contract exposing Index2 and values looked up by string, as Object or Double.
''' </summary>
Public Interface IData

    Property Index2() As Integer

    Function Value(ByVal i_strValue As String) As Object
    Function ValueDbl(ByVal i_strValue As String) As Double
End Interface
