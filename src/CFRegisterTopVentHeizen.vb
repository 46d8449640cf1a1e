''' <summary>
''' Heating register for TopVent devices that reads its coefficients from the shared heating table.
''' The table position comes from the size and register type fixed at construction, together with
''' the nominal volume flow passed to each lookup.
''' </summary>
Public Class CFRegisterTopVentHeizen
  Inherits CFRegisterHeating

  Protected m_eGeraeteGroesse As CFDataTopVent.EGeraeteGroessen
  Protected m_eRegisterTyp As CFDataTopVent.ERegisterTyp


  Public Sub New(ByVal i_dicResults As CDictObject, _
                 ByVal i_oData As IData, _
                 ByVal i_eGeraeteGroesse As CFDataTopVent.EGeraeteGroessen, _
                 ByVal i_eRegisterTyp As CFDataTopVent.ERegisterTyp)

    MyBase.New(i_dicResults, i_oData)

    m_eGeraeteGroesse = i_eGeraeteGroesse
    m_eRegisterTyp = i_eRegisterTyp
  End Sub


  ''' <summary>
  ''' A combination without a heating entry gives position -1, and a position without data gives
  ''' NaN.
  ''' </summary>
  Protected Overrides Function GetValueHeizen(ByVal i_strKey As String, ByVal i_dblVNenn As Double) As Double
    Return CFRegisterBaseTopVent.dicHeizen.Value(i_strKey, GetIndex(i_dblVNenn))
  End Function


  Private Function GetIndex(ByVal i_dblVNenn As Double) As Integer
    Return CFRegisterBaseTopVent.GetIndexHeating(m_eGeraeteGroesse, i_dblVNenn, m_eRegisterTyp)
  End Function

End Class
