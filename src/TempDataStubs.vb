' TEMPORARY placeholders so that the build compiles until the real data tables land (issues 4-6).
' When you add the real table of one of these classes, delete its line here.
Public Class CTempDataStub
    Implements IData
    Public Property Index2() As Integer Implements IData.Index2
    Public Function Value(ByVal i_strValue As String) As Object Implements IData.Value
        Return Nothing
    End Function
    Public Function ValueDbl(ByVal i_strValue As String) As Double Implements IData.ValueDbl
        Return 0
    End Function
End Class
Public Class CFDataR : Inherits CTempDataStub
    Public Sub New(ParamArray a As Object())
    End Sub
End Class
Public Class CFDataRH : Inherits CTempDataStub
    Public Sub New(ParamArray a As Object())
    End Sub
End Class
Public Class CFDataRC : Inherits CTempDataStub
    Public Sub New(ParamArray a As Object())
    End Sub
End Class
Public Class CFDataRHC : Inherits CTempDataStub
    Public Sub New(ParamArray a As Object())
    End Sub
End Class
