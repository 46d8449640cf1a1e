'-----------------------------------------------------------------------------------------------------
'
'	CFCalculatePV_10_SV
'
'-----------------------------------------------------------------------------------------------------
Public Class CFCalculatePV_10_SV
	Inherits CFCalculatePVBase

	Private Const GERAETE_GROESSE As CFDataProcessVent.EGeraeteGroessen = CFDataProcessVent.EGeraeteGroessen.GROESSE_SV

	''' <summary>
	''' Fixes the device size to GROESSE_SV. Everything else follows from that one value: the base
	''' constructor loads the CFDataPV set for it, and the register step reuses it.
	''' </summary>
	Public Sub New()
		MyBase.New(CFDataProcessVent.EGeraeteGroessen.GROESSE_SV)
	End Sub
End Class

'-----------------------------------------------------------------------------------------------------
'
'	CFCalculatePV_10_HV
'
'-----------------------------------------------------------------------------------------------------
Public Class CFCalculatePV_10_HV
Inherits CFCalculatePVBase

Private Const GERAETE_GROESSE As CFDataProcessVent.EGeraeteGroessen = CFDataProcessVent.EGeraeteGroessen.GROESSE_HV

''' <summary>
''' This is the SV variant with GROESSE_HV instead, so both the data set and the heating register
''' use the HV size.
''' </summary>
Public Sub New()
	MyBase.New(CFDataProcessVent.EGeraeteGroessen.GROESSE_HV)
End Sub
End Class

