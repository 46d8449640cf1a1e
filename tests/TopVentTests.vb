''' <summary>
''' TopVent: each type calculates through CFCalculate as FMain drives it, and the branches of the
''' TopVent calculation (speed rows, mixed air against recirculation, filter and silencer, the raw
''' tables of TV and TW).
''' </summary>
Public Class TopVentTests

    Private Shared Function Input(ByVal eType As CCommon.ETopVentDeviceTypes) As CFInput
        Return TestInput.Create(TestInput.Device(CCommon.EFamilies.TopVent, eType))
    End Function

    ''' <summary>
    ''' Only these five types have their cooling capacity checked.
    ''' </summary>
    Private Shared Function Cools(ByVal eType As CCommon.ETopVentDeviceTypes) As Boolean
        Return {CCommon.ETopVentDeviceTypes.TC, CCommon.ETopVentDeviceTypes.THC, CCommon.ETopVentDeviceTypes.MC,
                CCommon.ETopVentDeviceTypes.MHC, CCommon.ETopVentDeviceTypes.TP}.Contains(eType)
    End Function

    ''' <summary>
    ''' Each case gives the expected number of rows and the name of the first row. TV's 9 rows are
    ''' three sizes at each of three speeds.
    ''' </summary>
    <Theory>
    <InlineData(CCommon.ETopVentDeviceTypes.TH, 6, "TH-6A")>
    <InlineData(CCommon.ETopVentDeviceTypes.TC, 3, "TC-6-C")>
    <InlineData(CCommon.ETopVentDeviceTypes.THC, 9, "THC-6AC")>
    <InlineData(CCommon.ETopVentDeviceTypes.MH, 6, "MH-6A")>
    <InlineData(CCommon.ETopVentDeviceTypes.MC, 3, "MC-6-C")>
    <InlineData(CCommon.ETopVentDeviceTypes.MHC, 9, "MHC-6AC")>
    <InlineData(CCommon.ETopVentDeviceTypes.TV, 9, "TV-2")>
    <InlineData(CCommon.ETopVentDeviceTypes.TW, 9, "TW-2")>
    <InlineData(CCommon.ETopVentDeviceTypes.TP, 3, "TP-6-K")>
    Public Sub EveryType_CalculatesOnThePanelDefaults(ByVal eType As CCommon.ETopVentDeviceTypes, ByVal nResults As Integer, ByVal strFirst As String)
        Dim lstResults = TestInput.Calculate(Input(eType))

        Assert.Equal(nResults, lstResults.Count)
        Assert.Equal(strFirst, lstResults(0).oResults.Value("Gtyp"))
        For Each tResult In lstResults
            ' Heating capacity must be positive on every row, including the cooling types TC, MC
            ' and TP.
            Assert.True(tResult.oResults.ValueDbl("Heizleistung") > 0)
            Assert.True(tResult.oResults.ValueDbl("InstallierteHeizleistung") > 0)
            If Cools(eType) Then Assert.True(tResult.oResults.ValueDbl("Kuehlleistung") > 0)
        Next
    End Sub

    <Fact>
    Public Sub SpeedRows_TVRunsAllThreeSpeeds_TheOthersTheChosenOne()
        Dim oInput = Input(CCommon.ETopVentDeviceTypes.TV)
        Dim lstResults = TestInput.Calculate(oInput)

        ' Rows of three sizes for Speed1, Speed2, Speed3; TV-2 runs at 1100, 1650, 2100 m³/h.
        Assert.Equal({CCommon.EFanSpeed.Speed1, CCommon.EFanSpeed.Speed2, CCommon.EFanSpeed.Speed3},
                     {0, 3, 6}.Select(Function(n) CType(lstResults(n).oResults.Value("Drehzahl"), CCommon.EFanSpeed)).ToArray())
        ' Indices 0, 3 and 6 are the first size of each speed block. The airflow rises with speed,
        ' and heating capacity follows it.
        Assert.Equal({1100.0, 1650.0, 2100.0}, {0, 3, 6}.Select(Function(n) lstResults(n).oResults.ValueDbl("Volumenstrom")).ToArray())
        Assert.True(lstResults(6).oResults.ValueDbl("Heizleistung") > lstResults(0).oResults.ValueDbl("Heizleistung"))
        ' The input still reads Speed1 afterwards, so the loop over speeds does not write back to
        ' the input.
        Assert.Equal(CCommon.EFanSpeed.Speed1, oInput.Input.Value("Drehzahl"))

        ' The panel keeps the other types at Speed2: one row, all at Speed2.
        Dim lstTHC = TestInput.Calculate(Input(CCommon.ETopVentDeviceTypes.THC))
        ' Assert.All fails on the first row that differs from Speed2.
        Assert.All(lstTHC, Sub(t) Assert.Equal(CCommon.EFanSpeed.Speed2, t.oResults.Value("Drehzahl")))
    End Sub

    <Fact>
    Public Sub MixedAir_TakesOutdoorAirIn_RecirculationDoesNot()
        ' The loop fills one dictionary per type from its first row. Case Else takes MHC, the only
        ' type left.
        Dim dicTH As CDictObject = Nothing, dicMH As CDictObject = Nothing, dicTHC As CDictObject = Nothing, dicMHC As CDictObject = Nothing
        For Each eType In {CCommon.ETopVentDeviceTypes.TH, CCommon.ETopVentDeviceTypes.MH, CCommon.ETopVentDeviceTypes.THC, CCommon.ETopVentDeviceTypes.MHC}
            Dim oInput = Input(eType)
            oInput.Input.SetValue("MindestAussenluftMenge", 30.0)
            Dim dicFirst As CDictObject = TestInput.Calculate(oInput)(0).oResults
            Select Case eType
                Case CCommon.ETopVentDeviceTypes.TH : dicTH = dicFirst
                Case CCommon.ETopVentDeviceTypes.MH : dicMH = dicFirst
                Case CCommon.ETopVentDeviceTypes.THC : dicTHC = dicFirst
                Case Else : dicMHC = dicFirst
            End Select
        Next

        Assert.False(CBool(dicTH.Value("MischluftBerechnung")))
        ' For recirculation the key is absent, not zero, so a ValueDbl check would not tell the
        ' two cases apart.
        Assert.False(dicTH.ContainsKey("LueftungsWaermebedarf"))
        Assert.True(CBool(dicMH.Value("MischluftBerechnung")))
        Assert.True(dicMH.ValueDbl("LueftungsWaermebedarf") > 0)
        ' Same coil (6A): cold outdoor air lowers the coil inlet, so MH heats more.
        Assert.True(dicMH.ValueDbl("T_In_Register_Heizen") < dicTH.ValueDbl("T_In_Register_Heizen"))
        Assert.True(dicMH.ValueDbl("Heizleistung") > dicTH.ValueDbl("Heizleistung"))
        ' Two coils: warm outdoor air raises the cooling coil inlet of MHC only.
        Assert.Equal(dicTHC.ValueDbl("T_Abluft_Kuehlen"), dicTHC.ValueDbl("T_In_Register_Kuehlen"))
        Assert.True(dicMHC.ValueDbl("T_In_Register_Kuehlen") > dicTHC.ValueDbl("T_In_Register_Kuehlen"))
        Assert.True(dicMHC.ContainsKey("LueftungsKaeltebedarf_sensibel"))
    End Sub

    <Fact>
    Public Sub FilterAndSilencer_AsThePanelOffersThem()
        ' Supply air types: the panel offers no filter, and none is read from their data.
        For Each eType In {CCommon.ETopVentDeviceTypes.MH, CCommon.ETopVentDeviceTypes.MC, CCommon.ETopVentDeviceTypes.MHC}
            Dim oInput = Input(eType)
            Assert.Equal(CCommon.EFilter.None, oInput.Input.Value("Filter"))
            ' Every row of these types reports a filter pressure drop of 0.
            Assert.All(TestInput.Calculate(oInput), Sub(t) Assert.Equal(0.0, t.oResults.ValueDbl("dp_Filter")))
        Next

        ' TP reads them: filter and silencer add their weights and pressure drops.
        Dim dicPlain As CDictObject = TestInput.Calculate(Input(CCommon.ETopVentDeviceTypes.TP))(0).oResults
        Dim oTP = Input(CCommon.ETopVentDeviceTypes.TP)
        oTP.Input.SetValue("Filter", CCommon.EFilter.Filter) : oTP.Input.SetValue("Schalldaempfer", True)
        Dim dicOptions As CDictObject = TestInput.Calculate(oTP)(0).oResults
        ' Both options add weight, and the electric power rises with the added pressure drop.
        Assert.True(dicOptions.ValueDbl("G_Gesamt") > dicPlain.ValueDbl("G_Gesamt"))
        Assert.True(dicOptions.ValueDbl("ElektrischeLeistung") > dicPlain.ValueDbl("ElektrischeLeistung"))
    End Sub

    <Fact>
    Public Sub TheMedium_ReachesTheCoolingCoil()
        Dim dicWater As CDictObject = TestInput.Calculate(Input(CCommon.ETopVentDeviceTypes.TC))(0).oResults
        Dim oInput = Input(CCommon.ETopVentDeviceTypes.TC)
        oInput.Input.SetValue("Medium", CCommon.EMedium.EthyleneGlycol30)
        Dim dicGlycol As CDictObject = TestInput.Calculate(oInput)(0).oResults

        ' yFK carries the glycol fraction: 0 for water, 0.3 for 30 % ethylene glycol.
        Assert.Equal(0.0, dicWater.ValueDbl("yFK"))
        Assert.Equal(0.3, dicGlycol.ValueDbl("yFK"))
        Assert.True(dicGlycol.ValueDbl("Kuehlleistung") < dicWater.ValueDbl("Kuehlleistung"))
    End Sub

    <Fact>
    Public Sub TV_EachGlycolStepOfThePanel_LowersTheCapacity()
        Dim lstCapacities As New List(Of Double)
        ' The test relies on the keys coming in order of rising glycol content, because each step
        ' is compared with the one before it.
        For Each eMedium As CCommon.EMedium In CCommon.GetMediumList_TV().Keys
            Dim oInput = Input(CCommon.ETopVentDeviceTypes.TV)
            oInput.Input.SetValue("Medium_2", eMedium)
            lstCapacities.Add(TestInput.Calculate(oInput)(0).oResults.ValueDbl("Heizleistung"))
        Next

        ' Water, 25, 30 and 35 % glycol.
        Assert.Equal(4, lstCapacities.Count)
        For n As Integer = 1 To 3
            ' The decrease must be strict at each of the three steps.
            Assert.True(lstCapacities(n) < lstCapacities(n - 1), "step " & n)
        Next
    End Sub

    <Fact>
    Public Sub RawTables_RowsAreConsistent_AndAMissLeavesNoCapacity()
        For Each eType In {CCommon.ETopVentDeviceTypes.TV, CCommon.ETopVentDeviceTypes.TW}
            Dim oInput = Input(eType)
            oInput.Input.SetValue("T_VorRuecklauf", 32) ' 90/80
            For Each tResult In TestInput.Calculate(oInput)
                With tResult.oResults
                    Dim dblQ As Double = .ValueDbl("Heizleistung")
                    ' Q = airflow * rho * c * dT_air = water flow * c_w * dT_water
                    Assert.Equal(dblQ, .ValueDbl("Volumenstrom") / 3600 * 1.2 * 1.01 * (.ValueDbl("T_Zuluft") - .ValueDbl("T_Raumluft_Heizen")), 6)
                    ' Water side: Wassermenge / 3600 × 4.19 kJ/(kg·K) × the 10 K spread between 90
                    ' and 80 °C.
                    Assert.Equal(dblQ, .ValueDbl("Wassermenge_Heizen") / 3600 * 4.19 * 10, 6)
                    ' The supply air cannot reach the 80 °C return temperature.
                    Assert.True(.ValueDbl("T_Zuluft") < 80)
                End With
            Next
        Next

        ' A medium TV does not offer (20 % glycol) finds no row: no capacity, nothing installed.
        Dim oMiss = Input(CCommon.ETopVentDeviceTypes.TV)
        ' 20 % glycol is not among the TV keys, so the raw-table lookup finds no row.
        oMiss.Input.SetValue("Medium_2", CCommon.EMedium.EthyleneGlycol20)
        For Each tResult In TestInput.Calculate(oMiss)
            ' The rows are still returned, but the heating capacity key is missing and the
            ' installed capacity is 0.
            Assert.False(tResult.oResults.ContainsKey("Heizleistung"))
            Assert.Equal(0.0, tResult.oResults.ValueDbl("InstallierteHeizleistung"))
        Next
    End Sub

End Class
