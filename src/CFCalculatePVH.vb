'-----------------------------------------------------------------------------------------------------
'
'	CFCalculatePVHBase
'
'-----------------------------------------------------------------------------------------------------
Public Class CFCalculatePVHBase
	Inherits CFCalculateProcessVent
	Implements ICalculate

	''' <summary>
	''' Size and register type together select the CFDataPVH data set and are stored for the heating
	''' register step. Each derived class below fixes one combination of the two.
	''' </summary>
	Public Sub New( _
	ByVal i_eGeraeteGroesse As CFDataProcessVent.EGeraeteGroessen, _
	ByVal i_eRegisterTyp As CFDataProcessVent.ERegisterTyp _
	)
		MyBase.New(New CDictObject, New CFDataPVH(i_eGeraeteGroesse, i_eRegisterTyp))
		m_eGeraeteGroesse = i_eGeraeteGroesse
		m_eRegisterTyp = i_eRegisterTyp
	End Sub

	'-----------------------------------------------------------------------------------------------------
	'
	'	Calculate
	'
	'-----------------------------------------------------------------------------------------------------
	Public Overridable Sub Calculate(ByVal i_oInput As CFInput) Implements ICalculate.Calculate

		' The outdoor-air module orientation picks the Gtyp entry. Any orientation outside the two
		' cases leaves Gtyp out of the results.
		Select Case CType(i_oInput.Input("AussenluftModul"), CCommon.EOrientation)
			Case CCommon.EOrientation.Vertical
				AddData("Gtyp", "Gtyp_AS")
			Case CCommon.EOrientation.Horizontal
				AddData("Gtyp", "Gtyp_AH")
		End Select
		AddHinweis("")

		AddDelimiter("Input Data")
		' The input is copied into the results first, because every later step reads its arguments
		' from there, not from the input object.
		For Each sKey As String In i_oInput.Input.Keys
			m_dicResults.Add(sKey, i_oInput.Input(sKey))
		Next


		AddDelimiter("Generic Data")
		' Device values for the chosen size and register are added. V_Nenn and RWZ_Nom are read
		' back by the volume-flow, PWT and register steps.
		AddData("V_Nenn")
		AddData("RWZ_Nom")
		AddData("Anschlussleistung")
		AddData("Stromaufnahme_max")
		AddData("Spannung")
		AddData("Frequenz")
		AddData("G_Gesamt")
		' Register water content is reported here too, as the register type varies across the
		' derived classes.
		AddData("Wasserinhalt_Register")
		' The heating exhaust humidity is set from the room humidity before the PWT step reads it.
		' Rh_Raumluft_Heizen must therefore be part of the input.
		m_dicResults.Add("Rh_Abluft_Heizen", m_dicResults.ValueDbl("Rh_Raumluft_Heizen"))

		AddDelimiter("Berechnung Volumenstrom")
		Dim FVolumenstrom As New CFVolumenstromBase(m_dicResults, m_oData)
		' Volume flow must stay first: it writes Volumenstrom and Luftvolumenfaktor, which the
		' electrical, sound, PWT, register and summary steps all read back.
		FVolumenstrom.Calculate(m_dicResults.ValueDbl("V_Nenn"), True, "Volumenstrom", "Luftvolumenfaktor")

		AddDelimiter("Berechnung Elektrische Leistung")
		Dim FElektrischeLeistung As New CFElektrischeLeistungBase(m_dicResults, m_oData)
		' Electrical power depends on dp_Zul and the air volume factor, so dp_Zul must already be
		' in the results at this point.
		FElektrischeLeistung.Calculate(m_dicResults.ValueDbl("dp_Zul"), m_dicResults.ValueDbl("Luftvolumenfaktor"), True, "ElektrischeLeistung")


		AddDelimiter("Berechnung Schalldaten")
		Dim FSchalldaten As New CFSchalldatenBase(m_dicResults, m_oData)
		FSchalldaten.Calculate(m_dicResults.ValueDbl("dp_Zul"), m_dicResults.ValueDbl("Luftvolumenfaktor"), "Schalldruck_Aussenluft", "Schalldruck_Zuluft", "Schalldruck_Quellluftauslass")

		AddDelimiter("Berechnung PWT (Heizen)")
		Dim FPWT As New CFPWTHeating(m_dicResults, m_oData)
		' The heat-recovery outputs T_ZuluftPWT_Heizen and WRG_Leistung_Heizen are the inputs for
		' the register and summary steps, so this must run before both.
		FPWT.Calculate(m_dicResults.ValueDbl("V_Nenn"), m_dicResults.ValueDbl("RWZ_Nom"), m_dicResults.ValueDbl("T_Aussenluft_Heizen"), m_dicResults.ValueDbl("T_Abluft_Heizen"), m_dicResults.ValueDbl("Rh_Abluft_Heizen"), m_dicResults.ValueDbl("Volumenstrom"), m_dicResults.ValueDbl("Luftvolumenfaktor"), m_dicResults.ValueDbl("T_Raumluft_Heizen"), "T_ZuluftPWT_Heizen", "RWZ_Heizen_Nom", "RWZ_Heizen", "WRG_Leistung_Heizen")

		AddDelimiter("Berechnung Register (Heizen)")
		' The register receives the device type PVH plus the stored size and register type, which
		' is how the derived classes' choices reach the heating calculation.
		Dim FHeizregister As New CFRegisterPVH(m_dicResults, m_oData, CCommon.EProcessVentDeviceTypes.PVH, m_eGeraeteGroesse, m_eRegisterTyp)
		FHeizregister.Calculate(m_dicResults.ValueDbl("V_Nenn"), m_dicResults.ValueDbl("T_ZuluftPWT_Heizen"), m_dicResults.ValueDbl("T_Vorlauf_Heizen"), m_dicResults.ValueDbl("T_Ruecklauf_Heizen"), m_dicResults.ValueDbl("T_Raumluft_Heizen"), _
		CType(m_dicResults.Value("Medium"), CCommon.EMedium), _
		m_dicResults.ValueDbl("Volumenstrom"), m_dicResults.ValueDbl("Luftvolumenfaktor"), "T_Zuluft", "Heizleistung", _
		"Wassermenge_Heizen", "Druckverlust_Heizen")

		AddDelimiter("Berechnung Leistungsdaten (Heizen)")
		Dim FLeistungsdaten As New CFLeistungsdatenHeating(m_dicResults, m_oData)
		' The summary runs last, after the register has written Heizleistung and the PWT step has
		' written WRG_Leistung_Heizen.
		FLeistungsdaten.Calculate(m_dicResults.ValueDbl("Volumenstrom"), m_dicResults.ValueDbl("T_Aussenluft_Heizen"), m_dicResults.ValueDbl("T_Raumluft_Heizen"), m_dicResults.ValueDbl("WRG_Leistung_Heizen"), m_dicResults.ValueDbl("Heizleistung"), _
		"InstallierteHeizleistung", "LueftungsWaermebedarf", "EnergieRueckgewinnung_Heizen", "DeckungTransmission_Heizen")

	End Sub


