''' <summary>
''' The gas-fired units MG, DGV, NGV and GV through CFCalculate, on the input FMain builds.
''' </summary>
Public Class TopVentGasTests

    ''' <summary>Keys the overview grid and the gas technical sheets read from every result.</summary>
    Private Shared ReadOnly KEYS_READ As String() = {"Gtyp", "Hinweis", "Drehzahl", "Schalldruckpegel", "ElektrischeLeistungsaufnahme",
        "Stromaufnahme", "Spannung", "Spannungsfrequenz", "Gewicht", "MaxWandabstand", "MinWandabstand", "MaxGeräteabstand",
        "MinGeräteabstand", "MaxLaengeAbgasleitung", "MaxLaengeAbgasleitungIsoliert", "Nennwärmebelastung", "Nennwärmeleistung",
        "T_Zuluft", "Ausblashoehe", "Gasverbrauch", "Lüftungswärmebedarf", "DeckungTransmission"}

    ''' <summary>
    ''' Each test gets its own CFInput from TestInput.Create, so a SetValue made in one test never
    ''' reaches another test or another Calculate call.
    ''' </summary>
    Private Shared Function Input(ByVal eType As CCommon.ETopVentGasDeviceTypes) As CFInput
        Return TestInput.Create(TestInput.Device(CCommon.EFamilies.TopVentGas, eType))
    End Function

    ''' <summary>
    ''' Checks every result row for every key in KEYS_READ plus the extras passed for the type. The
    ''' key is the failure message, so a failure names the missing key. An empty result list passes
    ''' without checking anything.
    ''' </summary>
    Private Shared Sub AssertKeysRead(ByVal lstResults As List(Of CFCalculate.TResult), ByVal ParamArray astrMore As String())
        For Each oResult In lstResults
            For Each strKey In KEYS_READ.Concat(astrMore)
                Assert.True(oResult.oResults.ContainsKey(strKey), strKey)
            Next
        Next
    End Sub

    <Fact>
    Public Sub MG_CalculatesEverySize_OnThePanelDefaults()
        ' With no values set, the calculation runs on the defaults TestInput.Create supplies and
        ' returns one row per size.
        Dim lstResults = TestInput.Calculate(Input(CCommon.ETopVentGasDeviceTypes.MG))

        Assert.Equal({"MG-6/30", "MG-6/60", "MG-9/60"}, lstResults.Select(Function(r) r.oResults.ValueStr("Gtyp")).ToArray())
        AssertKeysRead(lstResults, "V_ext", "BeaufschlagteFlaeche")
        ' No outdoor air: the unit heats the extract air (22 °C) with its full output.
        Dim oMG630 = lstResults(0).oResults
        ' Without outdoor air and with no external pressure set, V_ext stays at 6000 m³/h for
        ' MG-6/30.
        Assert.Equal(6000.0, oMG630.ValueDbl("V_ext"))
        ' Worked: 6000 / 3600 = 1.667 m³/s, times 1.2 kg/m³ and 1.01 kJ/(kg·K), gives 2.02 kW/K.
        ' 27.6 kW / 2.02 adds 13.66 K to 22 °C, so T_Zuluft is about 35.66 °C. The 6 is the number
        ' of decimal places compared.
        Assert.Equal(22 + 27.6 / (6000 / 3600.0 * 1.2 * 1.01), oMG630.ValueDbl("T_Zuluft"), 6)
        Assert.Equal(0.0, oMG630.ValueDbl("Lüftungswärmebedarf"), 6)
    End Sub

    <Fact>
    Public Sub MG_MixedAir_HeatsTheOutdoorShare()
        Dim oInput = Input(CCommon.ETopVentGasDeviceTypes.MG)
        ' Setting 30 means 30 % outdoor air, which appears below as the 0.3 and 0.7 shares.
        oInput.Input.SetValue("MindestAussenluftMenge", 30.0)

        Dim oMG630 = TestInput.Calculate(oInput)(0).oResults

        ' Mixed inlet: 0.7 × 22 + 0.3 × −12 = 15.4 − 3.6 = 11.8 °C. Adding the same 13.66 K rise
        ' gives about 25.46 °C.
        Assert.Equal(27.6 / (6000 / 3600.0 * 1.2 * 1.01) + 0.7 * 22 + 0.3 * -12, oMG630.ValueDbl("T_Zuluft"), 6)
        ' The demand uses 20 °C, not the 22 °C of the extract air. Worked: 1.667 × 0.3 × 1.2 ×
        ' 1.01 × 32 ≈ 19.39 kW.
        Dim dblDemand As Double = 6000 / 3600.0 * 0.3 * 1.2 * 1.01 * (20 - -12)
        Assert.Equal(dblDemand, oMG630.ValueDbl("Lüftungswärmebedarf"), 6)
        ' What remains of the output covers transmission: 27.6 − 19.39 ≈ 8.21 kW.
        Assert.Equal(27.6 - dblDemand, oMG630.ValueDbl("DeckungTransmission"), 6)
    End Sub

    <Fact>
    Public Sub DGV_BothSpeeds_AirflowDropsWithTheExternalPressure()
        Dim oInput = Input(CCommon.ETopVentGasDeviceTypes.DGV)
        ' Both speeds give six rows. The three sizes at Speed1 come first (0–2), then the three
        ' sizes at Speed2 (3–5).
        oInput.Input.SetValue("Drehzahl", CCommon.EFanSpeed.Speed1and2)
        oInput.Input.SetValue("dp_Zul", 50.0)

        Dim lstResults = TestInput.Calculate(oInput)

        Assert.Equal(6, lstResults.Count)
        AssertKeysRead(lstResults, "V_ext", "BeaufschlagteFlaeche")
        Dim oSpeed1 = lstResults(0).oResults
        Dim oSpeed2 = lstResults(3).oResults
        Assert.Equal({"DGV-6/30", "DGV-6/30"}, {oSpeed1.ValueStr("Gtyp"), oSpeed2.ValueStr("Gtyp")})
        ' In this case airflow falls by 2 m³/h per pascal: 6000 − 2 × 50 = 5900 m³/h.
        Assert.Equal(6000 - 2 * 50.0, oSpeed2.ValueDbl("V_ext"), 6)
        ' The area scales with the square of the airflow ratio: 537 × (5900/6000)² ≈ 519.25.
        Assert.Equal(537 * (5900 / 6000.0) ^ 2, oSpeed2.ValueDbl("BeaufschlagteFlaeche"), 6)
        Assert.True(oSpeed1.ValueDbl("V_ext") < oSpeed2.ValueDbl("V_ext"))
        ' The lower speed moves less air, so the same heat gives a higher supply temperature.
        Assert.True(oSpeed1.ValueDbl("T_Zuluft") > oSpeed2.ValueDbl("T_Zuluft"))
        ' Recirculation draws no outdoor air: the whole output covers the transmission heat loss.
        Assert.Equal(0.0, oSpeed2.ValueDbl("Lüftungswärmebedarf"))
        ' Compared exactly, with no tolerance: the full nominal output must pass through
        ' unchanged.
        Assert.Equal(oSpeed2.ValueDbl("Nennwärmeleistung"), oSpeed2.ValueDbl("DeckungTransmission"))
    End Sub

    <Fact>
    Public Sub NGV_RunsTheDGVCalculationWithItsOwnTypes()
        Dim lstNGV = TestInput.Calculate(Input(CCommon.ETopVentGasDeviceTypes.NGV))

        ' The type names carry the NGV prefix even though NGV runs the same calculation as DGV.
        Assert.Equal({"NGV-6/30", "NGV-6/60", "NGV-9/60"}, lstNGV.Select(Function(r) r.oResults.ValueStr("Gtyp")).ToArray())
        AssertKeysRead(lstNGV, "V_ext", "BeaufschlagteFlaeche")
    End Sub

    <Fact>
    Public Sub GV_Recirculation_TheOutputCoversTheTransmission()
        Dim lstResults = TestInput.Calculate(Input(CCommon.ETopVentGasDeviceTypes.GV))

        Assert.Equal({"GV-3/30", "GV-5/50"}, lstResults.Select(Function(r) r.oResults.ValueStr("Gtyp")).ToArray())
        ' GV reports nominal figures and a throw in place of the V_ext and BeaufschlagteFlaeche
        ' that the other units report.
        AssertKeysRead(lstResults, "Nennluftleistung", "BeaufschlagteFlaeche_Nom", "Wurfweite")
        Assert.Equal(0.0, lstResults(0).oResults.ValueDbl("Lüftungswärmebedarf"))
        Assert.Equal(lstResults(0).oResults.ValueDbl("Nennwärmeleistung"), lstResults(0).oResults.ValueDbl("DeckungTransmission"))
    End Sub

    <Fact>
    Public Sub GV_MountingChoosesCeilingOrWallFigures()
        ' Two separate inputs, so each result reflects only its own mounting.
        Dim oCeiling = Input(CCommon.ETopVentGasDeviceTypes.GV)
        oCeiling.Input.SetValue("Montage", CCommon.EMounting.Ceiling)
        Dim oWall = Input(CCommon.ETopVentGasDeviceTypes.GV)
        oWall.Input.SetValue("Montage", CCommon.EMounting.Wall)

        Dim oGVCeiling = TestInput.Calculate(oCeiling)(0).oResults
        Dim oGVWall = TestInput.Calculate(oWall)(0).oResults

        Assert.Equal({9.8, 14.6}, {oGVCeiling.ValueDbl("Ausblashoehe"), oGVCeiling.ValueDbl("MaxGeräteabstand")})
        Assert.Equal({5.5, 8.8}, {oGVWall.ValueDbl("Ausblashoehe"), oGVWall.ValueDbl("MaxGeräteabstand")})
        ' Mounting changes the outlet height and the unit spacing, but not the throw.
        Assert.Equal(oGVCeiling.ValueDbl("Wurfweite"), oGVWall.ValueDbl("Wurfweite"))
    End Sub

End Class
