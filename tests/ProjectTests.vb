Imports System.IO

''' <summary>
''' Projects: an input as FMain builds it goes through Save As and Open (CFInOut) unchanged, and the
''' unit panels give back the medium they were given.
''' </summary>
Public Class ProjectTests

    ''' <summary>
    ''' Saves with a project name to a temporary file, loads it into a new CFInOut, checks that the
    ''' name came back and returns the loaded input. The file is deleted in Finally even when an
    ''' assertion fails.
    ''' </summary>
    Private Shared Function RoundTrip(ByVal oInput As CFInput) As CFInput
        Dim strFile As String = Path.GetTempFileName()
        Try
            Dim oOut As New CFInOut() With {.FacInputData = oInput}
            oOut.FacProjectData.ProjektInfo.Name = "Halle 3"
            Assert.True(oOut.Save(strFile))
            Dim oIn As New CFInOut()
            Assert.True(oIn.Load(strFile))
            Assert.Equal("Halle 3", oIn.FacProjectData.ProjektInfo.Name)
            Return oIn.FacInputData
        Finally
            File.Delete(strFile)
        End Try
    End Function

    ''' <summary>
    ''' Three families with one type each; the unit type is passed as Integer so that each family's
    ''' own enum fits one parameter.
    ''' </summary>
    <Theory>
    <InlineData(CCommon.EFamilies.RoofVent, CCommon.ERoofVentDeviceTypes.RHC)>
    <InlineData(CCommon.EFamilies.TopVent, CCommon.ETopVentDeviceTypes.MH)>
    <InlineData(CCommon.EFamilies.TopVentGas, CCommon.ETopVentGasDeviceTypes.GV)>
    Public Sub SaveAndOpen_GiveBackEveryInput(ByVal eFamily As CCommon.EFamilies, ByVal nUnitType As Integer)
        Dim oInput As CFInput = TestInput.Create(TestInput.Device(eFamily, nUnitType))
        ' Non-default media for heating and cooling, so a value lost in the round trip cannot pass
        ' as the Water default that Create sets.
        oInput.Input.SetValue("Medium", CCommon.EMedium.EthyleneGlycol30)
        oInput.Input.SetValue("Medium_Kuehlen", CCommon.EMedium.EthyleneGlycol40)

        Dim oLoaded As CFInput = RoundTrip(oInput)

        ' The keys must come back in the same order, not only as the same set.
        Assert.Equal(oInput.Input.Keys.ToArray(), oLoaded.Input.Keys.ToArray())
        Dim eDevice As CCommon.TDeviceDescription = CType(oInput.Input.Value("Device"), CCommon.TDeviceDescription)
        Dim eLoaded As CCommon.TDeviceDescription = CType(oLoaded.Input.Value("Device"), CCommon.TDeviceDescription)
        Assert.Equal({eDevice.Energy, eDevice.AirHandling, eDevice.Family, eDevice.UnitType, eDevice.Description},
                     {eLoaded.Energy, eLoaded.AirHandling, eLoaded.Family, eLoaded.UnitType, eLoaded.Description})
        ' The first key is left out of this loop; the device description is compared by its fields
        ' above instead.
        For Each strKey As String In oInput.Input.Keys.Skip(1)
            Assert.Equal(oInput.Input.Value(strKey), oLoaded.Input.Value(strKey))
        Next
    End Sub

    <Fact>
    Public Sub UnitPanels_RestoreAGlycolMediumByItsKey()
        For Each eDevice In {TestInput.Device(CCommon.EFamilies.RoofVent, CCommon.ERoofVentDeviceTypes.RP),
                             TestInput.Device(CCommon.EFamilies.TopVent, CCommon.ETopVentDeviceTypes.TP)}
            Using oMask As New UInputUnitBase()
                oMask.Add(eDevice)
                oMask.SetInputMask(eDevice)
                Dim oPanel As IInputUnit = CType(oMask.CurDevice, IInputUnit)
                Dim dicValues As CDictObject = oPanel.Input
                dicValues.Add("Device", eDevice)
                ' The glycol 40 medium of the extra register is set, assigned back through the
                ' Input property and read again; it must survive for both the RoofVent RP and the
                ' TopVent TP panel.
                dicValues.SetValue("ZusRegister", True)
                dicValues.SetValue("ZusRegister_Medium", CCommon.EMedium.EthyleneGlycol40)

                oPanel.Input = dicValues

                Assert.Equal(CCommon.EMedium.EthyleneGlycol40, oPanel.Input.Value("ZusRegister_Medium"))
            End Using
        Next
    End Sub

End Class
