' Input panel for the TopVent unit family, holding the device options and turning them on per unit
' type. EnableInput finds the unit type's row in INPUTMASK_UNITTYPE and uses the digits at
' positions 1 to 7 to enable, and mark as required, one field each, in a fixed order. It then sets
' each field's limits from LIMITS by unit type and control name, and sets defaults. TP also shows
' the extra register fields, whose enabling the check-box handlers drive. Input packs the current
' values into a CDictObject and puts saved values back; the Show1 flags set by EnableInput decide
' which register keys are written.
Partial Public Class UInputUnitTopVent
    Inherits UInputUnitBase
    Implements IInputUnit, ILanguage

#Region " Variables "

#End Region

#Region " Constants "

    ''' <summary>
    ''' Every row below passes this for both second-group masks, so the second input of each field
    ''' follows an all-'0' mask for every TopVent type.
    ''' </summary>
    Public Const DISABLED As String = "000000000000"
    Public Const dp_ZUL_Max_Optionen As Double = 700
    Public Const dp_FOL_Max_Optionen As Double = 0

    ''' <summary>
    ''' One row per TopVent unit type, matched on family and unit type. The first string is the
    ''' enable mask and the second the must mask for the first input group. EnableInput reads them
    ''' digit by digit in its control order. Example: TP has "01110000000", so positions 2–4
    ''' (uZusDruckverlust, uFilter, uSchalldaempfer) are '1' and position 6 (uNominalVolumenstrom)
    ''' is '0'. TH has "01110100000", which also turns on position 6. The MH types have
    ''' "100000000000" as must mask, so only position 1, uMindestAussenluftMenge, is '1' there.
    ''' </summary>
    Public Shared INPUTMASK_UNITTYPE() As CCommon.TInputMask = { _
            New CCommon.TInputMask(CCommon.EEnergy.Central, CCommon.EAirHandling.SupplyAirUnits, CCommon.EFamilies.TopVent, CCommon.ETopVentDeviceTypes.MH, "11000100000", "100000000000", DISABLED, DISABLED), _
            New CCommon.TInputMask(CCommon.EEnergy.Central, CCommon.EAirHandling.SupplyAirUnits, CCommon.EFamilies.TopVent, CCommon.ETopVentDeviceTypes.MC, "11000100000", "100000000000", DISABLED, DISABLED), _
            New CCommon.TInputMask(CCommon.EEnergy.Central, CCommon.EAirHandling.SupplyAirUnits, CCommon.EFamilies.TopVent, CCommon.ETopVentDeviceTypes.MHC, "11000100000", "100000000000", DISABLED, DISABLED), _
            New CCommon.TInputMask(CCommon.EEnergy.Central, CCommon.EAirHandling.RecirculationUnits, CCommon.EFamilies.TopVent, CCommon.ETopVentDeviceTypes.TH, "01110100000", "000000000000", DISABLED, DISABLED), _
            New CCommon.TInputMask(CCommon.EEnergy.Central, CCommon.EAirHandling.RecirculationUnits, CCommon.EFamilies.TopVent, CCommon.ETopVentDeviceTypes.TC, "01110100000", "000000000000", DISABLED, DISABLED), _
            New CCommon.TInputMask(CCommon.EEnergy.Central, CCommon.EAirHandling.RecirculationUnits, CCommon.EFamilies.TopVent, CCommon.ETopVentDeviceTypes.THC, "01110100000", "000000000000", DISABLED, DISABLED), _
            New CCommon.TInputMask(CCommon.EEnergy.Central, CCommon.EAirHandling.RecirculationUnits, CCommon.EFamilies.TopVent, CCommon.ETopVentDeviceTypes.TP, "01110000000", "000000000000", DISABLED, DISABLED), _
            New CCommon.TInputMask(CCommon.EEnergy.Central, CCommon.EAirHandling.RecirculationUnits, CCommon.EFamilies.TopVent, CCommon.ETopVentDeviceTypes.TV, "000000000000", "000000000000", DISABLED, DISABLED), _
            New CCommon.TInputMask(CCommon.EEnergy.Central, CCommon.EAirHandling.RecirculationUnits, CCommon.EFamilies.TopVent, CCommon.ETopVentDeviceTypes.TW, "000000000000", "000000000000", DISABLED, DISABLED) _
        }

    ''' <summary>
    ''' Entries are looked up by unit type and control Name through GetLimits in EnableInput. Every
    ''' type has the same three controls, and TP adds uTVorlauf and uTRuecklauf, the only type that
    ''' shows them. The volume-flow entries use a string literal for the name, so it must match the
    ''' control's Name as GetLimits compares it.
    ''' </summary>
    Private Shared LIMITS() As UInputUnitBase.TInputLimits = { _
         New UInputUnitBase.TInputLimits(CCommon.ETopVentDeviceTypes.TH, NameOf(uMindestAussenluftMenge), 0, 1000, 0, 0, 0, 0), _
         New UInputUnitBase.TInputLimits(CCommon.ETopVentDeviceTypes.TH, NameOf(uZusDruckverlust), 0, 142, 0, 0, 0, 0), _
         New UInputUnitBase.TInputLimits(CCommon.ETopVentDeviceTypes.TH, "uEffVolumenstrom", 3100, 9000, 5000, 0, 0, 0), _
         New UInputUnitBase.TInputLimits(CCommon.ETopVentDeviceTypes.TC, NameOf(uMindestAussenluftMenge), 0, 1000, 0, 0, 0, 0), _
         New UInputUnitBase.TInputLimits(CCommon.ETopVentDeviceTypes.TC, NameOf(uZusDruckverlust), 0, 670, 0, 0, 0, 0), _
         New UInputUnitBase.TInputLimits(CCommon.ETopVentDeviceTypes.TC, "uEffVolumenstrom", 3100, 9000, 5000, 0, 0, 0), _
         New UInputUnitBase.TInputLimits(CCommon.ETopVentDeviceTypes.THC, NameOf(uMindestAussenluftMenge), 0, 1000, 0, 0, 0, 0), _
         New UInputUnitBase.TInputLimits(CCommon.ETopVentDeviceTypes.THC, NameOf(uZusDruckverlust), 0, 670, 0, 0, 0, 0), _
         New UInputUnitBase.TInputLimits(CCommon.ETopVentDeviceTypes.THC, "uEffVolumenstrom", 3100, 9000, 5000, 0, 0, 0), _
         New UInputUnitBase.TInputLimits(CCommon.ETopVentDeviceTypes.MH, NameOf(uMindestAussenluftMenge), 0, 1000, 0, 0, 0, 0), _
         New UInputUnitBase.TInputLimits(CCommon.ETopVentDeviceTypes.MH, NameOf(uZusDruckverlust), 0, 124, 0, 0, 0, 0), _
         New UInputUnitBase.TInputLimits(CCommon.ETopVentDeviceTypes.MH, "uEffVolumenstrom", 3100, 9000, 5000, 0, 0, 0), _
         New UInputUnitBase.TInputLimits(CCommon.ETopVentDeviceTypes.MC, NameOf(uMindestAussenluftMenge), 0, 1000, 0, 0, 0, 0), _
         New UInputUnitBase.TInputLimits(CCommon.ETopVentDeviceTypes.MC, NameOf(uZusDruckverlust), 0, 656, 0, 0, 0, 0), _
         New UInputUnitBase.TInputLimits(CCommon.ETopVentDeviceTypes.MC, "uEffVolumenstrom", 3100, 9000, 5000, 0, 0, 0), _
         New UInputUnitBase.TInputLimits(CCommon.ETopVentDeviceTypes.MHC, NameOf(uMindestAussenluftMenge), 0, 1000, 0, 0, 0, 0), _
         New UInputUnitBase.TInputLimits(CCommon.ETopVentDeviceTypes.MHC, NameOf(uZusDruckverlust), 0, 656, 0, 0, 0, 0), _
         New UInputUnitBase.TInputLimits(CCommon.ETopVentDeviceTypes.MHC, "uEffVolumenstrom", 3100, 9000, 5000, 0, 0, 0), _
         New UInputUnitBase.TInputLimits(CCommon.ETopVentDeviceTypes.TP, NameOf(uMindestAussenluftMenge), 0, 1000, 0, 0, 0, 0), _
         New UInputUnitBase.TInputLimits(CCommon.ETopVentDeviceTypes.TP, NameOf(uZusDruckverlust), 0, 656, 0, 0, 0, 0), _
         New UInputUnitBase.TInputLimits(CCommon.ETopVentDeviceTypes.TP, "uEffVolumenstrom", 3100, 9000, 5000, 0, 0, 0), _
         New UInputUnitBase.TInputLimits(CCommon.ETopVentDeviceTypes.TP, NameOf(uTVorlauf), 30, 90, 60, 5, 28, 6), _
         New UInputUnitBase.TInputLimits(CCommon.ETopVentDeviceTypes.TP, NameOf(uTRuecklauf), 20, 80, 40, 8, 40, 12), _
         New UInputUnitBase.TInputLimits(CCommon.ETopVentDeviceTypes.TV, NameOf(uMindestAussenluftMenge), 0, 1000, 0, 0, 0, 0), _
         New UInputUnitBase.TInputLimits(CCommon.ETopVentDeviceTypes.TV, NameOf(uZusDruckverlust), 0, 142, 0, 0, 0, 0), _
         New UInputUnitBase.TInputLimits(CCommon.ETopVentDeviceTypes.TV, "uEffVolumenstrom", 3100, 9000, 5000, 0, 0, 0), _
         New UInputUnitBase.TInputLimits(CCommon.ETopVentDeviceTypes.TW, NameOf(uMindestAussenluftMenge), 0, 1000, 0, 0, 0, 0), _
         New UInputUnitBase.TInputLimits(CCommon.ETopVentDeviceTypes.TW, NameOf(uZusDruckverlust), 0, 142, 0, 0, 0, 0), _
         New UInputUnitBase.TInputLimits(CCommon.ETopVentDeviceTypes.TW, "uEffVolumenstrom", 3100, 9000, 5000, 0, 0, 0) _
     }

