' Supplies the TopVentGas input panel, which UInputUnitBase.Add creates and whose EnableInput,
' SetDefaultValues and ValidateInputValues overrides are reached through the base's SetInputMask,
' SetDefaults and ValidateInput. EnableInput sets the panel up for one unit type: it reads the
' mask strings for that type to switch each field on or off, attaches list providers and limits,
' and sets default selections. The Input property moves field values between the controls and a
' CDictObject under fixed keys. The shared tables at the end hold the masks and the limits by unit
' type.
Imports Milazo.RenteRa.CCommon

Public Class UInputUnitTopVentGas
    Inherits UInputUnitBase
    Implements IInputUnit
    Implements ILanguage

#Region "constructor"
    ''' <summary>
    ''' Seven zeros, the same length as the seven-character enable masks in INPUTMASK_UNITTYPE.
    ''' </summary>
    Public Const DISABLED As String = "0000000"
#End Region

#Region "public constructor"

    Public Sub New()
        MyBase.New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        m_eFamily = EFamilies.TopVentGas
    End Sub
#End Region
    ''' <summary>
    ''' The getter builds a fresh dictionary on each read, so changing it does not change the
    ''' controls. The setter expects every key the getter writes.
    ''' </summary>
    Public Property Input As CDictObject Implements IInputUnit.Input
        Get
            Input = New CDictObject

            Input.Add("MindestAussenluftMenge", CDbl(uMindestAussenluftMenge.edValue1.Value))
            Input.Add("AbfrageMindestAussenluftMenge", uMindestAussenluftMenge.Enable1)
            Input.Add("dp_Zul", CDbl(uZusDruckverlust.edValue1.Value))
            Input.Add("dp_Abl", CDbl(uZusDruckverlustAbluft.edValue1.Value))
            Input.Add("Filter", uFilter.chkValue1.Checked)
            Input.Add("Mischluft", uMischluft.chkValue1.Checked)

            With uDrehzahl
                ' The list entries must be KeyValuePair(Of Integer, String). Any other item type
                ' makes DirectCast throw. The integer key is stored as the EFanSpeed value.
                Dim i_eFanSpeed As EFanSpeed = DirectCast(.Values.SelectedItem, KeyValuePair(Of Integer, String)).Key
                Input.Add("Drehzahl", i_eFanSpeed)
            End With

            With uMontage
                Dim i_eMounting As EMounting = DirectCast(.Values.SelectedItem, KeyValuePair(Of Integer, String)).Key
                Input.Add("Montage", i_eMounting)
            End With

        End Get
        Set(value As CDictObject)
            uMindestAussenluftMenge.edValue1.Value = value.ValueDbl("MindestAussenluftMenge")
            uMindestAussenluftMenge.Enable1 = value.Value("AbfrageMindestAussenluftMenge")
            uZusDruckverlust.edValue1.Value = value.ValueDbl("dp_Zul")
            uZusDruckverlustAbluft.edValue1.Value = value.ValueDbl("dp_Abl")
            uFilter.chkValue1.Checked = value.Value("Filter")
            uMischluft.chkValue1.Checked = value.Value("Mischluft")
            uDrehzahl.Values.SelectedIndex = value.Value("Drehzahl")
            uMontage.Values.SelectedIndex = value.Value("Montage")
        End Set
    End Property
#Region "interface ILanguage"

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Updates all language dependent items.
    ''' </summary>
	''' -----------------------------------------------------------------------------
	Private Sub UpdateLanguage() Implements ILanguage.UpdateLanguage

		' The shared helper walks this panel's Controls, so the labels of every child field are
		' refreshed in one call.
		CHelper.UpdateLanguage(Controls)
	End Sub
#End Region
    ''' <summary>
    ''' Summary of EnableInput.
    ''' </summary>
    Protected Overrides Sub EnableInput(ByVal i_eDevice As CCommon.TDeviceDescription)
        If (i_eDevice.Family <> m_eFamily And i_eDevice.Family <> EFamilies.TopVentGas) Then
        End If

        Dim strHeatEnable As String = ""
        Dim strHeatMust As String = ""
        Dim strCoolEnable As String = ""
        Dim strCoolMust As String = ""
        Dim i As Integer

        ' The first entry that matches both family and unit type wins. If no entry matches, all
        ' four mask strings stay empty.
        For Each EnableMask As CCommon.TInputMask In INPUTMASK_UNITTYPE
            If (EnableMask.Family = i_eDevice.Family And EnableMask.UnitType = i_eDevice.UnitType) Then
                strHeatEnable = EnableMask.MaskHeatEnable
                strHeatMust = EnableMask.MaskHeatMust
                strCoolEnable = EnableMask.MaskCoolEnable
                strCoolMust = EnableMask.MaskCoolMust
                Exit For
            End If
        Next

        ' Each field first has its first value column shown and its second hidden. EnableEdit then
        ' decides per field.
        For Each ctrl As Control In tblCommon.Controls
            If (TypeOf (ctrl) Is IInput) Then
                CType(ctrl, IInput).Show1 = True
                CType(ctrl, IInput).Show2 = False
            End If
        Next

        ' The counter ties each field to one mask position, in this fixed order: position 1 for
        ' uMindestAussenluftMenge, up to position 7 for uMontage. Reordering these calls remaps
        ' the fields. For unit type 0 the heat enable mask is 1100010, so if IsBitEnabled reads
        ' the i-th character, fields 1, 2 and 6 are enabled.
        i = 1
        uMindestAussenluftMenge.EnableEdit(IsBitEnabled(strHeatEnable, i), IsBitEnabled(strHeatMust, i), IsBitEnabled(strCoolEnable, i), IsBitEnabled(strCoolMust, i), False)
        i += 1
        uZusDruckverlust.EnableEdit(IsBitEnabled(strHeatEnable, i), IsBitEnabled(strHeatMust, i), IsBitEnabled(strCoolEnable, i), IsBitEnabled(strCoolMust, i), False)
        i += 1
        uZusDruckverlustAbluft.EnableEdit(IsBitEnabled(strHeatEnable, i), IsBitEnabled(strHeatMust, i), IsBitEnabled(strCoolEnable, i), IsBitEnabled(strCoolMust, i), False)
        i += 1
        uFilter.EnableEdit(IsBitEnabled(strHeatEnable, i), IsBitEnabled(strHeatMust, i), IsBitEnabled(strCoolEnable, i), IsBitEnabled(strCoolMust, i), False)
        i += 1
        uMischluft.EnableEdit(IsBitEnabled(strHeatEnable, i), IsBitEnabled(strHeatMust, i), IsBitEnabled(strCoolEnable, i), IsBitEnabled(strCoolMust, i), False)
        i += 1
        ' uDrehzahl and uMontage take only the heat masks. The cool masks have no effect on them.
        uDrehzahl.EnableEdit(IsBitEnabled(strHeatEnable, i), IsBitEnabled(strHeatMust, i), False)
        i += 1
        uMontage.EnableEdit(IsBitEnabled(strHeatEnable, i), IsBitEnabled(strHeatMust, i), True)
        i += 1

        'Hinzufügen von Listendarstellung 
        If uDrehzahl.Enabled = True Then
            uDrehzahl.GetListAsProperty = AddressOf CCommon.GetFanSpeedList
        End If

        If uMontage.Enabled = True Then
            uMontage.GetListAsProperty = AddressOf CCommon.GetMountingList
        End If

        'Grenzwerte anpassen
        uMindestAussenluftMenge.SetLimits(GetLimits(i_eDevice.UnitType, uMindestAussenluftMenge.Name, LIMITS))
        uZusDruckverlust.SetLimits(GetLimits(i_eDevice.UnitType, uZusDruckverlust.Name, LIMITS))
        uZusDruckverlustAbluft.SetLimits(GetLimits(i_eDevice.UnitType, uZusDruckverlustAbluft.Name, LIMITS))

        'Standard Values
        Select Case CType(i_eDevice.UnitType, ETopVentGasDeviceTypes)
            Case ETopVentGasDeviceTypes.MG
                uDrehzahl.DefaultIndex = 1
                uMontage.DefaultIndex = 1
                ' Both the default properties and the current values are set, so the panel shows
                ' the defaults at once, not only after a reset.
                uFilter.Def1 = True
                uMischluft.Def1 = False
                uDrehzahl.Values.SelectedIndex = 1
                uMontage.Values.SelectedIndex = 1
                uFilter.chkValue1.Checked = True
                uMischluft.chkValue1.Checked = False

            ' Same as MG, except that the filter is off by default.
            Case ETopVentGasDeviceTypes.DGV, _
                ETopVentGasDeviceTypes.NGV, _
                ETopVentGasDeviceTypes.GV
                uDrehzahl.DefaultIndex = 1
                uMontage.DefaultIndex = 1
                uFilter.Def1 = False
                uMischluft.Def1 = False
                uDrehzahl.Values.SelectedIndex = 1
                uMontage.Values.SelectedIndex = 1
                uFilter.chkValue1.Checked = False
                uMischluft.chkValue1.Checked = False

        End Select
    End Sub

    ''' <summary>
    ''' Summary of SetDefaultValues.
    ''' </summary>
    Protected Overrides Function SetDefaultValues() As Boolean
        ' The plain And, unlike AndAlso, still calls SetDefault on every field after one fails.
        ' The result is True only if all succeed, and also True when the table holds no IInput
        ' field.
        Dim bInputError As Boolean = True

        For Each ctrl As Control In tblCommon.Controls
            If (TypeOf (ctrl) Is IInput) Then
                bInputError = bInputError And CType(ctrl, IInput).SetDefault()
            End If
        Next

        Return bInputError
    End Function

    ''' <summary>
    ''' Summary of ValidateInputValues.
    ''' </summary>
    Protected Overrides Function ValidateInputValues() As Boolean
        ' As in SetDefaultValues, the plain And makes every field run ValidateInput, even after
        ' one has already failed.
        Dim bInputError As Boolean = True

        For Each ctrl As Control In tblCommon.Controls
            If (TypeOf (ctrl) Is IInput) Then
                bInputError = bInputError And CType(ctrl, IInput).ValidateInput()
            End If
        Next

        Return bInputError
    End Function

    ''' <summary>
    ''' Each row holds energy, air handling, family, unit type, then the heat enable, heat must,
    ''' cool enable and cool mask strings. Unit types 1 and 2 have identical masks. The heat must
    ''' strings have eight characters, while EnableInput reads positions 1 to 7.
    ''' </summary>
    Public Shared INPUTMASK_UNITTYPE() As CCommon.TInputMask = _
    New CCommon.TInputMask() _
   { _
   New CCommon.TInputMask(CCommon.EEnergy.GasFired, CCommon.EAirHandling.SupplyAirUnits, CCommon.EFamilies.TopVentGas, 0, "1100010", "10000000", "0000000", "0000000"), _
   New CCommon.TInputMask(CCommon.EEnergy.GasFired, CCommon.EAirHandling.RecirculationUnits, CCommon.EFamilies.TopVentGas, 1, "0101010", "00000000", "0000000", "0000000"), _
   New CCommon.TInputMask(CCommon.EEnergy.GasFired, CCommon.EAirHandling.RecirculationUnits, CCommon.EFamilies.TopVentGas, 2, "0101010", "00000000", "0000000", "0000000"), _
   New CCommon.TInputMask(CCommon.EEnergy.GasFired, CCommon.EAirHandling.RecirculationUnits, CCommon.EFamilies.TopVentGas, 3, "0000011", "00000000", "0000000", "0000000")}


    '-----------------------------------------------------------------------------------------------------------------
    ' Limits
    '-----------------------------------------------------------------------------------------------------------------

    Private Shared LIMITS() As UInputUnitBase.TInputLimits = _
    New UInputUnitBase.TInputLimits() _
   { _
    New UInputUnitBase.TInputLimits(0, "uMindestAussenluftMenge", New Double() {0.0#, 1000.0#, 0.0#, 0.0#, 0.0#, 0.0#}), _
    New UInputUnitBase.TInputLimits(0, "uZusDruckverlust", New Double() {0.0#, 100.0#, 0.0#, 0.0#, 0.0#, 0.0#}), _
    New UInputUnitBase.TInputLimits(0, "uZusDruckverlustAbluft", New Double() {0.0#, 100.0#, 0.0#, 0.0#, 0.0#, 0.0#}), _
    New UInputUnitBase.TInputLimits(1, "uMindestAussenluftMenge", New Double() {0.0#, 1000.0#, 0.0#, 0.0#, 0.0#, 0.0#}), _
    New UInputUnitBase.TInputLimits(1, "uZusDruckverlust", New Double() {0.0#, 100.0#, 0.0#, 0.0#, 0.0#, 0.0#}), _
    New UInputUnitBase.TInputLimits(1, "uZusDruckverlustAbluft", New Double() {0.0#, 100.0#, 0.0#, 0.0#, 0.0#, 0.0#}), _
    New UInputUnitBase.TInputLimits(2, "uMindestAussenluftMenge", New Double() {0.0#, 1000.0#, 0.0#, 0.0#, 0.0#, 0.0#}), _
    New UInputUnitBase.TInputLimits(2, "uZusDruckverlust", New Double() {0.0#, 100.0#, 0.0#, 0.0#, 0.0#, 0.0#}), _
    New UInputUnitBase.TInputLimits(2, "uZusDruckverlustAbluft", New Double() {0.0#, 100.0#, 0.0#, 0.0#, 0.0#, 0.0#}), _
    New UInputUnitBase.TInputLimits(3, "uMindestAussenluftMenge", New Double() {0.0#, 1000.0#, 0.0#, 0.0#, 0.0#, 0.0#}), _
    New UInputUnitBase.TInputLimits(3, "uZusDruckverlust", New Double() {0.0#, 100.0#, 0.0#, 0.0#, 0.0#, 0.0#}), _
    New UInputUnitBase.TInputLimits(3, "uZusDruckverlustAbluft", New Double() {0.0#, 100.0#, 0.0#, 0.0#, 0.0#, 0.0#})}
End Class
