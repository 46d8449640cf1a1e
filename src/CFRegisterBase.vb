''' <summary>
''' Base of the register (coil) calculations; the heating and cooling classes declare the lookups.
''' </summary>
Public Class CFRegisterBase
    Inherits CFCalculateResults

    Public Sub New(ByVal i_dicResults As CDictObject, ByVal i_oData As IData)
        MyBase.New(i_dicResults, i_oData)
    End Sub
End Class
