''' <summary>
''' Computes the heating-only result set for one unit from a size and an RWZ enum. Calculate first
''' fills the shared results dictionary with Gtyp, a hint, every input value and generic data for
''' the unit. It then runs a fixed chain of step objects. Each step gets the same results dictionary
''' and data object, reads its inputs from that dictionary and is given the key names to write its
''' results under. Later steps read keys written by earlier ones, so the order of the steps is part
''' of the calculation's rules and must not be changed.
''' </summary>
Public Class CFCalculateRBase
    Inherits CFCalculateRoofVent
    Implements ICalculate

    '###################################################################################################################################################
    '#################################################################### METHODS #####################################################################
    '###################################################################################################################################################

    ' Constructor
    Public Sub New(ByVal i_eGeraeteGroesse As CFDataRoofVent.EGeraeteGroessen, ByVal i_eRWZahl As CFDataRoofVent.ERueckwaermzahl)
        ' Every step below is built from the same m_dicResults and m_oData, so this empty
        ' dictionary becomes the single store shared by the whole calculation.
        MyBase.New(New CDictObject(), New CFDataR(i_eGeraeteGroesse, i_eRWZahl))

        ' These fields are set only after MyBase.New has returned, so the base constructor cannot
        ' see them; only the register step reads them.
        m_eGeraeteGroesse = i_eGeraeteGroesse
        m_eRWZahl = i_eRWZahl
    End Sub

    ' Calculate
    Public Overridable Sub Calculate(ByVal i_oInput As CFInput) Implements ICalculate.Calculate
        ' Gtyp and an empty hint are written before the first delimiter section.
        AddData("Gtyp")
        AddHinweis("")

        '_____ Input Data _____
        AddDelimiter("Input Data")
        ' Copies every input key and value unchanged into m_dicResults. All later reads of input
        ' names, such as EingabeVolumenstrom, T_Aussenluft_Heizen or SchalldaempferAussen, depend
        ' on this copy, so the loop must run before any calculation step.
        For Each sKey As String In i_oInput.Input.Keys
            m_dicResults.Add(sKey, i_oInput.Input(sKey))
        Next

        '_____ Generic Data _____
        AddDelimiter("Generic Data")
        ' Generic data entries are requested by key name. V_Nenn and RWZ_Nom are read back later
        ' as arguments to the PWT and register steps.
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

        ' The extract humidity is set equal to the room humidity. For example, Rh_Raumluft_Heizen
        ' = 40 gives Rh_Abluft_Heizen = 40 for the PWT step. This needs the input copy above.
        m_dicResults.Add("Rh_Abluft_Heizen", m_dicResults.ValueDbl("Rh_Raumluft_Heizen"))

        ' Berechnung Volumenstrom
        AddDelimiter("Berechnung Volumenstrom")
        ' Produces Volumenstrom and Luftvolumenfaktor. Every later step except the weight step
        ' reads at least one of them, so this step has to come first.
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
        ' Writes T_ZuluftPWT_Heizen, which the register and Ausblashoehe steps read, and
        ' WRG_Leistung_Heizen, which the Leistungsdaten step reads.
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
        ' This is the only step here that also receives the size and RWZ enums. Its Heizleistung
        ' result feeds the final step.
        Dim oRegH As New CFRegisterR(m_dicResults, m_oData, m_eGeraeteGroesse, m_eRWZahl)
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
        Dim oAblashoehe As New CFAusblashoeheR(m_dicResults, m_oData)
        ' The temperature passed here is T_ZuluftPWT_Heizen, the value after the PWT, not the
        ' T_Zuluft written by the register step.
        oAblashoehe.Calculate(m_dicResults.ValueDbl("Volumenstrom"), _
                              m_dicResults.ValueDbl("T_Raumluft_Heizen"), _
                              m_dicResults.ValueDbl("T_ZuluftPWT_Heizen"), _
                              "Ausblashoehe")

        ' Berechnung Leistungsdaten
        AddDelimiter("Berechnung Leistungsdaten (Heizen)")
        Dim oLeistungH As New CFLeistungsdatenHeating(m_dicResults, m_oData)
        ' Runs last because it combines WRG_Leistung_Heizen from the PWT step and Heizleistung
        ' from the register step with Volumenstrom and both air temperatures into the four
        ' performance keys.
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
