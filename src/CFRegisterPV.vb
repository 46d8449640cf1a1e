''' <summary>
''' Register variant for PV units, which have no coil. As in CFRegisterR, Calculate adds no heat: the
''' supply temperature is the temperature after heat recovery and no water-side values are produced.
''' </summary>
Public Class CFRegisterPV
  Inherits CFRegisterHeating

  Protected m_eGeraeteGroesse As CFDataProcessVent.EGeraeteGroessen


  Public Sub New(ByVal i_dicResults As CDictObject, _
                  ByVal i_oData As IData, _
                  ByVal i_eGeraeteGroesse As CFDataProcessVent.EGeraeteGroessen)

    MyBase.New(i_dicResults, i_oData)

    m_eGeraeteGroesse = i_eGeraeteGroesse
  End Sub


  ''' <summary>
  ''' Only T_ZuluftPWT_Heizen affects the result. Output is 0, water amount and pressure loss are
  ''' NaN, and heat capacity is 0. The result keys must still be written so that the performance
  ''' step and the output views find every entry.
  ''' </summary>
  Public Overrides Sub Calculate(ByVal V_Nenn As Double, _
        ByVal T_ZuluftPWT_Heizen As Double, _
        ByVal T_Vorlauf As Double, _
        ByVal T_Ruecklauf As Double, _
        ByVal T_Raum_Heizen As Double, _
        ByVal Medium As CCommon.EMedium, _
        ByVal Volumenstrom As Double, _
        ByVal Luftvolumenfaktor As Double, _
        ByVal i_strT_Zuluft As String, _
        ByVal i_strHeizleistung As String, _
        ByVal i_strWassermenge_Heizen As String, _
        ByVal i_strDruckverlust_Heizen As String)

    Dim dblT_Zuluft As Double = T_ZuluftPWT_Heizen
    Dim dblQ As Double = 0.0
    Dim dblWKap_Luft As Double = 0
    Dim dblWassermenge_Heizen As Double = Double.NaN
    Dim dblDruckverlust_Heizen As Double = Double.NaN

    Add(i_strT_Zuluft, dblT_Zuluft)
    Add(i_strHeizleistung, dblQ)
    Add(i_strWassermenge_Heizen, dblWassermenge_Heizen)
    Add(i_strDruckverlust_Heizen, dblDruckverlust_Heizen)
    Add("WaermekapazitaetH", dblWKap_Luft)

  End Sub

End Class
