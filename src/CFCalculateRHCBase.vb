' Calculates a unit variant fixed by a device size, an ERueckwaermzahl value and two register
' types, by chaining step objects over one result dictionary. The constructor hands the base a new
' CDictObject and a CFDataRHC built from the four values, and it keeps the values for the register
' steps. Calculate copies the inputs into m_dicResults and then runs the steps in a fixed order.
' Each step gets m_dicResults and m_oData, reads its arguments from the dictionary and is given
' key names for its results, which later steps read back. A step must therefore stay after the
' steps whose result keys it reads.
Imports Milazo.RenteRa.CFDataRoofVent

Public Class CFCalculateRHCBase

    Inherits CFCalculateRoofVent

    Implements ICalculate

    ''' <summary>
    ''' The four arguments are kept in fields because Calculate passes the size and the
    ''' ERueckwaermzahl value to both register steps. i_eRegisterTyp goes to the heating register
    ''' and i_eRegisterTyp2 goes to the cooling register.
    ''' </summary>
    Public Sub New(ByVal i_eGeraeteGroesse As EGeraeteGroessen, ByVal i_eRWZahl As ERueckwaermzahl, ByVal i_eRegisterTyp As ERegisterTyp, ByVal i_eRegisterTyp2 As ERegisterTyp)
        MyBase.New(New CDictObject, New CFDataRHC(i_eGeraeteGroesse, i_eRWZahl, i_eRegisterTyp, i_eRegisterTyp2))

        m_eGeraeteGroesse = i_eGeraeteGroesse
        m_eRWZahl = i_eRWZahl
        m_eRegisterTyp = i_eRegisterTyp
        m_eRegisterTyp2 = i_eRegisterTyp2
    End Sub

    ''' <summary>
    ''' Expects i_oInput.Input to hold every input key read below, such as EingabeVolumenstrom, the
    ''' Heizen and Kuehlen temperatures, Medium and Medium_Kuehlen.
    ''' </summary>
    Public Overridable Sub Calculate(ByVal i_oInput As CFInput) Implements ICalculate.Calculate

        AddData("Gtyp")
        AddHinweis("")


        'Input Data
        AddDelimiter("Input Data")
        ' Every input entry is copied under its own key, so user inputs and computed results are
        ' later read from the same dictionary in the same way.
        For Each t As String In i_oInput.Input.Keys
            m_dicResults.Add(t, i_oInput.Input.Item(t))
        Next

        'Generic Data
        AddDelimiter("Generic Data")
        ' These entries come before the PWT and register steps, which read V_Nenn and RWZ_Nom from
        ' m_dicResults.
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

        AddData("Wasserinhalt_Register")
        AddData("Wasserinhalt_Register_Heizen")
        AddData("Wasserinhalt_Register_Kuehlen")

        ' The extract-air humidity for heating is taken over from the room-air value;
        ' Rh_Abluft_Heizen must exist before the PWT heating step reads it.
        m_dicResults.Add("Rh_Abluft_Heizen", m_dicResults.ValueDbl("Rh_Raumluft_Heizen"))

        'Berechnung Volumenstrom
        AddDelimiter("Berechnung Volumenstrom")
        ' Writes Volumenstrom and Luftvolumenfaktor, which every later step except the weight step
        ' reads, so this step must run first.
        Dim oVolumenstrom As New CFVolumenstromBase(m_dicResults, m_oData)
        oVolumenstrom.Calculate(m_dicResults.ValueDbl("EingabeVolumenstrom"), m_dicResults.ValueBool("VolumenstromNominalBenutzen"), "Volumenstrom", "Luftvolumenfaktor")

        'Berechnung Beaufschlagte Flaeche
        AddDelimiter("Berechnung Beaufschlagte Flaeche")
        Dim oBeaufschlagteFlaeche As New CFBeaufschlagteFlaecheBase(m_dicResults, m_oData)
        oBeaufschlagteFlaeche.Calculate(m_dicResults.ValueDbl("Volumenstrom"), "BeaufschlagteFlaeche")

        'Berechnung Gewicht
        AddDelimiter("Berechnung Gewicht")
        Dim oGewicht As New CFGewichtBase(m_dicResults, m_oData)
        oGewicht.Calculate(m_dicResults.ValueBool("SchalldaempferAussen"), m_dicResults.ValueBool("SchalldaempferInnen"), "G_Gesamt")

        'Berechnung Elektrische Leistung
        AddDelimiter("Berechnung Elektrische Leistung")
        Dim oElektrischeLeistung As New CFElektrischeLeistungBase(m_dicResults, m_oData)
        ' Electrical power and the sound data in the next step take the same dp_Zul, dp_Abl,
        ' silencer flags and Luftvolumenfaktor.
        oElektrischeLeistung.Calculate(m_dicResults.ValueDbl("dp_Zul"), m_dicResults.ValueDbl("dp_Abl"), m_dicResults.ValueBool("SchalldaempferAussen"), m_dicResults.ValueBool("SchalldaempferInnen"), m_dicResults.ValueDbl("Luftvolumenfaktor"), "ElektrischeLeistung")

        'Berechnung Schalldaten
        AddDelimiter("Berechnung Schalldaten")
        Dim oSchalldaten As New CFSchalldatenBase(m_dicResults, m_oData)
        oSchalldaten.Calculate(m_dicResults.ValueDbl("dp_Zul"), m_dicResults.ValueDbl("dp_Abl"), m_dicResults.ValueBool("SchalldaempferAussen"), m_dicResults.ValueBool("SchalldaempferInnen"), m_dicResults.ValueDbl("Luftvolumenfaktor"), "Schalldruck_Aussenluft", "Schalldruck_Fortluft", "Schalldruck_Abluft", "Schalldruck_Zuluft")

        'Berechnung PWT (Heizen)
        AddDelimiter("Berechnung PWT (Heizen)")
        Dim oPWTHeating As New CFPWTHeating(m_dicResults, m_oData)
        ' Produces T_ZuluftPWT_Heizen for the heating register and WRG_Leistung_Heizen for the
        ' heating performance data below.
        oPWTHeating.Calculate(m_dicResults.ValueDbl("V_Nenn"), m_dicResults.ValueDbl("RWZ_Nom"), m_dicResults.ValueDbl("T_Aussenluft_Heizen"), m_dicResults.ValueDbl("T_Abluft_Heizen"), m_dicResults.ValueDbl("Rh_Abluft_Heizen"), m_dicResults.ValueDbl("Volumenstrom"), m_dicResults.ValueDbl("Luftvolumenfaktor"), m_dicResults.ValueBool("Vereisungsschutz"), m_dicResults.ValueDbl("T_Raumluft_Heizen"), "T_ZuluftPWT_Heizen", "RWZ_Heizen_Nom", "RWZ_Heizen", "WRG_Leistung_Heizen")

        'Berechnung Register (Heizen)
        AddDelimiter("Berechnung Register (Heizen)")
        ' Built with m_eRegisterTyp, the first register type, while the cooling register below
        ' uses m_eRegisterTyp2.
        Dim oRegisterRH As New CFRegisterRH(m_dicResults, m_oData, m_eGeraeteGroesse, m_eRWZahl, m_eRegisterTyp)
        ' T_Zuluft feeds the Ausblashoehe step and Heizleistung feeds the heating performance
        ' data, so both of those must run after this call.
        oRegisterRH.Calculate(m_dicResults.ValueDbl("V_Nenn"), m_dicResults.ValueDbl("T_ZuluftPWT_Heizen"), m_dicResults.ValueDbl("T_Vorlauf_Heizen"), m_dicResults.ValueDbl("T_Ruecklauf_Heizen"), m_dicResults.ValueDbl("T_Raumluft_Heizen"), m_dicResults.Value("Medium"), m_dicResults.ValueDbl("Volumenstrom"), m_dicResults.ValueDbl("Luftvolumenfaktor"), "T_Zuluft", "Heizleistung", "Wassermenge_Heizen", "Druckverlust_Heizen")

        'Berechnung Ausblashoehe (Heizen)
        AddDelimiter("Berechnung Ausblashoehe (Heizen)")
        Dim oAusblashoehe As New CFAusblashoeheBase(m_dicResults, m_oData)
        oAusblashoehe.Calculate(m_dicResults.ValueDbl("Volumenstrom"), m_dicResults.ValueDbl("T_Raumluft_Heizen"), m_dicResults.ValueDbl("T_Zuluft"), "Ausblashoehe")

        'Berechnung Leistungsdaten (Heizen)
        AddDelimiter("Berechnung Leistungsdaten (Heizen)")
        Dim oLeistungsdatenH As New CFLeistungsdatenHeating(m_dicResults, m_oData)
        ' Combines WRG_Leistung_Heizen from the PWT step with Heizleistung from the register step
        ' to fill the heating summary keys.
        oLeistungsdatenH.Calculate(m_dicResults.ValueDbl("Volumenstrom"), m_dicResults.ValueDbl("T_Aussenluft_Heizen"), m_dicResults.ValueDbl("T_Raumluft_Heizen"), m_dicResults.ValueDbl("WRG_Leistung_Heizen"), m_dicResults.ValueDbl("Heizleistung"), _
                                                    "InstallierteHeizleistung", "LueftungsWaermebedarf", "EnergieRueckgewinnung_Heizen", "DeckungTransmission_Heizen")

        'Berechnung PWT (Kuehlen)
        AddDelimiter("Berechnung PWT (Kuehlen)")
        Dim oPWTCooling As New CFPWTCooling(m_dicResults, m_oData)
        ' Unlike the heating step, this one outputs the supply-air state after the PWT as
        ' temperature, x and relative humidity, and the cooling register reads all three as
        ' inputs.
        oPWTCooling.Calculate(m_dicResults.ValueDbl("V_Nenn"), m_dicResults.ValueDbl("RWZ_Nom"), m_dicResults.ValueDbl("T_Aussenluft_Kuehlen"), m_dicResults.ValueDbl("Rh_Aussenluft_Kuehlen"), m_dicResults.ValueDbl("T_Abluft_Kuehlen"), m_dicResults.ValueDbl("Volumenstrom"), m_dicResults.ValueDbl("Luftvolumenfaktor"), "T_ZuluftPWT_Kuehlen", "x_ZuluftPWT_Kuehlen", "Rh_ZuluftPWT_Kuehlen", "RWZ_Kuehlen", "WRG_Leistung_Kuehlen")

        'Berechnung Register (Kuehlen)
        AddDelimiter("Berechnung Register (Kuehlen)")
        Dim oRegisterRC As New CFRegisterRC(m_dicResults, m_oData, m_eGeraeteGroesse, m_eRWZahl, m_eRegisterTyp2)
        ' Splits Kuehlleistung into sensible and latent parts; the cooling summary below reads
        ' both parts, not the total.
        oRegisterRC.Calculate(m_dicResults.ValueDbl("V_Nenn"), m_dicResults.ValueDbl("T_ZuluftPWT_Kuehlen"), m_dicResults.ValueDbl("x_ZuluftPWT_Kuehlen"), m_dicResults.ValueDbl("Rh_ZuluftPWT_Kuehlen"), m_dicResults.ValueDbl("T_Vorlauf_Kuehlen"), m_dicResults.ValueDbl("T_Ruecklauf_Kuehlen"), m_dicResults.ValueDbl("T_Raumluft_Kuehlen"), m_dicResults.Value("Medium_Kuehlen"), m_dicResults.ValueDbl("Volumenstrom"), m_dicResults.ValueDbl("Luftvolumenfaktor"), "T_Zuluft_Kuehlen", "Rh_Zuluft_Kuehlen_Nom", "Kuehlleistung", "Kuehlleistung_sensibel", "Kuehlleistung_latent", "Kondensatmenge", "Wassermenge_Kuehlen", "Druckverlust_Kuehlen")

        'Berechnung Leistungsdaten (Kuehlen)
        AddDelimiter("Berechnung Leistungsdaten (Kuehlen)")
        Dim oLeistungsdatenC As New CFLeistungsdatenCooling(m_dicResults, m_oData)
        oLeistungsdatenC.Calculate(m_dicResults.ValueDbl("Volumenstrom"), m_dicResults.ValueDbl("T_Aussenluft_Kuehlen"), m_dicResults.ValueDbl("T_Raumluft_Kuehlen"), m_dicResults.ValueDbl("WRG_Leistung_Kuehlen"), m_dicResults.ValueDbl("Kuehlleistung_sensibel"), m_dicResults.ValueDbl("Kuehlleistung_latent"), _
                                                   "InstallierteKaelteleistung", "LueftungsKaeltebedarf_sensibel", "EnergieRueckgewinnung_Kuehlen", "DeckungTransmission_Kuehlen")


    End Sub
    
End Class
