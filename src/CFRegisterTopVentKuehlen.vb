''' <summary>
''' Cooling register for TopVent devices. It reads cooling and condensate coefficients from the
''' shared tables, using one position found from the size and register type set at construction and
''' the volume flow passed to each call. Only TYP_C and TYP_D devices have cooling entries; any
''' other type gives position -1.
''' </summary>
Public Class CFRegisterTopVentKuehlen
  Inherits CFRegisterCooling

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
  ''' Gives NaN at positions 2, 8 and 9, because the cooling arrays hold no value there.
  ''' </summary>
  Protected Overloads Overrides Function GetValueKuehlen(ByVal i_strKey As String, ByVal i_dblVNenn As Double) As Double
    Return CFRegisterBaseTopVent.dicKuehlen.Value(i_strKey, GetIndex(i_dblVNenn))
  End Function

  ''' <summary>
  ''' Uses the same position as GetValueKuehlen, so cooling and condensate coefficients always come
  ''' from the same device combination.
  ''' </summary>
  Protected Overrides Function GetValueKondensatMenge(ByVal i_strKey As String, ByVal i_dblVNenn As Double) As Double
    Return CFRegisterBaseTopVent.dicKondensatMenge.Value(i_strKey, GetIndex(i_dblVNenn))
  End Function

  ''' <summary>
  ''' Searches the cooling list, not the heating list, although both lists use the same position
  ''' numbers.
  ''' </summary>
  Private Function GetIndex(ByVal i_dblVNenn As Double) As Integer
    Return CFRegisterBaseTopVent.GetIndexCooling(m_eGeraeteGroesse, i_dblVNenn, m_eRegisterTyp)
  End Function

End Class
