''' <summary>
''' Heating register that computes nothing. Its value getters return 0, and Calculate writes results
''' that leave the air unheated: the supply temperature equals the incoming temperature, the heat
''' output is zero, and the water values are NaN.
''' </summary>
Public Class CFRegisterR
  Inherits CFRegisterHeating

  Protected m_eGeraeteGroesse As CFDataRoofVent.EGeraeteGroessen
  Protected m_eRWZahl As CFDataRoofVent.ERueckwaermzahl


  Public Sub New(ByVal i_dicResults As CDictObject, _
                  ByVal i_oData As IData, _
                  ByVal i_eGeraeteGroesse As CFDataRoofVent.EGeraeteGroessen, _
                  ByVal i_eRWZahl As CFDataRoofVent.ERueckwaermzahl)

    MyBase.New(i_dicResults, i_oData)

    m_eGeraeteGroesse = i_eGeraeteGroesse
    m_eRWZahl = i_eRWZahl
  End Sub


  ''' <summary>
  ''' Returns 0 for every key; the key is not looked at.
  ''' </summary>
  Protected Overrides Function GetValueZuluftTemperatur(ByVal i_strKey As String) As Double
    Return 0.0
  End Function


  Protected Overrides Function GetValueKondensatMenge(ByVal i_strKey As String) As Double
    Return 0.0
  End Function


  Protected Overrides Function GetValueDruckverlustWasser(ByVal i_strKey As String) As Double
    Return 0.0
  End Function


  ''' <summary>
  ''' Of all the inputs, only T_ZuluftPWT_Heizen affects the results. The results are stored under
  ''' the keys the caller supplies, plus the fixed key "WaermekapazitaetH".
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

    ' With no heat added, the supply air leaves at the temperature it came in with.
    Dim dblT_Zuluft As Double = T_ZuluftPWT_Heizen
    Dim dblQ As Double = 0.0
    Dim dblWKap_Luft As Double = 0
    ' Water quantity and pressure drop are stored as NaN instead of 0, so any figure derived from
    ' them also comes out as NaN.
    Dim dblWassermenge_Heizen As Double = Double.NaN
    Dim dblDruckverlust_Heizen As Double = Double.NaN

    Add(i_strT_Zuluft, dblT_Zuluft)
    Add(i_strHeizleistung, dblQ)
    Add(i_strWassermenge_Heizen, dblWassermenge_Heizen)
    Add(i_strDruckverlust_Heizen, dblDruckverlust_Heizen)
    Add("WaermekapazitaetH", dblWKap_Luft)

  End Sub

End Class
