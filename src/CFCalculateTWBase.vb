' Computes heating results for a TW device of one size, with every value written into the shared
' m_dicResults dictionary that later stages read back. Calculate runs fixed stages in order: input
' temperatures and medium, generic data, volume flow, electrical power, sound, a heating register
' lookup in CFDataTWraw, and heating performance data. Each helper is built on the same
' m_dicResults and m_oData. Unlike the lookup in CFCalculateTVBase, this register lookup does not
' filter by antifreeze percentage.
Option Strict On
Option Explicit On
Public Class CFCalculateTWBase
Inherits CFCalculateTopVent
Implements ICalculate


    ''' <summary>
    ''' Holds the size given to the constructor, the same value CFDataTW was built with.
    ''' </summary>
    Protected m_eGeraeteGroesse As CFDataTopVent.ETV_TW_GeraeteGroessen

    ''' <summary>
    ''' Each instance gets its own new CDictObject and CFDataTW, so calculators never share results.
    ''' </summary>
    Public Sub New(ByVal i_eGeraeteGroesse As CFDataTopVent.ETV_TW_GeraeteGroessen)
        MyBase.New(New CDictObject(), New CFDataTW(i_eGeraeteGroesse))

        m_eGeraeteGroesse = i_eGeraeteGroesse

    End Sub


    ''' <summary>
    ''' Index2 on m_oData is set from Drehzahl before any data is read. i_oInput must supply
    ''' Drehzahl, Device, T_Raumluft_2, T_VorRuecklauf and Medium_2.
    ''' </summary>
    Public Overridable Overloads Sub Calculate(ByVal i_oInput As CFInput) Implements ICalculate.Calculate

        ' ------------------------------------------------------------------------------
        ' Initialisierungen
        ' ------------------------------------------------------------------------------

        m_oData.Index2 = CInt(i_oInput.Input.Value("Drehzahl"))

        ' The Device input must hold a CCommon.TDeviceDescription, or the CType conversion fails.
        Dim oDN As CCommon.TDeviceDescription = CType(i_oInput.Input.Value("Device"), CCommon.TDeviceDescription)
        Dim eGtp As CCommon.ETopVentDeviceTypes = CType(oDN.UnitType, CCommon.ETopVentDeviceTypes)

        ' Gtyp has to be added here because the register lookup reads it back to choose the model
        ' string.
        AddData("Gtyp")
        AddHinweis("")

        ' ------------------------------------------------------------------------------
        ' ZEITPUNKT 0: Input Data
        ' ------------------------------------------------------------------------------

        AddDelimiter("Input Data")
        ' The temperature inputs are positions in the CCommon TW lists; Integer.Parse throws
        ' FormatException if the selected text is not a plain number.
        Dim strtempRaum As String = CCommon.GetTRaumList_TW()(CInt(i_oInput.Input("T_Raumluft_2")))
        m_dicResults.Add("T_Raumluft_Heizen", Integer.Parse(strtempRaum))
        strtempRaum = CCommon.GetFlowReturnList_TW()(CInt(i_oInput.Input("T_VorRuecklauf")))
        ' The flow/return text is split at the slash and both parts are trimmed; for example, "70
        ' / 50" gives 70 and 50. Text without a slash makes arrtemp(1) throw
        ' IndexOutOfRangeException.
        Dim arrtemp() As String = strtempRaum.Split(New String() {"/"}, StringSplitOptions.None)
        m_dicResults.Add("T_Vorlauf_Heizen", Integer.Parse(arrtemp(0).Trim))
        m_dicResults.Add("T_Ruecklauf_Heizen", Integer.Parse(arrtemp(1).Trim))
        ' Medium is stored for reporting only; this method's lookup does not use it.
        m_dicResults.Add("Medium", i_oInput.Input("Medium_2"))
        m_dicResults.Add("Drehzahl", i_oInput.Input("Drehzahl"))

        ' ------------------------------------------------------------------------------
        ' ZEITPUNKT 0.1: Generic Data
        ' ------------------------------------------------------------------------------

        AddDelimiter("Generic Data")
        AddData("V_Nenn")
        ' V_Input must be in m_dicResults before the volume-flow stage reads it with ValueDbl.
        AddData("V_Input")
        AddData("Anschlussleistung")
        AddData("Stromaufnahme")
        AddData("Spannung")
        AddData("Frequenz")
        AddData("Max_Ausblashoehe")
        AddData("Max_Wurfweite_hor")
        AddData("GesamtSchallleistungspegel")
        AddData("Wasserinhalt_Register")
        AddData("Gewicht")

        ' ------------------------------------------------------------------------------
        ' ZEITPUNKT 1: Berechnung Volumenstrom
        ' ------------------------------------------------------------------------------

        AddDelimiter("Berechnung Volumenstrom")
        Dim oVolumenstrom As New CFVolumenstromBase(m_dicResults, m_oData)
        ' Volumenstrom and Luftvolumenfaktor are read back under these names by the later stages,
        ' so this stage runs first.
        oVolumenstrom.Calculate(m_dicResults.ValueDbl("V_Input"), False, "Volumenstrom", "Luftvolumenfaktor")

        ' ------------------------------------------------------------------------------
        ' ZEITPUNKT 2: Berechnung Elektrische Leistung
        ' ------------------------------------------------------------------------------

        AddDelimiter("Berechnung Elektrische Leistung")
        Dim oElLeistung As New CFElektrischeLeistungBase(m_dicResults, m_oData)
        oElLeistung.Calculate(m_dicResults.ValueDbl("Luftvolumenfaktor"), "ElektrischeLeistung")

        ' ------------------------------------------------------------------------------
        ' ZEITPUNKT 3: Berechnung Schalldaten
        ' ------------------------------------------------------------------------------

        AddDelimiter("Berechnung Schalldaten")
        Dim oSchalldaten As New CFSchalldatenBase(m_dicResults, m_oData)
        oSchalldaten.Calculate(m_dicResults.ValueDbl("Luftvolumenfaktor"), "Schalldruckpegel")


        ' ------------------------------------------------------------------------------
        ' ZEITPUNKT 4 ff: Berechnung Register
        ' ------------------------------------------------------------------------------


        AddDelimiter("Berechnung Register (Heizen)")
        Dim nT_RaumluftHz As Integer = CInt(m_dicResults("T_Raumluft_Heizen"))
        ' CInt rounds the computed flow to a whole number, with halves going to even, before the
        ' exact comparison; for example, 1800.5 becomes 1800, and only table rows with exactly
        ' that air flow can match.
        Dim nVolumenstromHz As Integer = CInt(m_dicResults("Volumenstrom"))
        Dim nVorlaufHz As Integer = CInt(m_dicResults("T_Vorlauf_Heizen"))
        Dim nRuecklaufHz As Integer = CInt(m_dicResults("T_Ruecklauf_Heizen"))
        Dim strVR As String
        ' The device type string selects the model name compared against each row; an unlisted
        ' Gtyp yields "???".
        Select Case CStr(m_dicResults("Gtyp"))
            Case "TW-2"
                strVR = "W100"
            Case "TW-3"
                strVR = "W150"
            Case "TW-5"
                strVR = "W200"
            Case Else
                strVR = "???"
        End Select


        Dim bFound As Boolean = False
        Dim nIndex = -1


        ' CFDataTWraw rows are read with 13 columns, so Length \ 13 gives the row count; for
        ' example, 650 cells give rows 0 to 49.
        For nRawIndex As Integer = 0 To CFDataTWraw.dicValuesRaw.Length \ 13 - 1
            Dim RData As New CFDataTWraw.RawData(CFDataTWraw.dicValuesRaw(nRawIndex, 0),
                                                 CFDataTWraw.dicValuesRaw(nRawIndex, 1),
                                                 CFDataTWraw.dicValuesRaw(nRawIndex, 2),
                                                 CFDataTWraw.dicValuesRaw(nRawIndex, 3),
                                                 CFDataTWraw.dicValuesRaw(nRawIndex, 4),
                                                 CFDataTWraw.dicValuesRaw(nRawIndex, 5),
                                                 CFDataTWraw.dicValuesRaw(nRawIndex, 6),
                                                 CFDataTWraw.dicValuesRaw(nRawIndex, 7),
                                                 CFDataTWraw.dicValuesRaw(nRawIndex, 8),
                                                 CFDataTWraw.dicValuesRaw(nRawIndex, 9),
                                                 CFDataTWraw.dicValuesRaw(nRawIndex, 10),
                                                 CFDataTWraw.dicValuesRaw(nRawIndex, 11),
                                                 CFDataTWraw.dicValuesRaw(nRawIndex, 12))
            ' A row matches when room air temperature, air flow, flow temperature, return
            ' temperature and model all match.
            If RData.nAirTempIn = nT_RaumluftHz Then
                If RData.nAirFlow = nVolumenstromHz Then
                    If RData.nWaterTempIn = nVorlaufHz Then
                        If RData.nWaterTempOut = nRuecklaufHz Then
                            If RData.strVR = strVR Then
                                bFound = True
                                ' Exit For keeps the first matching row only. The mass flow is
                                ' scaled by 1000 for Wassermenge_Heizen.
                                Add("Index", RData.nId)
                                Add("Heizleistung", RData.dblCapacity)
                                Add("T_Zuluft", RData.dblAirTempOut)
                                Add("Wassermenge_Heizen", RData.dblFldMassFlow * 1000)
                                Add("Druckverlust_Heizen", RData.dblFldPressureDrop)
                                Exit For
                            End If
                        End If
                    End If
                End If
            End If
        Next

        If Not bFound Then
        End If

        ' ------------------------------------------------------------------------------
        ' Ab ZEITPUNKT 5: Leistungsdaten
        ' ------------------------------------------------------------------------------

        AddDelimiter("Berechnung Leistungsdaten (Heizen)")

        ' Heizleistung is present only if a row matched; this stage reads it along with the two
        ' result names it is passed.
        Dim oLeistung As New CFLeistungsdatenHeating(m_dicResults, m_oData)
        oLeistung.Calculate(m_dicResults.ValueDbl("Heizleistung"), "InstallierteHeizleistung", "DeckungTransmission_Heizen")


    End Sub
    

End Class
