' Computes heating results for a TV device of one size and writes every value into the shared
' m_dicResults dictionary, which later stages read back. Calculate runs fixed stages in order:
' input temperatures and medium, generic device data, volume flow, electrical power, sound, a
' heating register lookup in the CFDataTVraw table, and heating performance data. Each stage
' helper is built on the same m_dicResults and m_oData, so it can see what earlier stages stored.
' The size given at construction also builds the CFDataTV instance that is passed to the base
' constructor.
Option Strict On
Option Explicit On
Public Class CFCalculateTVBase
Inherits CFCalculateTopVent
Implements ICalculate


    ''' <summary>
    ''' Holds the size given to the constructor, the same value CFDataTV was built with.
    ''' </summary>
    Protected m_eGeraeteGroesse As CFDataTopVent.ETV_TW_GeraeteGroessen

    ''' <summary>
    ''' Each instance gets its own new CDictObject and CFDataTV, so two calculators never share
    ''' results.
    ''' </summary>
    Public Sub New(ByVal i_eGeraeteGroesse As CFDataTopVent.ETV_TW_GeraeteGroessen)
        MyBase.New(New CDictObject(), New CFDataTV(i_eGeraeteGroesse))

        m_eGeraeteGroesse = i_eGeraeteGroesse

    End Sub


    ''' <summary>
    ''' Index2 on m_oData is set from the Drehzahl input before any data is read. i_oInput must
    ''' supply Drehzahl, Device, T_Raumluft_2, T_VorRuecklauf and Medium_2.
    ''' </summary>
    Public Overridable Overloads Sub Calculate(ByVal i_oInput As CFInput) Implements ICalculate.Calculate

        ' ------------------------------------------------------------------------------
        ' Initialisierungen
        ' ------------------------------------------------------------------------------

        m_oData.Index2 = CInt(i_oInput.Input.Value("Drehzahl"))

        ' The Device input must hold a CCommon.TDeviceDescription, or the CType conversion fails.
        Dim oDN As CCommon.TDeviceDescription = CType(i_oInput.Input.Value("Device"), CCommon.TDeviceDescription)
        Dim eGtp As CCommon.ETopVentDeviceTypes = CType(oDN.UnitType, CCommon.ETopVentDeviceTypes)

        ' Gtyp must be added before the register lookup, which reads it back from m_dicResults to
        ' pick the VR model.
        AddData("Gtyp")
        AddHinweis("")

        ' ------------------------------------------------------------------------------
        ' ZEITPUNKT 0: Input Data
        ' ------------------------------------------------------------------------------

        AddDelimiter("Input Data")
        ' Both temperature inputs are positions in fixed CCommon lists; the selected text is
        ' parsed as an integer, and Integer.Parse throws FormatException if the text is not a
        ' plain number.
        Dim strtempRaum As String = CCommon.GetTRaumList_TV()(CInt(i_oInput.Input("T_Raumluft_2")))
        m_dicResults.Add("T_Raumluft_Heizen", Integer.Parse(strtempRaum))
        strtempRaum = CCommon.GetFlowReturnList_TV()(CInt(i_oInput.Input("T_VorRuecklauf")))
        ' A flow/return entry holds two numbers split at a slash; for example, "70 / 50" yields a
        ' flow of 70 and a return of 50 after trimming. An entry without a slash makes arrtemp(1)
        ' throw IndexOutOfRangeException.
        Dim arrtemp() As String = strtempRaum.Split(New String() {"/"}, StringSplitOptions.None)
        m_dicResults.Add("T_Vorlauf_Heizen", Integer.Parse(arrtemp(0).Trim))
        m_dicResults.Add("T_Ruecklauf_Heizen", Integer.Parse(arrtemp(1).Trim))
        ' Medium is stored as given and is later cast to CCommon.EMedium to choose the antifreeze
        ' percentage.
        m_dicResults.Add("Medium", i_oInput.Input("Medium_2"))
        m_dicResults.Add("Drehzahl", i_oInput.Input("Drehzahl"))

        ' ------------------------------------------------------------------------------
        ' ZEITPUNKT 0.1: Generic Data
        ' ------------------------------------------------------------------------------

        AddDelimiter("Generic Data")
        AddData("V_Nenn")
        ' V_Input must be in m_dicResults before the volume-flow stage, which reads it with
        ' ValueDbl.
        AddData("V_Input")
        AddData("Anschlussleistung")
        AddData("Stromaufnahme")
        AddData("Spannung")
        AddData("Frequenz")
        AddData("Max_Ausblashoehe")
        AddData("Max_Wurfweite_hor")
        AddData("Geraeteabstand_min")
        AddData("Geraeteabstand_max")
        AddData("Wandabstand_min")
        AddData("Wandabstand_max")
        AddData("GesamtSchallleistungspegel")
        AddData("Wasserinhalt_Register")
        AddData("Gewicht")

        ' ------------------------------------------------------------------------------
        ' ZEITPUNKT 1: Berechnung Volumenstrom
        ' ------------------------------------------------------------------------------

        AddDelimiter("Berechnung Volumenstrom")
        Dim oVolumenstrom As New CFVolumenstromBase(m_dicResults, m_oData)
        ' Later stages read Luftvolumenfaktor and Volumenstrom from m_dicResults under these
        ' names, so this stage must run before the electrical, sound and register stages.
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
        ' The lookup compares integers exactly, so CInt rounds the computed Volumenstrom to the
        ' nearest whole number, with halves going to even; for example, 2499.6 becomes 2500. That
        ' value must equal a table air flow for a row to match.
        Dim nT_RaumluftHz As Integer = CInt(m_dicResults("T_Raumluft_Heizen"))
        Dim nVolumenstromHz As Integer = CInt(m_dicResults("Volumenstrom"))
        Dim nVorlaufHz As Integer = CInt(m_dicResults("T_Vorlauf_Heizen"))
        Dim nRuecklaufHz As Integer = CInt(m_dicResults("T_Ruecklauf_Heizen"))
        Dim nAntifreez As Integer

        ' With no Case Else, a medium outside these five leaves nAntifreez at its default of 0,
        ' the same as water.
        Select Case CType(m_dicResults("Medium"), CCommon.EMedium)
            Case CCommon.EMedium.Water
                nAntifreez = 0
            Case CCommon.EMedium.EthyleneGlycol20
                nAntifreez = 20
            Case CCommon.EMedium.EthyleneGlycol25
                nAntifreez = 25
            Case CCommon.EMedium.EthyleneGlycol30
                nAntifreez = 30
            Case CCommon.EMedium.EthyleneGlycol35
                nAntifreez = 35
        End Select

        Dim strVR As String
        ' The device type string selects the VR model that each table row is compared against; any
        ' other Gtyp yields "???".
        Select Case CStr(m_dicResults("Gtyp"))
            Case "TV-2"
                strVR = "VR MINI"
            Case "TV-4"
                strVR = "VR2"
            Case "TV-5"
                strVR = "VR3"
            Case Else
                strVR = "???"
        End Select


        Dim bFound As Boolean = False
        Dim nIndex = -1


        ' dicValuesRaw is read with 12 columns per row, so Length \ 12 is the row count; for
        ' example, 600 cells give rows 0 to 49.
        For nRawIndex As Integer = 0 To CFDataTVraw.dicValuesRaw.Length \ 12 - 1
            Dim RData As New CFDataTVraw.RawData(CFDataTVraw.dicValuesRaw(nRawIndex, 0),
                                                 CFDataTVraw.dicValuesRaw(nRawIndex, 1),
                                                 CFDataTVraw.dicValuesRaw(nRawIndex, 2),
                                                 CFDataTVraw.dicValuesRaw(nRawIndex, 3),
                                                 CFDataTVraw.dicValuesRaw(nRawIndex, 4),
                                                 CFDataTVraw.dicValuesRaw(nRawIndex, 5),
                                                 CFDataTVraw.dicValuesRaw(nRawIndex, 6),
                                                 CFDataTVraw.dicValuesRaw(nRawIndex, 7),
                                                 CFDataTVraw.dicValuesRaw(nRawIndex, 8),
                                                 CFDataTVraw.dicValuesRaw(nRawIndex, 9),
                                                 CFDataTVraw.dicValuesRaw(nRawIndex, 10),
                                                 CFDataTVraw.dicValuesRaw(nRawIndex, 11))
            ' A row matches only when room air temperature, air flow, flow and return
            ' temperatures, antifreeze percentage and VR model all equal the wanted values.
            If RData.nAirTempIn = nT_RaumluftHz Then
                If RData.nAirFlow = nVolumenstromHz Then
                    If RData.nWaterTempIn = nVorlaufHz Then
                        If RData.nWaterTempOut = nRuecklaufHz Then
                            If RData.nAntiFreez = nAntifreez Then
                                If RData.strVR = strVR Then
                                    bFound = True
                                    ' Exit For keeps only the first matching row. The fluid mass
                                    ' flow is multiplied by 1000 to give Wassermenge_Heizen.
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
            End If
        Next

        If Not bFound Then
        End If

        ' ------------------------------------------------------------------------------
        ' Ab ZEITPUNKT 5: Leistungsdaten
        ' ------------------------------------------------------------------------------

        AddDelimiter("Berechnung Leistungsdaten (Heizen)")

        ' Heizleistung reaches m_dicResults only when a row matched; this last stage reads it and
        ' is given the two result names to use.
        Dim oLeistung As New CFLeistungsdatenHeating(m_dicResults, m_oData)
        oLeistung.Calculate(m_dicResults.ValueDbl("Heizleistung"), "InstallierteHeizleistung", "DeckungTransmission_Heizen")


    End Sub
    

End Class
