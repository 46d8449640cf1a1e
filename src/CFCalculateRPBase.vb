''' <summary>
''' Computes heating and cooling results for a unit chosen by RP type, size, register type, electric
''' register type and cooling register type. The constructor passes all five enums to a CFDataRP and
''' stores four of them in fields. Calculate fills the shared results dictionary with Gtyp, a hint,
''' the inputs and generic data, including RP-type-specific flags. It then runs a heating chain and
''' a cooling chain of step objects. The steps communicate only through key names in that
''' dictionary, so each one must follow the steps whose keys it reads. The heating register step
''' splits its output by energy source, and the heating Leistungsdaten step totals it under
''' Heizleistung.
''' </summary>
Public Class CFCalculateRPBase
    Inherits CFCalculateRoofVent
    Implements ICalculate

    '###################################################################################################################################################
    '################################################################### ATTRIBUTES ####################################################################
    '###################################################################################################################################################

    Protected m_eELRegisterTyp As CFDataRoofVent.EELRegisterTyp = CFDataRoofVent.EELRegisterTyp.TYP_S
    Protected m_eRegisterTypKuehlen As CFDataRoofVent.ERegisterTypKuehlen = CFDataRoofVent.ERegisterTypKuehlen.TYP_K
    

    '###################################################################################################################################################
    '#################################################################### METHODS ######################################################################
    '###################################################################################################################################################

    ' Constructor
    Public Sub New(ByVal i_eRPType As CFDataRoofVent.ERPTyp, ByVal i_eGeraeteGroesse As CFDataRoofVent.EGeraeteGroessen, ByVal i_eRegister As CFDataRoofVent.ERegisterTyp, ByVal i_eELRegister As CFDataRoofVent.EELRegisterTyp, ByVal i_eRegisterKuehlen As CFDataRoofVent.ERegisterTypKuehlen)
        ' The CFDataRP built here is the object that the RPType cast in Calculate relies on.
        MyBase.New(New CDictObject(), New CFDataRP(i_eRPType, i_eGeraeteGroesse, i_eRegister, i_eELRegister, i_eRegisterKuehlen))

        ' These fields are assigned after the base constructor has run. The electric register type
        ' is later passed explicitly to the electric, sound and heating register steps.
        m_eGeraeteGroesse = i_eGeraeteGroesse
        m_eRegisterTyp = i_eRegister
        m_eELRegisterTyp = i_eELRegister
        m_eRegisterTypKuehlen = i_eRegisterKuehlen
    End Sub

    ' Calculate 
    Public Overridable Sub Calculate(ByVal i_oInput As CFInput) Implements ICalculate.Calculate
        ' Gtyp and an empty hint are written before any delimiter section.
        AddData("Gtyp")
        AddHinweis("")

        '_____ Input Data _____
        AddDelimiter("Input Data")
        ' Copies every input key and value unchanged. The ZusRegister_ temperatures,
        ' ZusRegister_Medium and the cooling inputs read later all come from this copy.
        For Each sKey As String In i_oInput.Input.Keys
            m_dicResults.Add(sKey, i_oInput.Input(sKey))
        Next

        '_____ Generic Data _____
        AddDelimiter("Generic Data")
        AddData("V_Nenn")
        AddData("RWZ_Nom")
        AddData("BeaufschlagteFlaeche_Nom")
        AddData("Geraeteabstand_min")
        AddData("Geraeteabstand_max")
        AddData("Wandabstand_min")
        AddData("Wandabstand_max")
        AddData("Anschlussleistung")
        AddData("Stromaufnahme_max")
        AddData("Spannung")
        AddData("Frequenz")
        ' Beyond the common generic entries, these add evaporator, WP and refrigerant data for
        ' every RP type.
        AddData("Registerinhalt_Verdampfer")
        AddData("Schalldruckpegel_WP")
        AddData("Anschlussleistung_WP")
        AddData("Stromaufnahme_max_WP")
        AddData("Anlaufstrom_WP")
        AddData("Text_Anzahl_WP")
        AddData("G_WP")
        AddData("G_Kaeltemittel")
        ' m_oData is the CFDataRP created in the constructor, so the cast matches. The RP type
        ' decides which ZusRegister flags and extra data are added. An RPType not listed falls
        ' through with neither flag written.
        Select Case (DirectCast(m_oData, CFDataRP).RPType)
            Case CFDataRoofVent.ERPTyp.RP_K_M
                m_dicResults.Add("ZusRegister_Wasser", False)
                m_dicResults.Add("ZusRegister_EL", False)
            ' For RP_R_SK, ZusRegister_Wasser is False and ZusRegister_EL is True, and the two
            ' electric register entries are added.
            Case CFDataRoofVent.ERPTyp.RP_R_SK
                m_dicResults.Add("ZusRegister_Wasser", False)
                m_dicResults.Add("ZusRegister_EL", True)
                AddData("Anschlussleistung_Elektroregister")
                AddData("Stromaufnahme_max_Elektroregister")
            ' For RP_AK, only the water flag is True and Wasserinhalt_Register_Heizen is added.
            Case CFDataRoofVent.ERPTyp.RP_AK
                m_dicResults.Add("ZusRegister_Wasser", True)
                m_dicResults.Add("ZusRegister_EL", False)
                AddData("Wasserinhalt_Register_Heizen")
        End Select

        ' The extract humidity is copied from the room humidity. For example, Rh_Raumluft_Heizen =
        ' 45 gives Rh_Abluft_Heizen = 45.
        m_dicResults.Add("Rh_Abluft_Heizen", m_dicResults.ValueDbl("Rh_Raumluft_Heizen"))

        ' Berechnung Volumenstrom
        AddDelimiter("Berechnung Volumenstrom")
        ' Volumenstrom and Luftvolumenfaktor written here are read by every later step except the
        ' weight step, both heating and cooling.
        Dim oVolumenstrom As New CFVolumenstromBase(m_dicResults, m_oData)
        oVolumenstrom.Calculate(m_dicResults.ValueDbl("EingabeVolumenstrom"), _
                                m_dicResults.ValueBool("VolumenstromNominalBenutzen"), _
                                "Volumenstrom", _
                                "Luftvolumenfaktor")

        ' Berechnung Beaufschlagte Flaeche
        AddDelimiter("Berechnung Beaufschlagte Flaeche")
        Dim oBeaufschlagteFlaeche As New CFBeaufschlagteFlaecheBase(m_dicResults, m_oData)
        oBeaufschlagteFlaeche.Calculate(m_dicResults.ValueDbl("Volumenstrom"), _
                                        "BeaufschlagteFlaeche")

        ' Berechnung Gewicht
        AddDelimiter("Berechnung Gewicht")
        Dim oGewicht As New CFGewichtBase(m_dicResults, m_oData)
        oGewicht.Calculate(m_dicResults.ValueBool("SchalldaempferAussen"), _
                           m_dicResults.ValueBool("SchalldaempferInnen"), _
                           "G_Gesamt")

        ' Berechnung elektrische Leistung
        AddDelimiter("Berechnung Elektrische Leistung")
        Dim oElLeistung As New CFElektrischeLeistungBase(m_dicResults, m_oData)
        ' Unlike the heating-only variants, this call also passes the register type and electric
        ' register type.
        oElLeistung.Calculate(m_eRegisterTyp, _
                              m_eELRegisterTyp, _
                              m_dicResults.ValueDbl("dp_Zul"), _
                              m_dicResults.ValueDbl("dp_Abl"), _
                              m_dicResults.ValueBool("SchalldaempferAussen"), _
                              m_dicResults.ValueBool("SchalldaempferInnen"), _
                              m_dicResults.ValueDbl("Luftvolumenfaktor"), _
                              "ElektrischeLeistung")

        ' Berechnung Schalldaten
        AddDelimiter("Berechnung Schalldaten")
        Dim oSchall As New CFSchalldatenBase(m_dicResults, m_oData)
        oSchall.Calculate(m_eRegisterTyp, _
                          m_eELRegisterTyp, _
                          m_dicResults.ValueDbl("dp_Zul"), _
                          m_dicResults.ValueDbl("dp_Abl"), _
                          m_dicResults.ValueBool("SchalldaempferAussen"), _
                          m_dicResults.ValueBool("SchalldaempferInnen"), _
                          m_dicResults.ValueDbl("Luftvolumenfaktor"), _
                          "Schalldruck_Aussenluft", _
                          "Schalldruck_Fortluft", _
                          "Schalldruck_Abluft", _
                          "Schalldruck_Zuluft")

        ' ____ Heizen _____

        ' Berechnung PWT
        AddDelimiter("Berechnung PWT (Heizen)")
        ' Writes T_ZuluftPWT_Heizen for the register step and WRG_Leistung_Heizen for the heating
        ' Leistungsdaten step.
        Dim oPWTH As New CFPWTHeating(m_dicResults, m_oData)
        oPWTH.Calculate(m_dicResults.ValueDbl("V_Nenn"), _
                        m_dicResults.ValueDbl("RWZ_Nom"), _
                        m_dicResults.ValueDbl("T_Aussenluft_Heizen"), _
                        m_dicResults.ValueDbl("T_Abluft_Heizen"), _
                        m_dicResults.ValueDbl("Rh_Abluft_Heizen"), _
                        m_dicResults.ValueDbl("Volumenstrom"), _
                        m_dicResults.ValueDbl("Luftvolumenfaktor"), _
                        m_dicResults.ValueBool("Vereisungsschutz"), _
                        m_dicResults.ValueDbl("T_Raumluft_Heizen"), _
                        "T_ZuluftPWT_Heizen", _
                        "RWZ_Heizen_Nom", _
                        "RWZ_Heizen", _
                        "WRG_Leistung_Heizen")

        ' Berechnung Register
        AddDelimiter("Berechnung Register (Heizen)")
        Dim oRegH As New CFRegisterRH(m_dicResults, _
                                      m_oData, _
                                      m_eGeraeteGroesse, _
                                      m_eRWZahl, _
                                      m_eRegisterTyp)
        ' Takes the ZusRegister_ flow and return temperatures and ZusRegister_Medium instead of
        ' the plain names, plus outdoor temperature and humidity. It writes separate
        ' Heizleistung_Wasser, _EL, _Gas and _WP keys together with the WP electric power and COP.
        oRegH.Calculate(m_eRegisterTyp, _
                        m_eELRegisterTyp, _
                        m_dicResults.ValueDbl("V_Nenn"), _
                        m_dicResults.ValueDbl("T_ZuluftPWT_Heizen"), _
                        m_dicResults.ValueDbl("ZusRegister_T_Vorlauf_Heizen"), _
                        m_dicResults.ValueDbl("ZusRegister_T_Ruecklauf_Heizen"), _
                        m_dicResults.ValueDbl("T_Raumluft_Heizen"), _
                        m_dicResults.ValueDbl("T_Aussenluft_Heizen"), _
                        m_dicResults.ValueDbl("Rh_Aussenluft_Heizen"), _
                        m_dicResults.Value("ZusRegister_Medium"), _
                        m_dicResults.ValueDbl("Volumenstrom"), _
                        m_dicResults.ValueDbl("Luftvolumenfaktor"), _
                        "T_Zuluft", _
                        "Heizleistung_Wasser", _
                        "Wassermenge_Heizen", _
                        "Druckverlust_Heizen", _
                        "Heizleistung_EL", _
                        "Heizleistung_Gas", _
                        "Heizleistung_WP", _
                        "ElektrischeLeistung_Heizen_WP", _
                        "COP")

        ' Berechnung Ausblashoehe 
        AddDelimiter("Berechnung Ausblashoehe (Heizen)")
        Dim oAblashoehe As New CFAusblashoeheBase(m_dicResults, m_oData)
        ' Reads T_Zuluft, which the register step writes, so it has to follow that step.
        oAblashoehe.Calculate(m_dicResults.ValueDbl("Volumenstrom"), _
                                m_dicResults.ValueDbl("T_Raumluft_Heizen"), _
                                m_dicResults.ValueDbl("T_Zuluft"), _
                                "Ausblashoehe")

        ' Berechnung Leistungsdaten
        AddDelimiter("Berechnung Leistungsdaten (Heizen)")
        Dim oLeistungH As New CFLeistungsdatenHeating(m_dicResults, m_oData)
        ' Receives all four heating outputs of the register step and writes their combined result
        ' under Heizleistung, which is the key the other variants get from their register step. It
        ' must run after both the PWT and register steps.
        oLeistungH.Calculate(m_dicResults.ValueDbl("Volumenstrom"), _
                                m_dicResults.ValueDbl("T_Aussenluft_Heizen"), _
                                m_dicResults.ValueDbl("T_Raumluft_Heizen"), _
                                m_dicResults.ValueDbl("WRG_Leistung_Heizen"), _
                                m_dicResults.ValueDbl("Heizleistung_Wasser"), _
                                m_dicResults.ValueDbl("Heizleistung_EL"), _
                                m_dicResults.ValueDbl("Heizleistung_Gas"), _
                                m_dicResults.ValueDbl("Heizleistung_WP"), _
                                "Heizleistung", _
                                "InstallierteHeizleistung", _
                                "LueftungsWaermebedarf", _
                                "EnergieRueckgewinnung_Heizen", _
                                "DeckungTransmission_Heizen")

        ' ____ Kuehlen _____

        ' Berechnung PWT
        AddDelimiter("Berechnung PWT (Kuehlen)")
        ' The cooling chain starts from the same Volumenstrom and Luftvolumenfaktor. It writes the
        ' temperature, x and Rh after the PWT, which the cooling register step reads.
        Dim oPWTC As New CFPWTCooling(m_dicResults, m_oData)
        oPWTC.Calculate(m_dicResults.ValueDbl("V_Nenn"), _
                        m_dicResults.ValueDbl("RWZ_Nom"), _
                        m_dicResults.ValueDbl("T_Aussenluft_Kuehlen"), _
                        m_dicResults.ValueDbl("Rh_Aussenluft_Kuehlen"), _
                        m_dicResults.ValueDbl("T_Abluft_Kuehlen"), _
                        m_dicResults.ValueDbl("Volumenstrom"), _
                        m_dicResults.ValueDbl("Luftvolumenfaktor"), _
                        "T_ZuluftPWT_Kuehlen", _
                        "x_ZuluftPWT_Kuehlen", _
                        "Rh_ZuluftPWT_Kuehlen", _
                        "RWZ_Kuehlen", _
                        "WRG_Leistung_Kuehlen")

        ' Berechnung Register
        AddDelimiter("Berechnung Register (Kuehlen)")
        Dim oRegC As New CFRegisterRC(m_dicResults, m_oData, m_eGeraeteGroesse, m_eRWZahl, m_eRegisterTyp2)
        ' Reads the three _ZuluftPWT_Kuehlen values from the PWT step above. It writes total,
        ' sensible and latent cooling output, condensate, WP electric power and EER.
        oRegC.Calculate(m_dicResults.ValueDbl("V_Nenn"), _
                        m_dicResults.ValueDbl("T_ZuluftPWT_Kuehlen"), _
                        m_dicResults.ValueDbl("x_ZuluftPWT_Kuehlen"), _
                        m_dicResults.ValueDbl("Rh_ZuluftPWT_Kuehlen"), _
                        m_dicResults.ValueDbl("T_Raumluft_Kuehlen"), _
                        m_dicResults.ValueDbl("T_Aussenluft_Kuehlen"), _
                        m_dicResults.ValueDbl("Rh_Aussenluft_Kuehlen"), _
                        "T_Zuluft_Kuehlen", _
                        "Rh_Zuluft_Kuehlen_Nom", _
                        "Kuehlleistung", _
                        "Kuehlleistung_sensibel", _
                        "Kuehlleistung_latent", _
                        "Kondensatmenge", _
                        "ElektrischeLeistung_Kuehlen_WP", _
                        "EER")

        ' Berechnung Leistungsdaten
        AddDelimiter("Berechnung Leistungsdaten (Kuehlen)")
        Dim oLeistungC As New CFLeistungsdatenCooling(m_dicResults, m_oData)
        ' Runs last because it needs WRG_Leistung_Kuehlen from the cooling PWT step and the
        ' sensible and latent outputs from the cooling register step.
        oLeistungC.Calculate(m_dicResults.ValueDbl("Volumenstrom"), _
                             m_dicResults.ValueDbl("T_Aussenluft_Kuehlen"), _
                             m_dicResults.ValueDbl("T_Raumluft_Kuehlen"), _
                             m_dicResults.ValueDbl("WRG_Leistung_Kuehlen"), _
                             m_dicResults.ValueDbl("Kuehlleistung_sensibel"), _
                             m_dicResults.ValueDbl("Kuehlleistung_latent"), _
                             "InstallierteKaelteleistung", _
                             "LueftungsKaeltebedarf_sensibel", _
                             "EnergieRueckgewinnung_Kuehlen", _
                             "DeckungTransmission_Kuehlen")

    End Sub

End Class