End Class

'-----------------------------------------------------------------------------------------------------
'
'	CFCalculatePVH_10A_HV
'
'-----------------------------------------------------------------------------------------------------
Public Class CFCalculatePVH_10A_HV
	Inherits CFCalculatePVHBase

	Private Const GERAETE_GROESSE As CFDataProcessVent.EGeraeteGroessen = CFDataProcessVent.EGeraeteGroessen.GROESSE_HV
	Private Const REGISTER_TYP As CFDataProcessVent.ERegisterTyp = CFDataProcessVent.ERegisterTyp.TYP_A
	''' <summary>
	''' Combination: HV size with register type A.
	''' </summary>
	Public Sub New()
		MyBase.New(CFDataProcessVent.EGeraeteGroessen.GROESSE_HV, CFDataProcessVent.ERegisterTyp.TYP_A)
	End Sub
End Class

'-----------------------------------------------------------------------------------------------------
'
'	CFCalculatePVH_10A_SV
'
'-----------------------------------------------------------------------------------------------------
Public Class CFCalculatePVH_10A_SV
	Inherits CFCalculatePVHBase

	Private Const GERAETE_GROESSE As CFDataProcessVent.EGeraeteGroessen = CFDataProcessVent.EGeraeteGroessen.GROESSE_SV
	Private Const REGISTER_TYP As CFDataProcessVent.ERegisterTyp = CFDataProcessVent.ERegisterTyp.TYP_A
	''' <summary>
	''' Combination: SV size with register type A, the SV counterpart of the class above.
	''' </summary>
	Public Sub New()
		MyBase.New(CFDataProcessVent.EGeraeteGroessen.GROESSE_SV, CFDataProcessVent.ERegisterTyp.TYP_A)
	End Sub

