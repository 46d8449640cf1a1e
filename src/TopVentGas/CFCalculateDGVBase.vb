' Runs the DGV result calculation for one device size and register type. The constructor builds a
' CFDataDGV, or accepts a supplied CFDataNGV, together with a fresh results dictionary, and
' Calculate fills that dictionary in sections. Calculate first stores the Drehzahl on the data
' object as Index2, ahead of every AddData call. It then copies every input entry into the
' results, adds generic device data and runs a chain of calculators that share the dictionary and
' data object. Each calculator writes under the key passed last, and later steps read those keys
' back, so V_ext, T_Zuluft and Lüftungswärmebedarf must exist before the steps that use them.
Option Strict On

Imports Milazo.RenteRa.TopVentGas

Namespace TopVentGas
Public Class CFCalculateDGVBase
    Inherits CFCalculateTopVentGas
    Implements ICalculate

#Region "constructor"
    ''' <summary>
    ''' Builds its own CFDataDGV from the two values and an empty results dictionary, then records
    ''' the same values in the inherited fields.
    ''' </summary>
    Public Sub New(ByVal i_eGeraeteGroesse As CFDataTopVentGas.EGeraeteGroessen, ByVal i_eRegisterTyp As CFDataTopVentGas.ERegisterTyp)
        MyBase.New(New CDictObject, New CFDataDGV(i_eGeraeteGroesse, i_eRegisterTyp))
        m_eGeraeteGroesse = i_eGeraeteGroesse
        m_eRegisterTyp = i_eRegisterTyp
    End Sub
    ''' <summary>
    ''' Used by CFCalculateNGVBase: the supplied CFDataNGV takes the place of the CFDataDGV while
    ''' Calculate stays the same, so every step below reads the NGV data.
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
            ' Input entries share the dictionary with the data values; dp_Zul, T_Abluft_Heizen and
            ' T_Raumluft_Heizen, read below, are supplied by no AddData call in this method, so
            ' they rely on this copy.
            m_dicResults.Add(sKey, i_oInput.Input.Item(sKey))
        Next

#Region "Generic Data"
        ' Delimiter Generic Data
        AddDelimiter("Generic Data")
        ' Nennluftleistung and Nennwärmeleistung from this block feed the calculation chain below;
        ' the other values are only stored, not read again here.
        AddData("Nennluftleistung")
        AddData("Schalldruckpegel")
        AddData("SchalldruckpegelAussen")
        AddData("ElektrischeLeistungsaufnahme")
        AddData("Stromaufnahme")
        AddData("Spannung")
        AddData("Spannungsfrequenz")
        AddData("Gewicht")
        AddData("MaxWandabstand")
        AddData("MinWandabstand")
        AddData("MaxGeräteabstand")
        AddData("MinGeräteabstand")
        AddData("MaxLaengeAbgasleitung")
        AddData("MaxLaengeAbgasleitungIsoliert")
        AddData("Nennwärmebelastung")
        AddData("Nennwärmeleistung")
        AddData("Gasverbrauch")
        AddData("Kondensatmenge")
#End Region

        'Berechnung Volumenstroms 
        AddDelimiter("Berechnung Volumenstroms")
        ' Produces V_ext from Nennluftleistung and dp_Zul; every later step except the last reads
        ' V_ext, so this one must run first.
        Dim oVolumenstrom As New Milazo.RenteRa.CFVolumenstromBase(m_dicResults, m_oData)
        oVolumenstrom.Calculate(m_dicResults.ValueDbl("Nennluftleistung"),
                                 m_dicResults.ValueDbl("dp_Zul"), "V_ext")

        'Berechnung Beaufschlagte Flaeche
        AddDelimiter("Berechnung Beaufschlagte Flaeche")
        Dim oBeaufschlagteFlaeche As New Milazo.RenteRa.TopVentGas.CFBeaufschlagteFlaecheBase(m_dicResults, m_oData)
        oBeaufschlagteFlaeche.Calculate(m_dicResults.ValueDbl("V_ext"), "BeaufschlagteFlaeche")

        'Berechnung Zulufttemperatur
        AddDelimiter("Berechnung Zulufttemperatur")
        ' Writes T_Zuluft, which the Ausblashoehe step reads next.
        Dim oHB As New Milazo.RenteRa.CFZulufttemperaturBase(m_dicResults, m_oData)
        oHB.Calculate(m_dicResults.ValueDbl("V_ext"),
                        m_dicResults.ValueDbl("Nennwärmeleistung"),
                        m_dicResults.ValueDbl("T_Abluft_Heizen"), "T_Zuluft")

        'Berechnung Ausblashoehe
        AddDelimiter("Berechnung Ausblashoehe")
        Dim oAB As New Milazo.RenteRa.CFAusblashoeheBase(m_dicResults, m_oData)
        oAB.Calculate(m_dicResults.ValueDbl("V_ext"),
                      m_dicResults.ValueDbl("T_Raumluft_Heizen"),
                      m_dicResults.ValueDbl("T_Zuluft"), "Ausblashoehe")

        'Berechnung Lüftungswärmebedarf
        AddDelimiter("Berechnung Lüftungswärmebedarf")
        ' Writes Lüftungswärmebedarf, which the final step reads together with Nennwärmeleistung.
        Dim oLB As New Milazo.RenteRa.TopVentGas.CFLueftungswaermebedarfBase(m_dicResults, m_oData)
        oLB.Calculate(m_dicResults.ValueDbl("V_ext"),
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