'-----------------------------------------------------------------------------------------------------
'
'	CFCalculatePVBase
'
'-----------------------------------------------------------------------------------------------------
Public Class CFCalculatePVBase
	Inherits CFCalculateProcessVent
	Implements ICalculate

	''' <summary>
	''' Each instance gets its own new, empty results dictionary and a CFDataPV built for the given
	''' size. The size is also kept in m_eGeraeteGroesse because the heating register step in
	''' Calculate needs it again.
	''' </summary>
	Public Sub New(ByVal i_eGeraeteGroesse As CFDataProcessVent.EGeraeteGroessen)
		MyBase.New(New CDictObject, New CFDataPV(i_eGeraeteGroesse))
		m_eGeraeteGroesse = i_eGeraeteGroesse
	End Sub

	'-----------------------------------------------------------------------------------------------------
	'
	'	Calculate
	'
	'-----------------------------------------------------------------------------------------------------
	Public Overridable Sub Calculate(ByVal i_oInput As CFInput) Implements ICalculate.Calculate

		' The outdoor-air module orientation picks which data entry supplies Gtyp. An orientation
		' other than vertical or horizontal matches no case, and no Gtyp entry is added.
		Select Case CType(i_oInput.Input("AussenluftModul"), CCommon.EOrientation)
			Case CCommon.EOrientation.Vertical
				AddData("Gtyp", "Gtyp_AS")
			Case CCommon.EOrientation.Horizontal
				AddData("Gtyp", "Gtyp_AH")
		End Select
		AddHinweis("")

		AddDelimiter("Input Data")
		' Every input value is copied into the results before any calculation step runs. The steps
		' below look up their arguments only in the results dictionary.
		For Each sKey As String In i_oInput.Input.Keys
			m_dicResults.Add(sKey, i_oInput.Input(sKey))
		Next


		AddDelimiter("Generic Data")
		' Device data for the size is pulled in here. V_Nenn and RWZ_Nom are read again by the
		' volume-flow, PWT and register steps.
		AddData("V_Nenn")
		AddData("RWZ_Nom")
		AddData("Anschlussleistung")
		AddData("Stromaufnahme_max")
		AddData("Spannung")
		AddData("Frequenz")
		AddData("G_Gesamt")
		' The heating exhaust humidity is taken to be the room humidity. This must happen before
		' the PWT step reads Rh_Abluft_Heizen, and it needs Rh_Raumluft_Heizen among the copied
		' input.
		m_dicResults.Add("Rh_Abluft_Heizen", m_dicResults.ValueDbl("Rh_Raumluft_Heizen"))

		AddDelimiter("Berechnung Volumenstrom")
		Dim FVolumenstrom As New CFVolumenstromBase(m_dicResults, m_oData)
		' Volume flow runs first. Its last two arguments name the result keys it fills, and every
		' later step reads Volumenstrom or Luftvolumenfaktor back, so it must stay ahead of them.
		FVolumenstrom.Calculate(m_dicResults.ValueDbl("V_Nenn"), True, "Volumenstrom", "Luftvolumenfaktor")

		AddDelimiter("Berechnung Elektrische Leistung")
		Dim FElektrischeLeistung As New CFElektrischeLeistungBase(m_dicResults, m_oData)
		FElektrischeLeistung.Calculate(m_dicResults.ValueDbl("dp_Zul"), m_dicResults.ValueDbl("Luftvolumenfaktor"), True, "ElektrischeLeistung")

		AddDelimiter("Berechnung Schalldaten")
		Dim FSchalldaten As New CFSchalldatenBase(m_dicResults, m_oData)
		FSchalldaten.Calculate(m_dicResults.ValueDbl("dp_Zul"), m_dicResults.ValueDbl("Luftvolumenfaktor"), "Schalldruck_Aussenluft", "Schalldruck_Zuluft", "Schalldruck_Quellluftauslass")

		AddDelimiter("Berechnung PWT (Heizen)")
		Dim FPWT As New CFPWTHeating(m_dicResults, m_oData)
		' The heat-recovery outputs chain forward. T_ZuluftPWT_Heizen becomes the register's inlet
		' temperature and WRG_Leistung_Heizen feeds the summary, which fixes the order PWT,
		' register, summary.
		FPWT.Calculate(m_dicResults.ValueDbl("V_Nenn"), m_dicResults.ValueDbl("RWZ_Nom"), m_dicResults.ValueDbl("T_Aussenluft_Heizen"), m_dicResults.ValueDbl("T_Abluft_Heizen"), m_dicResults.ValueDbl("Rh_Abluft_Heizen"), m_dicResults.ValueDbl("Volumenstrom"), m_dicResults.ValueDbl("Luftvolumenfaktor"), m_dicResults.ValueDbl("T_Raumluft_Heizen"), "T_ZuluftPWT_Heizen", "RWZ_Heizen_Nom", "RWZ_Heizen", "WRG_Leistung_Heizen")

		AddDelimiter("Berechnung Register (Heizen)")
		' Unlike the other steps, the register calculator also receives the stored device size.
		Dim FHeizregister As New CFRegisterPV(m_dicResults, m_oData, m_eGeraeteGroesse)
		FHeizregister.Calculate(m_dicResults.ValueDbl("V_Nenn"), m_dicResults.ValueDbl("T_ZuluftPWT_Heizen"), m_dicResults.ValueDbl("T_Vorlauf_Heizen"), m_dicResults.ValueDbl("T_Ruecklauf_Heizen"), m_dicResults.ValueDbl("T_Raumluft_Heizen"), _
		CType(m_dicResults.Value("Medium"), CCommon.EMedium), _
		m_dicResults.ValueDbl("Volumenstrom"), m_dicResults.ValueDbl("Luftvolumenfaktor"), "T_Zuluft", "Heizleistung", _
		"Wassermenge_Heizen", "Druckverlust_Heizen")

		AddDelimiter("Berechnung Leistungsdaten (Heizen)")
		' Heizleistung from the register and the recovered heat are combined with the outdoor and
		' room temperatures into the four named summary values.
		Dim FLeistungsdaten As New CFLeistungsdatenHeating(m_dicResults, m_oData)
		FLeistungsdaten.Calculate(m_dicResults.ValueDbl("Volumenstrom"), m_dicResults.ValueDbl("T_Aussenluft_Heizen"), m_dicResults.ValueDbl("T_Raumluft_Heizen"), m_dicResults.ValueDbl("WRG_Leistung_Heizen"), m_dicResults.ValueDbl("Heizleistung"), _
		"InstallierteHeizleistung", "LueftungsWaermebedarf", "EnergieRueckgewinnung_Heizen", "DeckungTransmission_Heizen")

	End Sub


End Class
