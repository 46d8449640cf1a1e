''' <summary>
''' RoofVent: every type calculates through CFCalculate on the panel's default input, giving the keys
''' the overview grid and the technical data sheet read; R limits a second airflow to the unit's range;
''' the data tables and the coil coefficient tables select the same size and coil; RP switches its
''' extra register.
''' </summary>
Public Class RoofVentTests

    ''' <summary>Keys every RoofVent sheet (CFOutputTechnicalData) and the overview grid read.</summary>
    Private Shared ReadOnly KEYS_COMMON As String() = {
        "Gtyp", "Hinweis", "V_Nenn", "Volumenstrom", "ElektrischeLeistung", "BeaufschlagteFlaeche",
        "Schalldruck_Aussenluft", "Schalldruck_Abluft", "Schalldruck_Zuluft", "Schalldruck_Fortluft",
        "Anschlussleistung", "Stromaufnahme_max", "Spannung", "Frequenz", "G_Gesamt",
        "Wandabstand_max", "Wandabstand_min", "Geraeteabstand_max", "Geraeteabstand_min",
        "T_Vorlauf_Heizen", "T_Ruecklauf_Heizen", "Heizleistung", "T_Zuluft", "Ausblashoehe",
        "Wassermenge_Heizen", "Druckverlust_Heizen", "RWZ_Heizen_Nom", "RWZ_Heizen",
        "InstallierteHeizleistung", "LueftungsWaermebedarf", "EnergieRueckgewinnung_Heizen", "DeckungTransmission_Heizen"}
    ''' <summary>
    ''' Keys that only the cooling types RC and RHC must also give.
    ''' </summary>
    Private Shared ReadOnly KEYS_COOLING As String() = {
        "T_Vorlauf_Kuehlen", "T_Ruecklauf_Kuehlen", "Kuehlleistung_sensibel", "Kuehlleistung_latent", "Kuehlleistung",
        "T_Zuluft_Kuehlen", "Wassermenge_Kuehlen", "Druckverlust_Kuehlen", "Kondensatmenge", "RWZ_Kuehlen",
        "InstallierteKaelteleistung", "LueftungsKaeltebedarf_sensibel", "EnergieRueckgewinnung_Kuehlen", "DeckungTransmission_Kuehlen"}

    Private Shared Function Input(ByVal eType As CCommon.ERoofVentDeviceTypes) As CFInput
        Return TestInput.Create(TestInput.Device(CCommon.EFamilies.RoofVent, eType))
    End Function

    ''' <summary>Other airflow, colder and hotter outdoor air, both silencers, a supply pressure drop.</summary>
    Private Shared Function SecondInput(ByVal eType As CCommon.ERoofVentDeviceTypes) As CFInput
        Dim oInput As CFInput = Input(eType)
        ' With the nominal airflow switched off, the entered 7000 m³/h is used instead.
        oInput.Input.SetValue("VolumenstromNominalBenutzen", False)
        oInput.Input.SetValue("EingabeVolumenstrom", 7000)
        oInput.Input.SetValue("T_Aussenluft_Heizen", -15.0)
        oInput.Input.SetValue("T_Aussenluft_Kuehlen", 35.0)
        oInput.Input.SetValue("SchalldaempferAussen", True)
        oInput.Input.SetValue("SchalldaempferInnen", True)
        oInput.Input.SetValue("dp_Zul", 150.0)
        Return oInput
    End Function

    ''' <summary>
    ''' Returns the ids of the result's hints, not their texts, so the checks do not depend on the
    ''' language.
    ''' </summary>
    Private Shared Function Hints(ByVal oResult As CFCalculate.TResult) As String()
        Return CType(oResult.oResults.Value("Hinweis"), List(Of CFCalculateResults.CHinweis)).Select(Function(h) h.HinweisId).ToArray()
    End Function

    ''' <summary>
    ''' Checks that the types come out in the given order and that each result holds every given
    ''' key; a failure message names the type and the key it lacks. The results are returned for
    ''' further checks.
    ''' </summary>
    Private Shared Function Calculate(ByVal oInput As CFInput, ByVal arstrGtyp As String(), ByVal arstrKeys As String()) As List(Of CFCalculate.TResult)
        Dim lstResults As List(Of CFCalculate.TResult) = TestInput.Calculate(oInput)
        Assert.Equal(arstrGtyp, lstResults.Select(Function(r) CStr(r.oResults.Value("Gtyp"))).ToArray())
        For Each oResult In lstResults
            For Each strKey In arstrKeys
                Assert.True(oResult.oResults.ContainsKey(strKey), CStr(oResult.oResults.Value("Gtyp")) & " lacks " & strKey)
            Next
        Next
        Return lstResults
    End Function

    <Fact>
    Public Sub R_AddsNoHeat_AndHasNoThrowHeightBelowRoomTemperature()
        ' Sizes 6 and 9, with no coil.
        Dim arstrGtyp As String() = {"R-6---RX", "R-9---RX"}
        For Each oResult In Calculate(Input(CCommon.ERoofVentDeviceTypes.R), arstrGtyp, KEYS_COMMON)
            Assert.Equal(0.0, oResult.oResults.ValueDbl("Heizleistung"))
            ' Without a coil the supply air is the air after heat recovery. Below room temperature
            ' no throw height is computed (NaN), and the HinweisAusblasZuluft hint is given
            ' instead.
            Assert.Equal(oResult.oResults.ValueDbl("T_ZuluftPWT_Heizen"), oResult.oResults.ValueDbl("T_Zuluft"))
            Assert.True(Double.IsNaN(oResult.oResults.ValueDbl("Ausblashoehe")))
            Assert.Contains("HinweisAusblasZuluft", Hints(oResult))
        Next
        ' The same two types must come out under the second input, with all the common keys.
        Dim lstSecond = Calculate(SecondInput(CCommon.ERoofVentDeviceTypes.R), arstrGtyp, KEYS_COMMON)
        ' 7000 m³/h is above the nominal airflow of size 6 only.
        Assert.Contains("HinweisVolumenstromMax", Hints(lstSecond(0)))
        ' Size 6 is held at 5500 m³/h and gets HinweisVolumenstromMax, while size 9 takes the full
        ' 7000.
        Assert.Equal(5500.0, lstSecond(0).oResults.ValueDbl("Volumenstrom"))
        Assert.Equal(7000.0, lstSecond(1).oResults.ValueDbl("Volumenstrom"))
        ' Under the second input, G_Gesamt of size 9 must be 1151 + 110 + 80 = 1341.
        Assert.Equal(1151.0 + 110 + 80, lstSecond(1).oResults.ValueDbl("G_Gesamt"))
    End Sub

    <Fact>
    Public Sub RH_HeatsWithEveryCoil()
        ' Two coils for size 6 and three for size 9, in type order.
        Dim arstrGtyp As String() = {"RH-6B--RX", "RH-6C--RX", "RH-9B--RX", "RH-9C--RX", "RH-9D--RX"}
        ' Types with a coil also report the water content of that coil.
        Dim arstrKeys As String() = KEYS_COMMON.Concat({"Wasserinhalt_Register"}).ToArray()
        Dim lstResults = Calculate(Input(CCommon.ERoofVentDeviceTypes.RH), arstrGtyp, arstrKeys)
        For Each oResult In lstResults
            Assert.True(oResult.oResults.ValueDbl("Heizleistung") > 0)
            ' Each coil must add heat, so the supply air is warmer than after heat recovery.
            Assert.True(oResult.oResults.ValueDbl("T_Zuluft") > oResult.oResults.ValueDbl("T_ZuluftPWT_Heizen"))
            ' The throw height must be finite and lie between 1 and 25.
            Assert.InRange(oResult.oResults.ValueDbl("Ausblashoehe"), 1.0, 25.0)
        Next
        ' A bigger coil of the same size gives more heat.
        Assert.True(lstResults(4).oResults.ValueDbl("Heizleistung") > lstResults(3).oResults.ValueDbl("Heizleistung"))
    End Sub

    <Fact>
    Public Sub RC_HeatsAndCoolsWithOneCoil()
        Dim arstrGtyp As String() = {"RC-6-C-RX", "RC-9-C-RX", "RC-9-D-RX"}
        ' One coil serves both heating and cooling, so there is a single water content key
        ' alongside all heating and cooling keys.
        Dim arstrKeys As String() = KEYS_COMMON.Concat(KEYS_COOLING).Concat({"Wasserinhalt_Register"}).ToArray()
        For Each oResult In Calculate(Input(CCommon.ERoofVentDeviceTypes.RC), arstrGtyp, arstrKeys)
            Assert.True(oResult.oResults.ValueDbl("Heizleistung") > 0)
            ' Cooling must bring the supply air below its temperature after heat recovery.
            Assert.True(oResult.oResults.ValueDbl("Kuehlleistung_sensibel") > 0)
            Assert.True(oResult.oResults.ValueDbl("T_Zuluft_Kuehlen") < oResult.oResults.ValueDbl("T_ZuluftPWT_Kuehlen"))
        Next
    End Sub

    <Fact>
    Public Sub RHC_HeatsAndCoolsWithTwoCoils()
        Dim arstrGtyp As String() = {"RHC-6BC-RX", "RHC-6CC-RX", "RHC-9BC-RX", "RHC-9BD-RX", "RHC-9CC-RX", "RHC-9CD-RX", "RHC-9DC-RX", "RHC-9DD-RX"}
        ' Two coils, so a water content is given for each of them.
        Dim arstrKeys As String() = KEYS_COMMON.Concat(KEYS_COOLING).Concat({"Wasserinhalt_Register_Heizen", "Wasserinhalt_Register_Kuehlen"}).ToArray()
        For Each oResult In Calculate(Input(CCommon.ERoofVentDeviceTypes.RHC), arstrGtyp, arstrKeys)
            Assert.True(oResult.oResults.ValueDbl("Heizleistung") > 0)
            Assert.True(oResult.oResults.ValueDbl("Kuehlleistung_sensibel") > 0)
        Next
    End Sub

    ''' <summary>
    ''' Data table and coil coefficients pick the same size and coil: an RHC heats as the RH with its
    ''' heating coil and cools as the RC with its cooling coil, and its water contents are theirs.
    ''' </summary>
    <Fact>
    Public Sub RegisterSelection_RHC_MatchesRH_AndRC_OfTheSameCoils()
        ' Keyed by size and coil: "RH-6B--RX" has "6B" starting at index 3.
        Dim dicRH = TestInput.Calculate(Input(CCommon.ERoofVentDeviceTypes.RH)).ToDictionary(Function(r) CStr(r.oResults.Value("Gtyp")).Substring(3, 2), Function(r) r.oResults)
        ' For RC the size and the coil sit apart: "RC-9-D-RX" gives "9" at index 3 and "D" at
        ' index 5, so the key is "9D".
        Dim dicRC = TestInput.Calculate(Input(CCommon.ERoofVentDeviceTypes.RC)).ToDictionary(Function(r) CStr(r.oResults.Value("Gtyp")).Substring(3, 1) & CStr(r.oResults.Value("Gtyp")).Substring(5, 1), Function(r) r.oResults)
        For Each oResult In TestInput.Calculate(Input(CCommon.ERoofVentDeviceTypes.RHC))
            Dim strGtyp As String = CStr(oResult.oResults.Value("Gtyp"))
            Dim oRH = dicRH(strGtyp.Substring(4, 2))
            ' "RHC-9BD-RX" gives "9B" from index 4 for the RH, and "9" plus the "D" at index 6 for
            ' the RC, so it must heat as RH-9B and cool as RC-9D.
            Dim oRC = dicRC(strGtyp.Substring(4, 1) & strGtyp.Substring(6, 1))
            ' Powers must agree to nine places, water contents exactly.
            Assert.Equal(oRH.ValueDbl("Heizleistung"), oResult.oResults.ValueDbl("Heizleistung"), 9)
            Assert.Equal(oRH.ValueDbl("Wasserinhalt_Register"), oResult.oResults.ValueDbl("Wasserinhalt_Register_Heizen"))
            Assert.Equal(oRC.ValueDbl("Kuehlleistung"), oResult.oResults.ValueDbl("Kuehlleistung"), 9)
            Assert.Equal(oRC.ValueDbl("Wasserinhalt_Register"), oResult.oResults.ValueDbl("Wasserinhalt_Register_Kuehlen"))
        Next
        ' A combination without a column throws instead of reading another unit's data.
        Dim oData As New CFDataRH(CFDataRoofVent.EGeraeteGroessen.GROESSE_6, CFDataRoofVent.ERueckwaermzahl.GROESSE_RX, CFDataRoofVent.ERegisterTyp.TYP_D)
        ' Size 6 has no coil D among the RH types, so reading Gtyp for that combination must
        ' throw.
        Assert.ThrowsAny(Of Exception)(Function() oData.Value("Gtyp"))
    End Sub

    <Fact>
    Public Sub RP_WaterAndElectricExtraRegister()
        Dim arstrKeys As String() = KEYS_COMMON
        Dim lstPlain = Calculate(Input(CCommon.ERoofVentDeviceTypes.RP), {"RP-6-K", "RP-9-K", "RP-9-M"}, arstrKeys)
        ' Or evaluates both flags; neither the water register nor the electric register is on by
        ' default.
        Assert.All(lstPlain, Sub(r) Assert.False(CBool(r.oResults.Value("ZusRegister_Wasser")) Or CBool(r.oResults.Value("ZusRegister_EL"))))

        Dim oWater As CFInput = Input(CCommon.ERoofVentDeviceTypes.RP)
        ' With the water register on and a flow and return of 60 °C and 40 °C, the types gain an A
        ' and report a water heating power and a water flow.
        oWater.Input.SetValue("ZusRegister", True)
        oWater.Input.SetValue("ZusRegister_T_Vorlauf_Heizen", 60.0)
        oWater.Input.SetValue("ZusRegister_T_Ruecklauf_Heizen", 40.0)
        For Each oResult In Calculate(oWater, {"RP-6AK", "RP-9AK"}, arstrKeys.Concat({"Wasserinhalt_Register_Heizen"}).ToArray())
            Assert.True(CBool(oResult.oResults.Value("ZusRegister_Wasser")))
            Assert.True(oResult.oResults.ValueDbl("Heizleistung_Wasser") > 0)
            Assert.True(oResult.oResults.ValueDbl("Wassermenge_Heizen") > 0)
        Next

        Dim oElectric As CFInput = Input(CCommon.ERoofVentDeviceTypes.RP)
        ' The input key is ZusRegisterEL while the result flag is ZusRegister_EL; size 9 gives two
        ' electric variants, R and S.
        oElectric.Input.SetValue("ZusRegisterEL", True)
        For Each oResult In Calculate(oElectric, {"RP-6SK", "RP-9RK", "RP-9SK"}, arstrKeys.Concat({"Anschlussleistung_Elektroregister"}).ToArray())
            Assert.True(CBool(oResult.oResults.Value("ZusRegister_EL")))
            ' Each electric type must report a positive heating power from its register.
            Assert.True(oResult.oResults.ValueDbl("Heizleistung_EL") > 0)
        Next
    End Sub

End Class
