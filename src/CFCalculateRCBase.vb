' Runs the full calculation chain for one unit configuration made of a size, a heat-recovery
' figure and a register type. The constructor stores these three values and also hands them to a
' CFDataRC that serves as the unit data. Calculate copies every caller input into the shared
' result dictionary m_dicResults and adds generic unit data. It then runs a fixed sequence of
' helper calculators, each built on the same m_dicResults and m_oData. Each helper is told which
' result keys to write, and later steps read those keys back, so the volume flow step must run
' first and each heating or cooling step needs the ones before it.
Option Strict On
Option Explicit On
Imports Milazo.Core
Imports Milazo.RenteRa.HVAC

''' -------------------------------------------------------------------------------------------------
''' <summary>   Class is used to control the calculation process. </summary>
''' 
''' <remarks>  , 18.01.2011. </remarks>
''' -------------------------------------------------------------------------------------------------
Public Class CFCalculateRCBase
    Inherits CFCalculateRoofVent
    Implements ICalculate

#Region "Fields"

#End Region

#Region "Methods"

#Region "Construction/Destruction/Initialisation"

    ''' -------------------------------------------------------------------------------------------------
    ''' <summary>   Initializes a new instance of the <see cref="CFCalculateRCBase"/> class.</summary> 
    ''' 
    ''' <remarks>   , 18.01.2011. </remarks>
    ''' -------------------------------------------------------------------------------------------------
    Sub New(ByVal i_eGeraeteGroesse As CFDataRoofVent.EGeraeteGroessen, ByVal i_eRWZahl As CFDataRoofVent.ERueckwaermzahl, ByVal i_eRegisterTyp As CFDataRoofVent.ERegisterTyp)
        ' The base class receives a fresh, empty CDictObject as the result store and a CFDataRC
        ' built from the same three enums, so the unit data and the register calculators below
        ' always describe the same configuration.
        MyBase.New(New CDictObject, New CFDataRC(i_eGeraeteGroesse, i_eRWZahl, i_eRegisterTyp))
        ' These three values are kept because CFRegisterRH and CFRegisterRC need them again when
        ' Calculate runs.
        m_eGeraeteGroesse = i_eGeraeteGroesse
        m_eRWZahl = i_eRWZahl
        m_eRegisterTyp = i_eRegisterTyp
    End Sub

#End Region

