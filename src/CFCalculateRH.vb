''' <summary>
''' Computes the heating-only result set for a unit described by size, RWZ and register type. The
''' constructor builds a CFDataRH from these and hands it, with an empty results dictionary, to the
''' base class. Calculate copies the input and generic data into that dictionary and then runs a
''' fixed sequence of step objects. Each step reads earlier keys and writes its own named keys, so
''' the steps must run in this order. CFCalculateRH9CRX only fixes the three constructor arguments
''' as constants, so it can be created without parameters and inherits Calculate unchanged.
''' </summary>
Public Class CFCalculateRHBase
    Inherits CFCalculateRoofVent
    Implements ICalculate

    '###################################################################################################################################################
    '#################################################################### METHODS #####################################################################
    '###################################################################################################################################################

    ' Constructor
    Public Sub New(ByVal i_eGeraeteGroesse As CFDataRoofVent.EGeraeteGroessen, ByVal i_eRWZahl As CFDataRoofVent.ERueckwaermzahl, ByVal i_eRegisterTyp As CFDataRoofVent.ERegisterTyp)
        ' The register type goes into CFDataRH as well as into a field, so both the data lookups
        ' and the register step see the same choice.
        MyBase.New(New CDictObject(), New CFDataRH(i_eGeraeteGroesse, i_eRWZahl, i_eRegisterTyp))

        ' These fields are assigned after MyBase.New returns. The register step at the end reads
        ' all three.
        m_eGeraeteGroesse = i_eGeraeteGroesse
        m_eRWZahl = i_eRWZahl
        m_eRegisterTyp = i_eRegisterTyp
    End Sub

    ' Calculate
    Public Overridable Sub Calculate(ByVal i_oInput As CFInput) Implements ICalculate.Calculate
        ' Gtyp and an empty hint are written before any delimiter section.
        AddData("Gtyp")
        AddHinweis("")

        '_____ Input Data _____
        AddDelimiter("Input Data")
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
        ' Wasserinhalt_Register is the one generic entry added here that CFCalculateRBase does not
        ' add.
        AddData("Wasserinhalt_Register")

        ' The extract humidity equals the room humidity. For example, Rh_Raumluft_Heizen = 35
        ' gives Rh_Abluft_Heizen = 35, which the PWT step reads.
        m_dicResults.Add("Rh_Abluft_Heizen", m_dicResults.ValueDbl("Rh_Raumluft_Heizen"))

        ' Berechnung Volumenstrom
        AddDelimiter("Berechnung Volumenstrom")
        ' Writes Volumenstrom and Luftvolumenfaktor. All following steps except the weight step
        ' read one or both.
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
        ' dp_Zul and dp_Abl come straight from the copied input. The same five values go to the
        ' Schalldaten step below.
        oElLeistung.Calculate(m_dicResults.ValueDbl("dp_Zul"), _
                              m_dicResults.ValueDbl("dp_Abl"), _
                              m_dicResults.ValueBool("SchalldaempferAussen"), _
                              m_dicResults.ValueBool("SchalldaempferInnen"), _
                              m_dicResults.ValueDbl("Luftvolumenfaktor"), _
                              "ElektrischeLeistung")

        ' Berechnung Schalldaten
        AddDelimiter("Berechnung Schalldaten")
        Dim oSchall As New CFSchalldatenBase(m_dicResults, m_oData)
        oSchall.Calculate(m_dicResults.ValueDbl("dp_Zul"), _
                          m_dicResults.ValueDbl("dp_Abl"), _
                          m_dicResults.ValueBool("SchalldaempferAussen"), _
                          m_dicResults.ValueBool("SchalldaempferInnen"), _
                          m_dicResults.ValueDbl("Luftvolumenfaktor"), _
                          "Schalldruck_Aussenluft", _
                          "Schalldruck_Fortluft", _
                          "Schalldruck_Abluft", _
                          "Schalldruck_Zuluft")


        ' _____ Heizen _____

        ' Berechnung PWT
        AddDelimiter("Berechnung PWT (Heizen)")
        ' Produces T_ZuluftPWT_Heizen for the register step and WRG_Leistung_Heizen for the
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
        ' Receives the register type as its fifth argument and writes T_Zuluft, Heizleistung,
        ' Wassermenge_Heizen and Druckverlust_Heizen.
        Dim oRegH As New CFRegisterRH(m_dicResults, m_oData, m_eGeraeteGroesse, m_eRWZahl, m_eRegisterTyp)
        oRegH.Calculate(m_dicResults.ValueDbl("V_Nenn"), _
                        m_dicResults.ValueDbl("T_ZuluftPWT_Heizen"), _
                        m_dicResults.ValueDbl("T_Vorlauf_Heizen"), _
                        m_dicResults.ValueDbl("T_Ruecklauf_Heizen"), _
                        m_dicResults.ValueDbl("T_Raumluft_Heizen"), _
                        m_dicResults.Value("Medium"), _
                        m_dicResults.ValueDbl("Volumenstrom"), _
                        m_dicResults.ValueDbl("Luftvolumenfaktor"), _
                        "T_Zuluft", _
                        "Heizleistung", _
                        "Wassermenge_Heizen", _
                        "Druckverlust_Heizen")

        ' Berechnung Ausblashoehe
        AddDelimiter("Berechnung Ausblashoehe (Heizen)")
        ' Uses T_Zuluft, written by the register step just above, so it must not be moved before
        ' that step.
        Dim oAblashoehe As New CFAusblashoeheBase(m_dicResults, m_oData)
        oAblashoehe.Calculate(m_dicResults.ValueDbl("Volumenstrom"), _
                              m_dicResults.ValueDbl("T_Raumluft_Heizen"), _
                              m_dicResults.ValueDbl("T_Zuluft"), _
                              "Ausblashoehe")

        ' Berechnung Leistungsdaten
        AddDelimiter("Berechnung Leistungsdaten (Heizen)")
        Dim oLeistungH As New CFLeistungsdatenHeating(m_dicResults, m_oData)
        ' Must come last because it reads WRG_Leistung_Heizen and Heizleistung from the PWT and
        ' register steps.
        oLeistungH.Calculate(m_dicResults.ValueDbl("Volumenstrom"), _
                             m_dicResults.ValueDbl("T_Aussenluft_Heizen"), _
                             m_dicResults.ValueDbl("T_Raumluft_Heizen"), _
                             m_dicResults.ValueDbl("WRG_Leistung_Heizen"), _
                             m_dicResults.ValueDbl("Heizleistung"), _
                             "InstallierteHeizleistung", _
                             "LueftungsWaermebedarf", _
                             "EnergieRueckgewinnung_Heizen", _
                             "DeckungTransmission_Heizen")

    End Sub

End Class

''' <summary>
''' Fixes the constructor arguments of CFCalculateRHBase as constants, so a parameterless New always
''' builds the GROESSE_9, GROESSE_RX, TYP_C combination.
''' </summary>
Public Class CFCalculateRH9CRX
    Inherits CFCalculateRHBase

    ' ===================================================================================================================================================
    ' ================================================================= CONSTANTS =======================================================================
    ' ===================================================================================================================================================
    Private Const GERAETE_GROESSE As CFDataRoofVent.EGeraeteGroessen = CFDataRoofVent.EGeraeteGroessen.GROESSE_9
    Private Const PWT_GROESSE As CFDataRoofVent.ERueckwaermzahl = CFDataRoofVent.ERueckwaermzahl.GROESSE_RX
    Private Const REGISTER_TYP As CFDataRoofVent.ERegisterTyp = CFDataRoofVent.ERegisterTyp.TYP_C

    '###################################################################################################################################################
    '################################################################## CONSTRUCTORS ###################################################################
    '###################################################################################################################################################  
    Public Sub New()
        MyBase.New(GERAETE_GROESSE, PWT_GROESSE, REGISTER_TYP)

    End Sub

End Class