#End Region

#Region " Constructor "
    ''' <summary>
    ''' m_eFamily must be set here, because EnableInput returns at once for any device whose family
    ''' differs from it.
    ''' </summary>
    Public Sub New()

      ' Dieser Aufruf ist für den Designer erforderlich.
      InitializeComponent()

      ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
      m_eFamily = CCommon.EFamilies.TopVent
    End Sub
#End Region

#Region " Properties "

    ''' <summary>
    ''' The dictionary keys written here are the ones the setter reads, so renaming a key means
    ''' changing both sides.
    ''' </summary>
    Public Property Input As CDictObject Implements IInputUnit.Input
      Get
        Dim oDeviceInfo As New CDictObject

        oDeviceInfo.Add("MindestAussenluftMenge", CDbl(uMindestAussenluftMenge.edValue1.Value))
        oDeviceInfo.Add("AbfrageMindestAussenluftMenge", uMindestAussenluftMenge.Enable1)
        oDeviceInfo.Add("dp_Zul", CDbl(uZusDruckverlust.edValue1.Value))

        oDeviceInfo.Add("Schalldaempfer", uSchalldaempfer.chkValue1.Checked)
        ' Combo items are KeyValuePair(Of Integer, String), and the enum value stored is the
        ' pair's Key, not its list position.
        Dim nKey As Integer = CType(uFilter.Values.SelectedItem, KeyValuePair(Of Integer, String)).Key
        oDeviceInfo.Add("Filter", CType(nKey, CCommon.EFilter))
        nKey = CType(uDrehzahl.Values.SelectedItem, KeyValuePair(Of Integer, String)).Key
        oDeviceInfo.Add("Drehzahl", CType(nKey, CCommon.EFanSpeed))

        oDeviceInfo.Add("VolumenstromNominalBenutzen", uNominalVolumenstrom.chkValue1.Checked)
        If uNominalVolumenstrom.chkValue1.Checked Then
          ' With the nominal flow in use, 0 is stored in place of a user-entered flow.
          oDeviceInfo.Add("EingabeVolumenstrom", 0)
        Else
          oDeviceInfo.Add("EingabeVolumenstrom", CType(uEffVolumenStrom.edValue1.Value, Integer))
        End If

        ' These keys exist only when EnableInput has shown the register options (TP). For other
        ' types the dictionary has no register entries, so readers must not expect them.
        If uZusRegisterEL.Show1 Then
          oDeviceInfo.Add("ZusRegisterEL", uZusRegisterEL.chkValue1.Checked)
        End If
        If uZusRegister.Show1 Then
          oDeviceInfo.Add("ZusRegister", uZusRegister.chkValue1.Checked)
          oDeviceInfo.Add("ZusRegister_T_Vorlauf_Heizen", CDbl(uTVorlauf.edValue1.Value))
          oDeviceInfo.Add("ZusRegister_T_Ruecklauf_Heizen", CDbl(uTRuecklauf.edValue1.Value))
          oDeviceInfo.Add("ZusRegister_T_Vorlauf_Kuehlen", CDbl(uTVorlauf.edValue2.Value))
          oDeviceInfo.Add("ZusRegister_T_Ruecklauf_Kuehlen", CDbl(uTRuecklauf.edValue2.Value))
          oDeviceInfo.Add("ZusRegister_Medium", CType(CType(uMedium.Values.SelectedItem, KeyValuePair(Of Integer, String)).Key, CCommon.EMedium))
        End If
        Return oDeviceInfo
      End Get
      Set(value As CDictObject)
        ' Filter and fan speed are restored as list positions (SelectedIndex), while the getter
        ' stores the item's Key. The medium is restored through SelectedValue.
        uMindestAussenluftMenge.edValue1.Value = value.ValueDbl("MindestAussenluftMenge")
        uMindestAussenluftMenge.Enable1 = value.Value("AbfrageMindestAussenluftMenge")
        uZusDruckverlust.edValue1.Value = value.ValueDbl("dp_Zul")
        uSchalldaempfer.chkValue1.Checked = value.Value("Schalldaempfer")
        uFilter.Values.SelectedIndex = value.Value("Filter")
        uDrehzahl.Values.SelectedIndex = value.Value("Drehzahl")

        uNominalVolumenstrom.chkValue1.Checked = value.Value("VolumenstromNominalBenutzen")
        ' When the nominal flow is used, the effective-flow field keeps its current value,
        ' matching the 0 the getter stores.
        If value.Value("VolumenstromNominalBenutzen") Then

        Else
          uEffVolumenStrom.edValue1.Value = value.ValueInt("EingabeVolumenstrom")
        End If

        ' Register values are read only when the stored device description is "TP". This matches
        ' the getter, which writes them only while those options are shown.
        Dim oDevice As CCommon.TDeviceDescription = value.Value("Device")
        If oDevice.Description = "TP" Then
          uZusRegisterEL.chkValue1.Checked = value.Value("ZusRegisterEL")
          uZusRegister.chkValue1.Checked = value.Value("ZusRegister")
          uTVorlauf.edValue1.Value = value.ValueDbl("ZusRegister_T_Vorlauf_Heizen")
          uTRuecklauf.edValue1.Value = value.ValueDbl("ZusRegister_T_Ruecklauf_Heizen")
          uTVorlauf.edValue2.Value = value.ValueDbl("ZusRegister_T_Vorlauf_Kuehlen")
          uTRuecklauf.edValue2.Value = value.ValueDbl("ZusRegister_T_Ruecklauf_Kuehlen")
          Dim nKey As Integer = value.Value("ZusRegister_Medium")
          uMedium.Values.SelectedValue = nKey
        End If
      End Set
    End Property