#Region "ICalculate Members"

    ''' -------------------------------------------------------------------------------------------------
    ''' <summary>   Calculate the data . </summary>
    ''' 
    ''' <remarks>   , 20.01.2011. </remarks>
    ''' 
    ''' <param name="i_oInput"> Input data. </param>
    ''' -------------------------------------------------------------------------------------------------
    Public Overridable Sub Calculate(ByVal i_oInput As CFInput) Implements ICalculate.Calculate

#Region "Keys"

        AddData("Gtyp")

#End Region

        AddHinweis("")

#Region "InputData"

        AddDelimiter("Input Data")

        ' Every key of the caller's input is copied unchanged into m_dicResults. Later lookups of
        ' settings such as temperatures, dp_Zul, dp_Abl, the silencer flags and Medium read these
        ' copies.
        For Each strName As String In i_oInput.Input.Keys
            m_dicResults.Add(strName, i_oInput.Input(strName))
        Next

#End Region

#Region "Generic Data"

        AddDelimiter("Generic Data")

        ' Standards

        AddData("V_Nenn")                           ' Nennluftvolumenstrom
        ' V_Nenn and RWZ_Nom, named here, are the keys that both heat-recovery steps read back
        ' from m_dicResults, and the two register steps read V_Nenn as well.
        AddData("RWZ_Nom")                          ' Nennrückwärmzahl

        ' Aufbohrtabelle

        AddData("BeaufschlagteFlaeche_Nom")         ' Beaufschlagte Fläche Nominall

        ' Geraeteabstand

        AddData("Geraeteabstand_min")               ' Geräteabstand (Minimal)
        AddData("Geraeteabstand_max")               ' Geräteabstand (Maximal)

        ' Wandabstand

        AddData("Wandabstand_min")                  ' Wandabstand (Minimal)
        AddData("Wandabstand_max")                  ' Wandabstand (Maximal)

        ' Elektrischer Anschluss

        AddData("Anschlussleistung")                ' Elektrische Anschlussleistung
        AddData("Stromaufnahme_max")                ' Stromaufnahme
        AddData("Spannung")                         ' Spannung
        AddData("Frequenz")                         ' Frequenz

        ' Waermetauscher

        AddData("Wasserinhalt_Register")            ' Wasserinhalt

        ' Daten (Heizen)

        m_dicResults.Add("Rh_Abluft_Heizen", m_dicResults.ValueDbl("Rh_Raumluft_Heizen"))

#End Region

#Region "Calculate Values"

#Region "Volumenstrom"

        AddDelimiter("Berechnung Volumenstrom")

        ' The two key names passed here receive the effective air volume and the volume factor.
        ' Every step below except the weight step reads at least one of them, so this step has to
        ' stay first.
        Dim clsVolumenstrom As New CFVolumenstromBase(m_dicResults, m_oData)
        clsVolumenstrom.Calculate(m_dicResults.ValueDbl("EingabeVolumenstrom"), m_dicResults.ValueBool("VolumenstromNominalBenutzen"), "Volumenstrom", "Luftvolumenfaktor")

#End Region

#Region "Beaufschlagte Flaeche"

        AddDelimiter("Berechnung Beaufschlagte Flaeche")

        ' Uses the Volumenstrom value that the previous step has just written.
        Dim clsBeaufschlagteFlaeche As New CFBeaufschlagteFlaecheBase(m_dicResults, m_oData)
        clsBeaufschlagteFlaeche.Calculate(m_dicResults.ValueDbl("Volumenstrom"), "BeaufschlagteFlaeche")

#End Region

#Region "Gewicht"

        AddDelimiter("Berechnung Gewicht")

        Dim clsGewicht As New CFGewichtBase(m_dicResults, m_oData)
        clsGewicht.Calculate(m_dicResults.ValueBool("SchalldaempferAussen"), m_dicResults.ValueBool("SchalldaempferInnen"), "G_Gesamt")

#End Region

#Region "Elektrische Leistung"

        AddDelimiter("Berechnung Elektrische Leistung")

        ' Calls the six-argument overload of CFElektrischeLeistungBase.Calculate. dp_Abl becomes
        ' its exhaust-side pressure dP_FOL, and the outer and inner silencer flags decide which
        ' silencer pressure drops are added to each fan.
        Dim clsPel As New CFElektrischeLeistungBase(m_dicResults, m_oData)

        clsPel.Calculate( _
            m_dicResults.ValueDbl("dp_Zul"), _
            m_dicResults.ValueDbl("dp_Abl"), _
            m_dicResults.ValueBool("SchalldaempferAussen"), _
            m_dicResults.ValueBool("SchalldaempferInnen"), _
            m_dicResults.ValueDbl("Luftvolumenfaktor"), _
            "ElektrischeLeistung")

#End Region

#Region "Schalldruck"

        AddDelimiter("Berechnung Schalldaten")

        ' Takes the same pressure, silencer and volume-factor inputs as the electrical step and
        ' writes one sound pressure value under each of the four air path keys named below.
        Dim clsSchalldaten As New CFSchalldatenBase(m_dicResults, m_oData)

        clsSchalldaten.Calculate( _
            m_dicResults.ValueDbl("dp_Zul"), _
            m_dicResults.ValueDbl("dp_Abl"), _
            m_dicResults.ValueBool("SchalldaempferAussen"), _
            m_dicResults.ValueBool("SchalldaempferInnen"), _
            m_dicResults.ValueDbl("Luftvolumenfaktor"), _
            "Schalldruck_Aussenluft", _
            "Schalldruck_Fortluft", _
            "Schalldruck_Abluft", _
            "Schalldruck_Zuluft")

#End Region

#Region "PWT (Heizen)"

        AddDelimiter("Berechnung PWT (Heizen)")

        Dim clsPWT As New CFPWTHeating(m_dicResults, m_oData)

        ' Reads Rh_Abluft_Heizen, which the generic data section set equal to Rh_Raumluft_Heizen.
        ' It writes T_ZuluftPWT_Heizen and WRG_Leistung_Heizen, which the register and performance
        ' steps below need.
        clsPWT.Calculate( _
            m_dicResults.ValueDbl("V_Nenn"), _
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

#End Region

#Region "Register (Heizen)"

        AddDelimiter("Berechnung Register (Heizen)")

        ' Medium is read as an object, converted with CInt and then cast to CCommon.EMedium, so a
        ' value that CInt cannot convert throws here.
        Dim clsRegister As New CFRegisterRH(m_dicResults, m_oData, m_eGeraeteGroesse, m_eRWZahl, m_eRegisterTyp)

        ' The air entering the register is at T_ZuluftPWT_Heizen from the heat-recovery step.
        ' T_Zuluft and Heizleistung written here feed the Ausblashoehe and Leistungsdaten steps.
        clsRegister.Calculate( _
            m_dicResults.ValueDbl("V_Nenn"), _
            m_dicResults.ValueDbl("T_ZuluftPWT_Heizen"), _
            m_dicResults.ValueDbl("T_Vorlauf_Heizen"), _
            m_dicResults.ValueDbl("T_Ruecklauf_Heizen"), _
            m_dicResults.ValueDbl("T_Raumluft_Heizen"), _
            CType(CInt(m_dicResults.Value("Medium")), CCommon.EMedium), _
            m_dicResults.ValueDbl("Volumenstrom"), _
            m_dicResults.ValueDbl("Luftvolumenfaktor"), _
            "T_Zuluft", _
            "Heizleistung", _
            "Wassermenge_Heizen", _
            "Druckverlust_Heizen")

#End Region

#Region "Ausblashoehe"

        AddDelimiter("Berechnung Ausblashoehe (Heizen)")

        Dim clsAusblashoehe As New CFAusblashoeheBase(m_dicResults, m_oData)

        clsAusblashoehe.Calculate( _
            m_dicResults.ValueDbl("Volumenstrom"), _
            m_dicResults.ValueDbl("T_Raumluft_Heizen"), _
            m_dicResults.ValueDbl("T_Zuluft"), _
            "Ausblashoehe")

#End Region

#Region "Leistungsdaten"

        AddDelimiter("Berechnung Leistungsdaten (Heizen)")

        Dim clsLeistungsdaten As New CFLeistungsdatenHeating(m_dicResults, m_oData)

        ' Combines the flow and the two temperatures with WRG_Leistung_Heizen and Heizleistung
        ' from the steps above. Moving it before either of those steps would read values not yet
        ' written.
        clsLeistungsdaten.Calculate( _
            m_dicResults.ValueDbl("Volumenstrom"), _
            m_dicResults.ValueDbl("T_Aussenluft_Heizen"), _
            m_dicResults.ValueDbl("T_Raumluft_Heizen"), _
            m_dicResults.ValueDbl("WRG_Leistung_Heizen"), _
            m_dicResults.ValueDbl("Heizleistung"), _
            "InstallierteHeizleistung", _
            "LueftungsWaermebedarf", _
            "EnergieRueckgewinnung_Heizen", _
            "DeckungTransmission_Heizen")

#End Region

#Region "PWT (Kuehlen)"

        AddDelimiter("Berechnung PWT (Kuehlen)")

        Dim clsPWTC As New CFPWTCooling(m_dicResults, m_oData)

        ' The cooling chain shares only V_Nenn, RWZ_Nom, Volumenstrom and Luftvolumenfaktor with
        ' the heating steps. It writes T_ZuluftPWT_Kuehlen, x_ZuluftPWT_Kuehlen and
        ' Rh_ZuluftPWT_Kuehlen for the cooling register.
        clsPWTC.Calculate(
            m_dicResults.ValueDbl("V_Nenn"),
            m_dicResults.ValueDbl("RWZ_Nom"),
            m_dicResults.ValueDbl("T_Aussenluft_Kuehlen"),
            m_dicResults.ValueDbl("Rh_Aussenluft_Kuehlen"),
            m_dicResults.ValueDbl("T_Abluft_Kuehlen"),
            m_dicResults.ValueDbl("Volumenstrom"),
            m_dicResults.ValueDbl("Luftvolumenfaktor"),
            "T_ZuluftPWT_Kuehlen",
            "x_ZuluftPWT_Kuehlen",
            "Rh_ZuluftPWT_Kuehlen",
            "RWZ_Kuehlen", "WRG_Leistung_Kuehlen")

#End Region

#Region "Register (Kuehlen)"

        AddDelimiter("Berechnung Register (Kuehlen)")

        Dim clsRegisterC As New CFRegisterRC(m_dicResults, m_oData, m_eGeraeteGroesse, m_eRWZahl, m_eRegisterTyp)

        ' Reads the three heat-recovery outputs just written. It writes total, sensible and latent
        ' cooling power plus condensate, water flow and pressure loss.
        clsRegisterC.Calculate( _
            m_dicResults.ValueDbl("V_Nenn"), _
            m_dicResults.ValueDbl("T_ZuluftPWT_Kuehlen"), _
            m_dicResults.ValueDbl("x_ZuluftPWT_Kuehlen"), _
            m_dicResults.ValueDbl("Rh_ZuluftPWT_Kuehlen"), _
            m_dicResults.ValueDbl("T_Vorlauf_Kuehlen"), _
            m_dicResults.ValueDbl("T_Ruecklauf_Kuehlen"), _
            m_dicResults.ValueDbl("T_Raumluft_Kuehlen"), _
            CType(CInt(m_dicResults.Value("Medium")), CCommon.EMedium), _
            m_dicResults.ValueDbl("Volumenstrom"), _
            m_dicResults.ValueDbl("Luftvolumenfaktor"), _
            "T_Zuluft_Kuehlen", _
            "Rh_Zuluft_Kuehlen_Nom", _
            "Kuehlleistung", _
            "Kuehlleistung_sensibel", _
            "Kuehlleistung_latent", _
            "Kondensatmenge", _
            "Wassermenge_Kuehlen", _
            "Druckverlust_Kuehlen")

#End Region

#Region "Leistungsdaten"

        AddDelimiter("Berechnung Leistungsdaten (Kuehlen)")

        Dim clsLeistungsdatenC As New CFLeistungsdatenCooling(m_dicResults, m_oData)

        ' Relies on Kuehlleistung_sensibel and Kuehlleistung_latent from the register step and
        ' WRG_Leistung_Kuehlen from the heat-recovery step, so it must remain last.
        clsLeistungsdatenC.Calculate( _
            m_dicResults.ValueDbl("Volumenstrom"), _
            m_dicResults.ValueDbl("T_Aussenluft_Kuehlen"), _
            m_dicResults.ValueDbl("T_Raumluft_Kuehlen"), _
            m_dicResults.ValueDbl("WRG_Leistung_Kuehlen"), _
            m_dicResults.ValueDbl("Kuehlleistung_sensibel"), _
            m_dicResults.ValueDbl("Kuehlleistung_latent"), _
            "InstallierteKaelteleistung", _
            "LueftungsKaeltebedarf_sensibel", _
            "EnergieRueckgewinnung_Kuehlen", _
            "DeckungTransmission_Kuehlen")

#End Region

#End Region

    End Sub

#End Region

#End Region

End Class
