' Holds lookup selectors: a unit size and a register type fixed by the constructor, plus a fan
' speed that starts at Speed1. IndexEntry ties one such combination to a slot index, as the tables
' in CFDataTP and CFDataTV do.
Imports Milazo.Common

Public Class CFDataTopVentGas


  Public Enum EGeraeteGroessen
    ''' <summary>
    ''' Values are numbered from 0 in declaration order, so GROESSE_9 is 3 and TYP_60 is 5.
    ''' </summary>
    GROESSE_3 = 0
    GROESSE_5
    GROESSE_6
    GROESSE_9
  End Enum
  Public Enum ERegisterTyp
    TYP_10 = 0
    TYP_20
    TYP_30
    TYP_40
    TYP_50
    TYP_60
  End Enum

  Protected Structure IndexEntry
    Dim nIndex As Integer
    Dim eGeraeteGroesse As EGeraeteGroessen
    Dim eRegisterTyp As ERegisterTyp
    Dim eFanSpeed As CCommon.EFanSpeed
    Public Sub New(ByVal i_nIndex As Integer, ByVal i_eGeraeteGroesse As EGeraeteGroessen, _
                   ByVal i_eRegisterTyp As ERegisterTyp, ByVal i_eFanSpeed As CCommon.EFanSpeed)
      nIndex = i_nIndex
      eGeraeteGroesse = i_eGeraeteGroesse
      eRegisterTyp = i_eRegisterTyp
      eFanSpeed = i_eFanSpeed
    End Sub
  End Structure

  Protected m_eGeraeteGroesse As EGeraeteGroessen
  Protected m_eRegisterTyp As ERegisterTyp
  Protected m_eFanSpeed As CCommon.EFanSpeed = CCommon.EFanSpeed.Speed1

  Public Sub New(ByVal i_nGeraeteGroesse As EGeraeteGroessen, ByVal i_nRegisterTyp As ERegisterTyp)
    m_eGeraeteGroesse = i_nGeraeteGroesse
    m_eRegisterTyp = i_nRegisterTyp
  End Sub
End Class
