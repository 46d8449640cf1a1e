''' <summary>
''' Shared base for ProcessVent calculations. It holds the size and register fields that the derived
''' calculations pass on.
''' </summary>
Public Class CFCalculateProcessVent
    Inherits CFCalculateResults

    Protected m_eGeraeteGroesse As CFDataProcessVent.EGeraeteGroessen
    Protected m_eRegisterTyp As CFDataProcessVent.ERegisterTyp

    Public Sub New(ByVal i_dicResults As CDictObject, ByVal i_oData As IData)
        MyBase.New(i_dicResults, i_oData)
    End Sub
End Class
