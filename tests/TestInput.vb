' TestInput builds the unit panels, and WinForms controls under Mono crash when test classes build
' them on parallel threads: the test classes run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Builds the calculation input the way FMain.GetInputValues does after "Standardwerte": the common
''' fields at the defaults of CFInputLimits, the first entry of each list, and the unit panel's own
''' Input.
''' </summary>
Public Module TestInput

    Public Function Device(ByVal eFamily As CCommon.EFamilies, ByVal nUnitType As Integer) As CCommon.TDeviceDescription
        Return CCommon.DEVICES.First(Function(d) d.Family = eFamily AndAlso d.UnitType = nUnitType)
    End Function

    Public Function Create(ByVal eDevice As CCommon.TDeviceDescription) As CFInput
        Dim oInput As New CFInput(eDevice)
        For Each t In {({"T_Aussenluft", "TAussen"}), ({"Rh_Aussenluft", "RFAussen"}), ({"T_Raumluft", "TRaum"}),
                       ({"Rh_Raumluft", "RFInnen"}), ({"T_Abluft", "TAbluft"}), ({"T_Vorlauf", "TVorlauf"}), ({"T_Ruecklauf", "TRuecklauf"})}
            Dim ardblLimits As Double() = CFInputLimits.GetLimits(eDevice, t(1))
            oInput.Input.Add(t(0) & "_Heizen", ardblLimits(2))
            oInput.Input.Add(t(0) & "_Kuehlen", ardblLimits(5))
        Next
        oInput.Input.Add("Medium", CCommon.EMedium.Water)
        oInput.Input.Add("Medium_Kuehlen", CCommon.EMedium.Water)
        oInput.Input.Add("T_Raumluft_2", CCommon.GetTRaumList_TV().Keys.First())
        oInput.Input.Add("T_VorRuecklauf", CCommon.GetFlowReturnList_TV().Keys.First())
        oInput.Input.Add("Medium_2", CType(CCommon.GetMediumList_TV().Keys.First(), CCommon.EMedium))

        Using oMask As New UInputUnitBase()
            oMask.Add(eDevice)
            oMask.SetInputMask(eDevice)
            oMask.SetDefaults()
            Dim dicUnit As CDictObject = CType(oMask.CurDevice, IInputUnit).Input
            For Each strKey As String In dicUnit.Keys
                oInput.Input.Add(strKey, dicUnit.Value(strKey))
            Next
        End Using
        Return oInput
    End Function

    ''' <summary>Runs CFCalculate as FMain's Calculate button does.</summary>
    Public Function Calculate(ByVal oInput As CFInput) As List(Of CFCalculate.TResult)
        Dim oCalculate As New CFCalculate(oInput)
        oCalculate.Calculate()
        Return oCalculate.GetResults()
    End Function

End Module
