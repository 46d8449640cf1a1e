''' <summary>
''' ProcessVent PV, PVH and PVC through CFCalculate with an input as FMain builds it, and the coil
''' column each variant reads from the borrowed size-9 TopVent tables.
''' </summary>
Public Class ProcessVentTests

    ''' <summary>
    ''' Starts from the default input of the type; bSecondInput overrides ten values, the heating
    ''' medium and the outdoor-air module orientation. Only the result dictionaries are returned.
    ''' </summary>
    Private Shared Function Calculate(ByVal eType As CCommon.EProcessVentDeviceTypes, Optional ByVal bSecondInput As Boolean = False) As List(Of CDictObject)
        Dim oInput As CFInput = TestInput.Create(TestInput.Device(CCommon.EFamilies.ProcessVent, eType))
        If bSecondInput Then
            ' Other temperatures and medium, horizontal outdoor-air module, extra pressure loss.
            For Each t In {({"T_Aussenluft_Heizen", -5.0}), ({"T_Abluft_Heizen", 25.0}), ({"T_Vorlauf_Heizen", 70.0}), ({"T_Ruecklauf_Heizen", 50.0}),
                           ({"T_Aussenluft_Kuehlen", 35.0}), ({"Rh_Aussenluft_Kuehlen", 30.0}), ({"T_Abluft_Kuehlen", 30.0}),
                           ({"T_Vorlauf_Kuehlen", 8.0}), ({"T_Ruecklauf_Kuehlen", 14.0}), ({"dp_Zul", 300.0})}
                ' Each pair is an Object array, so the key and the value are converted back before
                ' SetValue.
                oInput.Input.SetValue(CStr(t(0)), CDbl(t(1)))
            Next
            oInput.Input.SetValue("Medium", CCommon.EMedium.EthyleneGlycol30)
            oInput.Input.SetValue("AussenluftModul", CCommon.EOrientation.Horizontal)
        End If
        Return TestInput.Calculate(oInput).Select(Function(r) r.oResults).ToList()
    End Function

    <Fact>
    Public Sub PV_SupplyAirIsTheAirAfterHeatRecovery()
        Dim lstResults = Calculate(CCommon.EProcessVentDeviceTypes.PV)
        ' PV yields two types, the SV and the HV variant, both ending in -AS under the default
        ' module setting.
        Assert.Equal({"PV-10-SV-AS", "PV-10-HV-AS"}, lstResults.Select(Function(r) r.ValueStr("Gtyp")).ToArray())
        For Each r In lstResults
            Assert.Equal(0.0, r.ValueDbl("Heizleistung"))
            Assert.Equal(r.ValueDbl("T_ZuluftPWT_Heizen"), r.ValueDbl("T_Zuluft"))
            ' With no coil the supply air is the air after heat recovery, which must lie between
            ' the outdoor and extract air temperatures. No water flow is computed, so it is NaN.
            Assert.InRange(r.ValueDbl("T_Zuluft"), r.ValueDbl("T_Aussenluft_Heizen"), r.ValueDbl("T_Abluft_Heizen"))
            Assert.True(Double.IsNaN(r.ValueDbl("Wassermenge_Heizen")))
        Next
    End Sub

    <Fact>
    Public Sub PVH_CoilHeatsTheAirAfterHeatRecovery()
        Dim lstResults = Calculate(CCommon.EProcessVentDeviceTypes.PVH)
        ' Six results: coils A, B and C for SV, then the same three for HV, in the order the coil
        ' test below checks.
        Assert.Equal(6, lstResults.Count)
        Assert.EndsWith("-AS", lstResults(0).ValueStr("Gtyp"))
        For Each r In lstResults
            Assert.True(r.ValueDbl("Heizleistung") > 0)
            Assert.True(r.ValueDbl("T_Zuluft") > r.ValueDbl("T_ZuluftPWT_Heizen"))
            Assert.True(r.ValueDbl("Wassermenge_Heizen") > 0)
            Assert.Equal(0.0, r.ValueDbl("yFH"))
        Next
        ' The horizontal outdoor-air module names the type, the glycol medium reaches the coil.
        Dim rSecond = Calculate(CCommon.EProcessVentDeviceTypes.PVH, True)(0)
        Assert.EndsWith("-AH", rSecond.ValueStr("Gtyp"))
        ' With the default water the value is 0; the glycol 30 medium of the second input gives
        ' 0.3.
        Assert.Equal(0.3, rSecond.ValueDbl("yFH"))
    End Sub

    <Fact>
    Public Sub PVC_CoilHeatsAndCools()
        Dim lstResults = Calculate(CCommon.EProcessVentDeviceTypes.PVC)
        ' Four results: coils C and D for SV, then the same two for HV.
        Assert.Equal(4, lstResults.Count)
        For Each r In lstResults
            Assert.True(r.ValueDbl("Heizleistung") > 0)
            Assert.True(r.ValueDbl("Kuehlleistung_sensibel") > 0)
            Assert.True(r.ValueDbl("T_Zuluft_Kuehlen") < r.ValueDbl("T_ZuluftPWT_Kuehlen"))
            Assert.True(r.ValueDbl("Wassermenge_Kuehlen") > 0)
        Next
    End Sub

    <Fact>
    Public Sub SizeSVAndHV_ShareTheCoil_AndDifferInNominalAirflow()
        Dim lstResults = Calculate(CCommon.EProcessVentDeviceTypes.PVH)
        ' PVH-10A-SV and PVH-10A-HV: same coil column, 10000 against 12000 m³/h.
        Dim rSV = lstResults(0), rHV = lstResults(3)
        ' Index 0 and index 3 are coil A of SV and of HV. They read the same coil column and give
        ' the same supply temperature to six places.
        Assert.Equal(rSV.ValueDbl("kTH"), rHV.ValueDbl("kTH"))
        Assert.Equal(rSV.ValueDbl("T_Zuluft"), rHV.ValueDbl("T_Zuluft"), 6)
        Assert.Equal(10000.0, rSV.ValueDbl("V_Nenn"))
        Assert.Equal(12000.0, rHV.ValueDbl("V_Nenn"))
        ' Heating power follows the nominal airflow: 12000 / 10000 = 1.2.
        Assert.Equal(1.2, rHV.ValueDbl("Heizleistung") / rSV.ValueDbl("Heizleistung"), 6)
    End Sub

    <Fact>
    Public Sub CoilType_SelectsTheSize9TopVentColumn()
        ' Columns 10 / 11 / 12 / 13 are the size-9 coils A / B / C / D at 9000 m³/h.
        Dim kTH = Function(n As Integer) CFRegisterBaseTopVent.dicHeizen.Value("kTH", n)
        ' Both lookups read the size-9 TopVent coil tables, with the column number as the
        ' argument.
        Dim kTK = Function(n As Integer) CFRegisterBaseTopVent.dicKuehlen.Value("kTK", n)

        Dim lstPVH = Calculate(CCommon.EProcessVentDeviceTypes.PVH)
        ' PVH reads columns 10, 11 and 12 for SV and the same three again for HV, so coil A of
        ' each variant matches column 10.
        Assert.Equal({kTH(10), kTH(11), kTH(12), kTH(10), kTH(11), kTH(12)}, lstPVH.Select(Function(r) r.ValueDbl("kTH")).ToArray())

        ' PVC: coils C and D, the same coil for heating and cooling.
        Dim lstPVC = Calculate(CCommon.EProcessVentDeviceTypes.PVC)
        Assert.Equal({kTH(12), kTH(13), kTH(12), kTH(13)}, lstPVC.Select(Function(r) r.ValueDbl("kTH")).ToArray())
        Assert.Equal({kTK(12), kTK(13), kTK(12), kTK(13)}, lstPVC.Select(Function(r) r.ValueDbl("kTK")).ToArray())
        Assert.Equal({"PVC-10C-SV-AS", "PVC-10D-SV-AS", "PVC-10C-HV-AS", "PVC-10D-HV-AS"}, lstPVC.Select(Function(r) r.ValueStr("Gtyp")).ToArray())
        For Each r In lstPVC
            ' For each PVC result, kPK must be set, neither NaN nor zero.
            Assert.False(Double.IsNaN(r.ValueDbl("kPK")) OrElse r.ValueDbl("kPK") = 0)
        Next
    End Sub

End Class