End Class

'-----------------------------------------------------------------------------------------------------
'
'	CFCalculatePVH_10B_HV
'
'-----------------------------------------------------------------------------------------------------
Public Class CFCalculatePVH_10B_HV
	Inherits CFCalculatePVHBase


	Private Const GERAETE_GROESSE As CFDataProcessVent.EGeraeteGroessen = CFDataProcessVent.EGeraeteGroessen.GROESSE_HV
	Private Const REGISTER_TYP As CFDataProcessVent.ERegisterTyp = CFDataProcessVent.ERegisterTyp.TYP_B

	''' <summary>
	''' Combination: HV size with register type B. The base constructor loads the matching CFDataPVH
	''' set.
	''' </summary>
	Public Sub New()
		MyBase.New(CFDataProcessVent.EGeraeteGroessen.GROESSE_HV, CFDataProcessVent.ERegisterTyp.TYP_B)
	End Sub
End Class

'-----------------------------------------------------------------------------------------------------
'
'	CFCalculatePVH_10B_SV
'
'-----------------------------------------------------------------------------------------------------
Public Class CFCalculatePVH_10B_SV
	Inherits CFCalculatePVHBase

	Private Const GERAETE_GROESSE As CFDataProcessVent.EGeraeteGroessen = CFDataProcessVent.EGeraeteGroessen.GROESSE_SV
	Private Const REGISTER_TYP As CFDataProcessVent.ERegisterTyp = CFDataProcessVent.ERegisterTyp.TYP_B

	''' <summary>
	''' Combination: SV size with register type B.
	''' </summary>
	Public Sub New()
		MyBase.New(CFDataProcessVent.EGeraeteGroessen.GROESSE_SV, CFDataProcessVent.ERegisterTyp.TYP_B)
	End Sub
End Class

'-----------------------------------------------------------------------------------------------------
'
'	CFCalculatePVH_10C_HV
'
'-----------------------------------------------------------------------------------------------------
Public Class CFCalculatePVH_10C_HV
	Inherits CFCalculatePVHBase


	Private Const GERAETE_GROESSE As CFDataProcessVent.EGeraeteGroessen = CFDataProcessVent.EGeraeteGroessen.GROESSE_HV
	Private Const REGISTER_TYP As CFDataProcessVent.ERegisterTyp = CFDataProcessVent.ERegisterTyp.TYP_C

	''' <summary>
	''' Combination: HV size with register type C, which reaches both the data set and the heating
	''' register.
	''' </summary>
	Public Sub New()
		MyBase.New(CFDataProcessVent.EGeraeteGroessen.GROESSE_HV, CFDataProcessVent.ERegisterTyp.TYP_C)
	End Sub
End Class

'-----------------------------------------------------------------------------------------------------
'
'	CFCalculatePVH_10C_SV
'
'-----------------------------------------------------------------------------------------------------
Public Class CFCalculatePVH_10C_SV
	Inherits CFCalculatePVHBase

	Private Const GERAETE_GROESSE As CFDataProcessVent.EGeraeteGroessen = CFDataProcessVent.EGeraeteGroessen.GROESSE_SV
	Private Const REGISTER_TYP As CFDataProcessVent.ERegisterTyp = CFDataProcessVent.ERegisterTyp.TYP_C

	''' <summary>
	''' Combination: SV size with register type C, the last of the six size and register pairings.
	''' </summary>
	Public Sub New()
		MyBase.New(CFDataProcessVent.EGeraeteGroessen.GROESSE_SV, CFDataProcessVent.ERegisterTyp.TYP_C)
	End Sub
End Class
