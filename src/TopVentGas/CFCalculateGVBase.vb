' Runs the GV result calculation for one device size and register type. The constructor builds a
' CFDataGV, or accepts a supplied CFDataNGV, together with a fresh results dictionary, and
' Calculate fills that dictionary. After storing the Drehzahl on the data object and copying all
' input entries, it adds generic device data and picks wall or ceiling variants by the Montage
' input. Unlike the DGV and MG calculations it has no CFVolumenstromBase or Ausblashoehe step.
' Instead, the Zulufttemperatur and Lüftungswärmebedarf steps use Nennluftleistung directly, and
' Ausblashoehe comes from stored data.
Option Strict On

Imports Milazo.RenteRa.TopVentGas

Namespace TopVentGas
Public Class CFCalculateGVBase
    Inherits CFCalculateTopVentGas
    Implements ICalculate

#Region "constructor"
    ''' <summary>
    ''' Creates a CFDataGV from the two values and an empty results dictionary, then records the
    ''' values in the inherited fields.
    ''' </summary>
    Public Sub New(ByVal i_eGeraeteGroesse As CFDataTopVentGas.EGeraeteGroessen, ByVal i_eRegisterTyp As CFDataTopVentGas.ERegisterTyp)
        MyBase.New(New CDictObject, New CFDataGV(i_eGeraeteGroesse, i_eRegisterTyp))
        m_eGeraeteGroesse = i_eGeraeteGroesse
        m_eRegisterTyp = i_eRegisterTyp
    End Sub
    ''' <summary>
    ''' Takes a ready CFDataNGV instead of building a CFDataGV; the rest of the calculation is
    ''' unchanged.
    ''' </summary>
    Public Sub New(ByVal i_eGeraeteGroesse As CFDataTopVentGas.EGeraeteGroessen,
                   ByVal i_eRegisterTyp As CFDataTopVentGas.ERegisterTyp,
                   ByVal i_oData As CFDataNGV)
        MyBase.New(New CDictObject, i_oData)
        m_eGeraeteGroesse = i_eGeraeteGroesse
        m_eRegisterTyp = i_eRegisterTyp
    End Sub
#End Region

    ''' <summary>
    ''' Calculation der Ergebnisse
    ''' </summary>
    ''' <param name="i_oInput">input to calculate</param>
    Public Overridable Sub Calculate(ByVal i_oInput As CFInput) Implements ICalculate.Calculate
        'Drehzahl uebergeben
        m_oData.Index2 = CInt(i_oInput.Input.Value("Drehzahl"))
        'GTyp uebergeben
        AddData("Gtyp")
        ' Hinweis leerstring zurück geben
        AddHinweis("")

        'Delimiter Input Data
        AddDelimiter("Input Data")

        'InputData in Results speichern
        'Input kopieren
        For Each sKey As String In i_oInput.Input.Keys
            ' Input entries share the dictionary with the data values; T_Abluft_Heizen and
            ' T_Raumluft_Heizen, read below, come from no AddData call here, so they rely on this
            ' copy.
            m_dicResults.Add(sKey, i_oInput.Input.Item(sKey))
        Next

        'Generic Data
        'Delimiter Generic Data
        AddDelimiter("Generic Data")
        AddData("Nennluftleistung")
        ' Read from data here, whereas the DGV and MG calculations compute BeaufschlagteFlaeche
        ' from V_ext.
        AddData("BeaufschlagteFlaeche_Nom")
        AddData("Schalldruckpegel")
        AddData("SchalldruckpegelAussen")
        AddData("ElektrischeLeistungsaufnahme")
        AddData("Stromaufnahme")
        AddData("Spannung")
        AddData("Spannungsfrequenz")
        AddData("Gewicht")

        'AB Montage Decke / Wand
        Select Case CType(i_oInput.Input.Value("Montage"), CCommon.EMounting)
            ' The first argument is the result key shared by both mountings and the second the
            ' mounting-specific entry, e.g. Ceiling takes the ...Vertikal entries and
            ' AusblashoeheDecke, Wall the ...Horizontal ones and AusblashoeheWand.
            Case CCommon.EMounting.Ceiling  'Decke
                AddData("MaxWandabstand", "MaxWandabstandVertikal")
                AddData("MinWandabstand", "MinWandabstandVertikal")
                AddData("MaxGeräteabstand", "MaxGeräteabstandVertikal")
                AddData("MinGeräteabstand", "MinGeräteabstandVertikal")
                AddData("Ausblashoehe", "AusblashoeheDecke")
                AddData("Wurfweite")
            Case CCommon.EMounting.Wall  'Wand
                AddData("MaxWandabstand", "MaxWandabstandHorizontal")
                AddData("MinWandabstand", "MinWandabstandHorizontal")
                AddData("MaxGeräteabstand", "MaxGeräteabstandHorizontal")
                AddData("MinGeräteabstand", "MinGeräteabstandHorizontal")
                AddData("Ausblashoehe", "AusblashoeheWand")
                AddData("Wurfweite")

        End Select

        ' Reached for every Montage value; when it is neither Ceiling nor Wall, the six mounting
        ' keys above are simply absent.
        AddData("MaxLaengeAbgasleitung")
        AddData("MaxLaengeAbgasleitungIsoliert")
        AddData("Nennwärmebelastung")
        AddData("Nennwärmeleistung")
        AddData("Gasverbrauch")
        AddData("Kondensatmenge")
        AddData("Ausblasdurchmesser")

        'Berechnung Zulufttemperatur
        AddDelimiter("Berechnung Zulufttemperatur")
        ' Uses the stored Nennluftleistung where the DGV and MG calculations use the computed
        ' V_ext.
        Dim oHB As New Milazo.RenteRa.CFZulufttemperaturBase(m_dicResults, m_oData)
        oHB.Calculate(m_dicResults.ValueDbl("Nennluftleistung"),
                        m_dicResults.ValueDbl("Nennwärmeleistung"),
                        m_dicResults.ValueDbl("T_Abluft_Heizen"), "T_Zuluft")

        'Berechnung Lüftungswärmebedarf
        AddDelimiter("Berechnung Lüftungswärmebedarf")
        ' Writes Lüftungswärmebedarf, which the final step reads, so this must come before it.
        Dim oLB As New Milazo.RenteRa.TopVentGas.CFLueftungswaermebedarfBase(m_dicResults, m_oData)
        oLB.Calculate(m_dicResults.ValueDbl("Nennluftleistung"),
                      m_dicResults.ValueDbl("T_Raumluft_Heizen"),
                      m_dicResults.ValueDbl("T_Abluft_Heizen"),
                      m_dicResults.ValueDbl("Nennwärmeleistung"), "Lüftungswärmebedarf")

        'Berechnung Deckung der Transmission
        AddDelimiter("Berechnung Deckung der Transmission")
        Dim oDT As New Milazo.RenteRa.TopVentGas.CFDeckungTransmissionBase(m_dicResults, m_oData)
        oDT.Calculate(m_dicResults.ValueDbl("Nennwärmeleistung"),
                      m_dicResults.ValueDbl("Lüftungswärmebedarf"), "DeckungTransmission")

    End Sub


End Class
End Namespace
