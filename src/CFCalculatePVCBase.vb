'-----------------------------------------------------------------------------------------------------
'
'	CFCalculatePVCBase
'
'-----------------------------------------------------------------------------------------------------
Public Class CFCalculatePVCBase
	Inherits CFCalculateProcessVent
	Implements ICalculate

	''' <summary>
	''' Unlike the PV base, this constructor also takes a register type. Both values select the
	''' CFDataPVC set and are stored, because the heating and cooling register steps each receive
	''' them again.
	''' </summary>
	Public Sub New( _
	ByVal i_eGeraeteGroesse As CFDataProcessVent.EGeraeteGroessen, _
	ByVal i_eRegisterTyp As CFDataProcessVent.ERegisterTyp _
	)
		MyBase.New(New CDictObject, New CFDataPVC(i_eGeraeteGroesse, i_eRegisterTyp))
		m_eGeraeteGroesse = i_eGeraeteGroesse
		m_eRegisterTyp = i_eRegisterTyp
	End Sub

	'-----------------------------------------------------------------------------------------------------
	'
	'	Calculate
	'
	'-----------------------------------------------------------------------------------------------------
	Public Overridable Sub Calculate(ByVal i_oInput As CFInput) Implements ICalculate.Calculate

		' The orientation chooses the Gtyp entry. Values other than vertical or horizontal add no
		' Gtyp entry.
		Select Case CType(i_oInput.Input("AussenluftModul"), CCommon.EOrientation)
			Case CCommon.EOrientation.Vertical
				AddData("Gtyp", "Gtyp_AS")
			Case CCommon.EOrientation.Horizontal
				AddData("Gtyp", "Gtyp_AH")
		End Select
		AddHinweis("")

		AddDelimiter("Input Data")
		' All input keys are copied before any step runs, because every later step reads its
		' arguments from the results dictionary.
		For Each sKey As String In i_oInput.Input.Keys
			m_dicResults.Add(sKey, i_oInput.Input(sKey))
		Next


		AddDelimiter("Generic Data")
		AddData("V_Nenn")
		AddData("RWZ_Nom")
		AddData("Anschlussleistung")
		AddData("Stromaufnahme_max")
		AddData("Spannung")
		AddData("Frequenz")
		AddData("G_Gesamt")
		' Besides the generic values, the register water content is also reported for this device.
		AddData("Wasserinhalt_Register")
		' The heating exhaust humidity equals the room humidity. It must exist before the heating
		' PWT step reads Rh_Abluft_Heizen.
		m_dicResults.Add("Rh_Abluft_Heizen", m_dicResults.ValueDbl("Rh_Raumluft_Heizen"))

		AddDelimiter("Berechnung Volumenstrom")
		Dim FVolumenstrom As New CFVolumenstromBase(m_dicResults, m_oData)
		' This step must precede all the others, since each of them reads Volumenstrom or
		' Luftvolumenfaktor from the keys filled here.
		FVolumenstrom.Calculate(m_dicResults.ValueDbl("V_Nenn"), True, "Volumenstrom", "Luftvolumenfaktor")

		AddDelimiter("Berechnung Elektrische Leistung")
		Dim FElektrischeLeistung As New CFElektrischeLeistungBase(m_dicResults, m_oData)
		FElektrischeLeistung.Calculate(m_dicResults.ValueDbl("dp_Zul"), m_dicResults.ValueDbl("Luftvolumenfaktor"), True, "ElektrischeLeistung")


		AddDelimiter("Berechnung Schalldaten")
		Dim FSchalldaten As New CFSchalldatenBase(m_dicResults, m_oData)
		FSchalldaten.Calculate(m_dicResults.ValueDbl("dp_Zul"), m_dicResults.ValueDbl("Luftvolumenfaktor"), "Schalldruck_Aussenluft", "Schalldruck_Zuluft", "Schalldruck_Quellluftauslass")

		AddDelimiter("Berechnung PWT (Heizen)")
		Dim FPWT As New CFPWTHeating(m_dicResults, m_oData)
		' Its output T_ZuluftPWT_Heizen is the heating register's inlet temperature, and
		' WRG_Leistung_Heizen is read by the heating summary.
		FPWT.Calculate(m_dicResults.ValueDbl("V_Nenn"), m_dicResults.ValueDbl("RWZ_Nom"), m_dicResults.ValueDbl("T_Aussenluft_Heizen"), m_dicResults.ValueDbl("T_Abluft_Heizen"), m_dicResults.ValueDbl("Rh_Abluft_Heizen"), m_dicResults.ValueDbl("Volumenstrom"), m_dicResults.ValueDbl("Luftvolumenfaktor"), m_dicResults.ValueDbl("T_Raumluft_Heizen"), "T_ZuluftPWT_Heizen", "RWZ_Heizen_Nom", "RWZ_Heizen", "WRG_Leistung_Heizen")

		AddDelimiter("Berechnung Register (Heizen)")
		' The heating register uses the CFRegisterPVH class and is told the device type PVC,
		' alongside the stored size and register type.
		Dim FHeizregister As New CFRegisterPVH(m_dicResults, m_oData, CCommon.EProcessVentDeviceTypes.PVC, m_eGeraeteGroesse, m_eRegisterTyp)
		FHeizregister.Calculate(m_dicResults.ValueDbl("V_Nenn"), m_dicResults.ValueDbl("T_ZuluftPWT_Heizen"), m_dicResults.ValueDbl("T_Vorlauf_Heizen"), m_dicResults.ValueDbl("T_Ruecklauf_Heizen"), m_dicResults.ValueDbl("T_Raumluft_Heizen"), _
		CType(m_dicResults.Value("Medium"), CCommon.EMedium), _
		m_dicResults.ValueDbl("Volumenstrom"), m_dicResults.ValueDbl("Luftvolumenfaktor"), "T_Zuluft", "Heizleistung", _
		"Wassermenge_Heizen", "Druckverlust_Heizen")

		AddDelimiter("Berechnung Leistungsdaten (Heizen)")
		Dim FLeistungsdaten As New CFLeistungsdatenHeating(m_dicResults, m_oData)
		' The heating summary runs only after the register has written Heizleistung.
		FLeistungsdaten.Calculate(m_dicResults.ValueDbl("Volumenstrom"), m_dicResults.ValueDbl("T_Aussenluft_Heizen"), m_dicResults.ValueDbl("T_Raumluft_Heizen"), m_dicResults.ValueDbl("WRG_Leistung_Heizen"), m_dicResults.ValueDbl("Heizleistung"), _
		"InstallierteHeizleistung", "LueftungsWaermebedarf", "EnergieRueckgewinnung_Heizen", "DeckungTransmission_Heizen")

		AddDelimiter("Berechnung PWT (Kuehlen)")
		Dim FPWT_cooling As New CFPWTCooling(m_dicResults, m_oData)
		' The cooling half repeats the heating pattern on the _Kuehlen inputs. Its three outputs
		' T_, x_ and Rh_ZuluftPWT_Kuehlen go straight into the cooling register as its inlet
		' state, so this step must come first.
		FPWT_cooling.Calculate(m_dicResults.ValueDbl("V_Nenn"), m_dicResults.ValueDbl("RWZ_Nom"), m_dicResults.ValueDbl("T_Aussenluft_Kuehlen"), m_dicResults.ValueDbl("Rh_Aussenluft_Kuehlen"), m_dicResults.ValueDbl("T_Abluft_Kuehlen"), m_dicResults.ValueDbl("Volumenstrom"), m_dicResults.ValueDbl("Luftvolumenfaktor"), "T_ZuluftPWT_Kuehlen", "x_ZuluftPWT_Kuehlen", "Rh_ZuluftPWT_Kuehlen", "RWZ_Kuehlen", "WRG_Leistung_Kuehlen")

		AddDelimiter("Berechnung Register (Kuehlen)")
		' Of the eight output keys written here, only Kuehlleistung_sensibel and
		' Kuehlleistung_latent are read again, by the cooling summary. The rest remain as reported
		' results.
		Dim FKuehlregister As New CFRegisterPVC(m_dicResults, m_oData, False, CCommon.EProcessVentDeviceTypes.PVC, m_eGeraeteGroesse, m_eRegisterTyp)
		FKuehlregister.Calculate(m_dicResults.ValueDbl("V_Nenn"), m_dicResults.ValueDbl("T_ZuluftPWT_Kuehlen"), m_dicResults.ValueDbl("x_ZuluftPWT_Kuehlen"), m_dicResults.ValueDbl("Rh_ZuluftPWT_Kuehlen"), m_dicResults.ValueDbl("T_Vorlauf_Kuehlen"), m_dicResults.ValueDbl("T_Ruecklauf_Kuehlen"), m_dicResults.ValueDbl("T_Raumluft_Kuehlen"), _
		CType(m_dicResults.Value("Medium"), CCommon.EMedium), _
		m_dicResults.ValueDbl("Volumenstrom"), m_dicResults.ValueDbl("Luftvolumenfaktor"), "T_Zuluft_Kuehlen", "Rh_Zuluft_Kuehlen_Nom", _
		"Kuehlleistung", "Kuehlleistung_sensibel", "Kuehlleistung_latent", "Kondensatmenge", "Wassermenge_Kuehlen", "Druckverlust_Kuehlen")

		AddDelimiter("Berechnung Leistungsdaten (Kuehlen)")
		Dim FLeistungsdaten_cooling As New CFLeistungsdatenCooling(m_dicResults, m_oData)
		' The cooling summary runs last because it needs WRG_Leistung_Kuehlen from the cooling PWT
		' and the sensible and latent split from the cooling register.
		FLeistungsdaten_cooling.Calculate(m_dicResults.ValueDbl("Volumenstrom"), m_dicResults.ValueDbl("T_Aussenluft_Kuehlen"), m_dicResults.ValueDbl("T_Raumluft_Kuehlen"), m_dicResults.ValueDbl("WRG_Leistung_Kuehlen"), m_dicResults.ValueDbl("Kuehlleistung_sensibel"), m_dicResults.ValueDbl("Kuehlleistung_latent"), _
		"InstallierteKaelteleistung", "LueftungsKaeltebedarf_sensibel", "EnergieRueckgewinnung_Kuehlen", "DeckungTransmission_Kuehlen")

	End Sub

End Class
