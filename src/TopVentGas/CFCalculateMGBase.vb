' Runs the MG result calculation for one device size and register type: the constructor builds a
' CFDataMG with a fresh results dictionary, and Calculate fills that dictionary. It stores the
' Drehzahl on the data object, copies all input entries, adds generic device data, then runs
' calculators that share the dictionary and data object, each writing under the key passed last.
' Unlike in the DGV calculation, the Zulufttemperatur and Lüftungswärmebedarf steps also take
' MindestAussenluftMenge and T_Aussenluft_Heizen, and the Lüftungswärmebedarf step does not take
' T_Abluft_Heizen.
Option Strict On

Imports Milazo.RenteRa.TopVentGas

Namespace TopVentGas
Public Class CFCalculateMGBase
    Inherits CFCalculateTopVentGas
    Implements ICalculate

#Region "constructor"
    ''' <summary>
    ''' The only constructor: unlike the DGV and GV bases there is no overload taking a CFDataNGV.
    ''' </summary>
    Public Sub New(ByVal i_eGeraeteGroesse As CFDataTopVentGas.EGeraeteGroessen, ByVal i_eRegisterTyp As CFDataTopVentGas.ERegisterTyp)
        MyBase.New(New CDictObject, New CFDataMG(i_eGeraeteGroesse, i_eRegisterTyp))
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
            ' Input entries share the dictionary with the data values; dp_Zul,
            ' MindestAussenluftMenge, T_Raumluft_Heizen, T_Aussenluft_Heizen and T_Abluft_Heizen,
            ' read below, come from no AddData call here, so they rely on this copy.
            m_dicResults.Add(sKey, i_oInput.Input.Item(sKey))
        Next

#Region "Generic Data"
        ' Delimiter Generic Data
        AddDelimiter("Generic Data")
        ' Nennluftleistung and Nennwärmeleistung feed the steps below; the other values are only
        ' stored.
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
        ' V_ext must exist before the next four steps, which all read it.
        Dim oVolumenstrom As New Milazo.RenteRa.CFVolumenstromBase(m_dicResults, m_oData)
        oVolumenstrom.Calculate(m_dicResults.ValueDbl("Nennluftleistung"), m_dicResults.ValueDbl("dp_Zul"), "V_ext")

        'Berechnung Beaufschlagte Flaeche
        AddDelimiter("Berechnung Beaufschlagte Flaeche")
        Dim oBeaufschlagteFlaeche As New Milazo.RenteRa.TopVentGas.CFBeaufschlagteFlaecheBase(m_dicResults, m_oData)
        oBeaufschlagteFlaeche.Calculate(m_dicResults.ValueDbl("V_ext"), "BeaufschlagteFlaeche")

        'Berechnung Zulufttemperatur
        AddDelimiter("Berechnung Zulufttemperatur")
        ' Writes T_Zuluft for the Ausblashoehe step; the DGV call passes three values here, this
        ' one five.
        Dim oHB As New Milazo.RenteRa.CFZulufttemperaturBase(m_dicResults, m_oData)
        oHB.Calculate(m_dicResults.ValueDbl("V_ext"),
                      m_dicResults.ValueDbl("Nennwärmeleistung"),
                      m_dicResults.ValueDbl("MindestAussenluftMenge"),
                      m_dicResults.ValueDbl("T_Aussenluft_Heizen"),
                      m_dicResults.ValueDbl("T_Abluft_Heizen"), "T_Zuluft")

        'Berechnung Ausblashoehe
        AddDelimiter("Berechnung Ausblashoehe")
        Dim oAB As New Milazo.RenteRa.CFAusblashoeheBase(m_dicResults, m_oData)
        oAB.Calculate(m_dicResults.ValueDbl("V_ext"),
                      m_dicResults.ValueDbl("T_Raumluft_Heizen"),
                      m_dicResults.ValueDbl("T_Zuluft"), "Ausblashoehe")

        'Berechnung Lüftungswärmebedarf
        AddDelimiter("Berechnung Lüftungswärmebedarf")
        ' Takes V_ext, MindestAussenluftMenge, T_Raumluft_Heizen, T_Aussenluft_Heizen and
        ' Nennwärmeleistung in that order; its result feeds the final step.
        Dim oLB As New Milazo.RenteRa.TopVentGas.CFLueftungswaermebedarfBase(m_dicResults, m_oData)
        oLB.Calculate(m_dicResults.ValueDbl("V_ext"),
                      m_dicResults.ValueDbl("MindestAussenluftMenge"),
                      m_dicResults.ValueDbl("T_Raumluft_Heizen"),
                      m_dicResults.ValueDbl("T_Aussenluft_Heizen"),
                      m_dicResults.ValueDbl("Nennwärmeleistung"), "Lüftungswärmebedarf")

        'Berechnung Deckung der Transmission
        AddDelimiter("Berechnung Deckung der Transmission")
        Dim oDT As New Milazo.RenteRa.TopVentGas.CFDeckungTransmissionBase(m_dicResults, m_oData)
        oDT.Calculate(m_dicResults.ValueDbl("Nennwärmeleistung"),
                      m_dicResults.ValueDbl("Lüftungswärmebedarf"),
                      "DeckungTransmission")

    End Sub
End Class
End Namespace