#End Region

#Region " Methods "

    ''' <summary>
    ''' Passes the panel's controls to the shared helper, so labels follow the current language.
    ''' </summary>
    Private Sub ILanguage_UpdateLanguage() Implements ILanguage.UpdateLanguage
      RenteRa.CHelper.UpdateLanguage(Me.Controls)
    End Sub

    ''' <summary>
    ''' Devices of another family are ignored, so this panel only reacts to TopVent selections.
    ''' </summary>
    Protected Overrides Sub EnableInput(ByVal i_eDevice As CCommon.TDeviceDescription)
      If i_eDevice.Family <> m_eFamily Then
        Exit Sub
      End If

      ' Sichtbare Felder zum Anzeigen finden und gefundene Werte anzeigen
      Dim sMaskOneControlEnable As String = ""
      ' If no mask row matches, all four masks stay empty and each field gets whatever
      ' IsBitEnabled returns for an empty string.
      Dim sMaskOneControlMust As String = ""
      Dim sMaskTwoControlEnable As String = ""
      Dim sMaskTwoControlMust As String = ""
      For Each oMask As CCommon.TInputMask In INPUTMASK_UNITTYPE
        If oMask.Family = i_eDevice.Family And oMask.UnitType = i_eDevice.UnitType Then
          sMaskOneControlEnable = oMask.MaskHeatEnable
          sMaskOneControlMust = oMask.MaskHeatMust
          sMaskTwoControlEnable = oMask.MaskCoolEnable
          sMaskTwoControlMust = oMask.MaskCoolMust
          Exit For
        End If
      Next
      ' Resets every IInput in tblCommon to show its first input and hide its second before the
      ' masks are applied. The TP-only fields get their final visibility further down.
      For Each oControl As Control In tblCommon.Controls
        If TypeOf (oControl) Is IInput Then
          CType(oControl, IInput).Show1 = True
          CType(oControl, IInput).Show2 = False
        End If
      Next

      ' The position counter ties each control to one mask digit. Inserting or reordering a call
      ' below shifts every later control to a different digit of every row.
      Dim nBitCounter As Integer = 1
      uMindestAussenluftMenge.EnableEdit(CCommon.IsBitEnabled(sMaskOneControlEnable, nBitCounter), CCommon.IsBitEnabled(sMaskOneControlMust, nBitCounter), CCommon.IsBitEnabled(sMaskTwoControlEnable, nBitCounter), CCommon.IsBitEnabled(sMaskTwoControlMust, nBitCounter), False)
      nBitCounter = nBitCounter + 1
      uZusDruckverlust.EnableEdit(CCommon.IsBitEnabled(sMaskOneControlEnable, nBitCounter), CCommon.IsBitEnabled(sMaskOneControlMust, nBitCounter), CCommon.IsBitEnabled(sMaskTwoControlEnable, nBitCounter), CCommon.IsBitEnabled(sMaskTwoControlMust, nBitCounter), False)
      nBitCounter = nBitCounter + 1
      ' Filter and fan speed take only the first-group flags, but each still uses up one position.
      uFilter.EnableEdit(CCommon.IsBitEnabled(sMaskOneControlEnable, nBitCounter), CCommon.IsBitEnabled(sMaskOneControlMust, nBitCounter), False)
      nBitCounter = nBitCounter + 1
      uSchalldaempfer.EnableEdit(CCommon.IsBitEnabled(sMaskOneControlEnable, nBitCounter), CCommon.IsBitEnabled(sMaskOneControlMust, nBitCounter), CCommon.IsBitEnabled(sMaskTwoControlEnable, nBitCounter), CCommon.IsBitEnabled(sMaskTwoControlMust, nBitCounter), False)
      nBitCounter = nBitCounter + 1
      uDrehzahl.EnableEdit(CCommon.IsBitEnabled(sMaskOneControlEnable, nBitCounter), CCommon.IsBitEnabled(sMaskOneControlMust, nBitCounter), False)
      nBitCounter = nBitCounter + 1
      uNominalVolumenstrom.EnableEdit(CCommon.IsBitEnabled(sMaskOneControlEnable, nBitCounter), CCommon.IsBitEnabled(sMaskOneControlMust, nBitCounter), CCommon.IsBitEnabled(sMaskTwoControlEnable, nBitCounter), CCommon.IsBitEnabled(sMaskTwoControlMust, nBitCounter), False)
      nBitCounter = nBitCounter + 1
      uEffVolumenStrom.EnableEdit(CCommon.IsBitEnabled(sMaskOneControlEnable, nBitCounter), CCommon.IsBitEnabled(sMaskOneControlMust, nBitCounter), CCommon.IsBitEnabled(sMaskTwoControlEnable, nBitCounter), CCommon.IsBitEnabled(sMaskTwoControlMust, nBitCounter), False)
      nBitCounter = nBitCounter + 1

      ' The lists are attached only when the mask enabled the control, so disabled combos keep
      ' whatever list they had.
      If uFilter.Enabled Then uFilter.GetListAsProperty = AddressOf CCommon.GetFilterList
      If uDrehzahl.Enabled Then uDrehzahl.GetListAsProperty = AddressOf CCommon.GetFanSpeedList

      ' GetLimits picks the LIMITS entry whose unit type and name match this control.
      uMindestAussenluftMenge.SetLimits(GetLimits(i_eDevice.UnitType, uMindestAussenluftMenge.Name, LIMITS))
      uZusDruckverlust.SetLimits(GetLimits(i_eDevice.UnitType, uZusDruckverlust.Name, LIMITS))

      uSchalldaempfer.Def1 = False
      uSchalldaempfer.chkValue1.Checked = False

      uNominalVolumenstrom.Def1 = True
      uNominalVolumenstrom.chkValue1.Checked = True

      ' The effective flow gets its limits although the nominal check box above starts checked.
      ' The CheckedChanged handler later enables it and calls SetDefault when the box is cleared.
      uEffVolumenStrom.SetLimits(GetLimits(i_eDevice.UnitType, uEffVolumenStrom.Name, LIMITS))

      ' The filter default is index 0 (none) for both groups: the supply air types offer no filter
      ' and their data hold no filter values. Fan speed uses index 1 for both.
      Select Case CType(i_eDevice.UnitType, CCommon.ETopVentDeviceTypes)
        Case CCommon.ETopVentDeviceTypes.TH, CCommon.ETopVentDeviceTypes.TC, CCommon.ETopVentDeviceTypes.THC, CCommon.ETopVentDeviceTypes.TP
          uDrehzahl.DefaultIndex = 1
          uFilter.DefaultIndex = 0

          uDrehzahl.Values.SelectedIndex = 1
          uFilter.Values.SelectedIndex = 0
        Case CCommon.ETopVentDeviceTypes.MH, CCommon.ETopVentDeviceTypes.MC, CCommon.ETopVentDeviceTypes.MHC
          uDrehzahl.Values.SelectedIndex = 1
          uFilter.Values.SelectedIndex = 0

          uDrehzahl.DefaultIndex = 1
          uFilter.DefaultIndex = 0
        ' TV and TW keep their current list selections and default indices.
        Case CCommon.ETopVentDeviceTypes.TV, CCommon.ETopVentDeviceTypes.TW

      End Select

      ' Only TP shows the register fields. The temperatures and medium start disabled until
      ' uZusRegister is checked, which turns them on in its handler.
      Select Case CType(i_eDevice.UnitType, CCommon.ETopVentDeviceTypes)
        Case CCommon.ETopVentDeviceTypes.TP
          uZusRegister.Visible = True
          uZusRegisterEL.Visible = True
          uZusRegister.Show1 = True
          uZusRegisterEL.Show1 = True
          uTVorlauf.Visible = True
          uTRuecklauf.Visible = True
          uMedium.Visible = True

          uMedium.GetListAsProperty = AddressOf CCommon.GetMediumList
          uMedium.DefaultIndex = 0

          uZusRegister.Def1 = False
          uZusRegister.chkValue1.Checked = False
          uZusRegisterEL.Def1 = False
          uZusRegisterEL.chkValue1.Checked = False

          ' Only TP has LIMITS entries for the flow and return temperatures, so these lookups sit
          ' inside the TP branch.
          uTVorlauf.SetLimits(GetLimits(i_eDevice.UnitType, uTVorlauf.Name, LIMITS))
          uTRuecklauf.SetLimits(GetLimits(i_eDevice.UnitType, uTRuecklauf.Name, LIMITS))

          uTVorlauf.EnableEdit(False, False, False, False, False)
          uTRuecklauf.EnableEdit(False, False, False, False, False)
          uMedium.EnableEdit(False, False, False)
        ' Setting Show1 False here is what keeps the getter from writing register keys for non-TP
        ' types.
        Case Else
          uZusRegister.Visible = False
          uZusRegisterEL.Visible = False
          uTVorlauf.Visible = False
          uTRuecklauf.Visible = False
          uMedium.Visible = False

          ' Visibility alone is not enough, because the getter tests Show1, not Visible.
          uZusRegister.Show1 = False
          uZusRegisterEL.Show1 = False

      End Select

    End Sub

    ''' <summary>
    ''' Only visible IInput controls in tblCommon are reset. It returns True if there are none.
    ''' </summary>
    Protected Overrides Function SetDefaultValues() As Boolean
      Dim bReturnValue As Boolean = True
      For Each oControl As Control In tblCommon.Controls
        If oControl.Visible Then
          If TypeOf oControl Is IInput Then
            ' And, unlike AndAlso, evaluates both sides, so every visible control is reset even
            ' after an earlier one returned False.
            bReturnValue = bReturnValue And CType(oControl, IInput).SetDefault()
          End If
        End If
      Next
      Return bReturnValue
    End Function

    ''' <summary>
    ''' Same pass as SetDefaultValues: each visible IInput is validated, and the result is False if
    ''' any one fails.
    ''' </summary>
    Protected Overrides Function ValidateInputValues() As Boolean
      Dim bReturnValue As Boolean = True
      For Each oControl As Control In tblCommon.Controls
        If oControl.Visible Then
          If TypeOf oControl Is IInput Then
            ' And keeps going after a failure, so every visible field runs its own validation.
            bReturnValue = bReturnValue And CType(oControl, IInput).ValidateInput()
          End If
        End If
      Next
      Return bReturnValue
    End Function

#End Region

#Region " Event Handler "

    ''' <summary>
    ''' Checked means the nominal flow is used, so the entered flow is locked.
    ''' </summary>
    Private Sub uNominalVolumenstrom_CheckedChanged(ByVal sender As Object, ByRef e As UInputCheckBox.CheckedChangedEventArgs) Handles uNominalVolumenstrom.CheckedChanged
      If e.bChecked Then
        uEffVolumenStrom.EnableEdit(False, False, False, False, False)
      Else
        ' Clearing the box enables the field as required and reloads its default, so no old value
        ' is kept.
        uEffVolumenStrom.EnableEdit(True, True, False, False, False)
        uEffVolumenStrom.SetDefault()
      End If
    End Sub

    ''' <summary>
    ''' Checking the register enables temperatures and medium as required and reloads their
    ''' defaults.
    ''' </summary>
    Private Sub uZusRegister_CheckedChanged(ByVal sender As Object, ByRef e As UInputCheckBox.CheckedChangedEventArgs) Handles uZusRegister.CheckedChanged
      If e.bChecked Then
        uTVorlauf.EnableEdit(True, True, False, False, False)
        uTVorlauf.SetDefault()
        uTRuecklauf.EnableEdit(True, True, False, False, False)
        uTRuecklauf.SetDefault()
        uMedium.EnableEdit(True, True, False)
        uMedium.SetDefault()

        ' Returns the electric register option to its default, which EnableInput sets to
        ' unchecked. In that case the two options do not stay checked together.
        uZusRegisterEL.SetDefault()

      Else
        uTVorlauf.EnableEdit(False, False, False, False, False)
        uTRuecklauf.EnableEdit(False, False, False, False, False)
        uMedium.EnableEdit(False, False, False)

      End If
    End Sub

    ''' <summary>
    ''' Mirrors the register handler: checking the electric option returns uZusRegister to its
    ''' default, unchecked as set in EnableInput.
    ''' </summary>
    Private Sub uZusRegisterEL_CheckedChanged(ByVal sender As Object, ByRef e As UInputCheckBox.CheckedChangedEventArgs) Handles uZusRegisterEL.CheckedChanged
      If e.bChecked Then
        uZusRegister.SetDefault()
      Else
      End If
    End Sub

#End Region

  End Class
