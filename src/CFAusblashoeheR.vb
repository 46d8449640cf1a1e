''' <summary>
''' Discharge height of the R units, which have no coil: called with the supply temperature after
''' heat recovery.
''' </summary>
Public Class CFAusblashoeheR
    Inherits CFAusblashoeheBase

    Public Sub New(ByVal i_dicResults As CDictObject, ByVal i_oData As IData)
        MyBase.New(i_dicResults, i_oData)
    End Sub
End Class
