' Provides the RoofVent input panel: it turns a selected device description into enabled, limited
' and defaulted input controls, and converts their contents to and from a CDictObject keyed by
' German field names. EnableInput runs first for a device: it reads the per-unit-type character
' masks in INPUTMASK_UNITTYPE and the ranges in LIMITS, and uses Show1 to decide whether the
' additional register inputs take part. The Input getter and setter then read or write the
' controls. The CheckedChanged handlers enable or disable dependent inputs as checkboxes change,
' and SetDefaultValues and ValidateInputValues sweep every visible input in tblCommon.
Option Explicit On
Option Strict On

Public Class UInputUnitRoofVent
    Implements IInputUnit, ILanguage

#Region "Declarations"

    ''' <summary>
    ''' Used as the cooling masks for every unit type below, so the cooling arguments EnableInput
    ''' passes to EnableEdit come from this string for all RoofVent units.
    ''' </summary>
    Public Const DISABLED As String = "000000000000"

    ''' <summary>
    ''' Upper supply-side pressure loss value, used as the second number of the uZusDruckverlust row
    ''' for unit type 0 only; unit types 1 to 4 carry their own literals there.
    ''' </summary>
    Public Const dp_ZUL_Max_Optionen As Double = 500.0
    ''' <summary>
    ''' Upper extract-side pressure loss value, shared by the uZusDruckverlustAbluft row of every
    ''' unit type 0 to 4.
    ''' </summary>
    Public Const dp_FOL_Max_Optionen As Double = 450.0

    ''' <summary>
    ''' One mask row per unit type 0 to 4, all for the RoofVent family. EnableInput reads these
    ''' strings one character per input in a fixed order. Types 0 to 3 are identical; type 4 differs
    ''' from them only in the sixth character of its first mask string ("11111000" against
    ''' "11111100").
    ''' </summary>
    Public Shared INPUTMASK_UNITTYPE() As CCommon.TInputMask = { _
            New CCommon.TInputMask(CCommon.EEnergy.Central, _
                                  CCommon.EAirHandling.SupplyAndExtractingAirHandlingUnits, _
                                  CCommon.EFamilies.RoofVent, _
                                  0, _
                                  "11111100", _
                                  "00000000", _
                                  DISABLED, DISABLED), _
            New CCommon.TInputMask(CCommon.EEnergy.Central, _
                                  CCommon.EAirHandling.SupplyAndExtractingAirHandlingUnits, _
                                  CCommon.EFamilies.RoofVent, _
                                  1, _
                                  "11111100", _
                                  "00000000", _
                                  DISABLED, DISABLED), _
            New CCommon.TInputMask(CCommon.EEnergy.Central, _
                                  CCommon.EAirHandling.SupplyAndExtractingAirHandlingUnits, _
                                  CCommon.EFamilies.RoofVent, _
                                  2, _
                                  "11111100", _
                                  "00000000", _
                                  DISABLED, DISABLED), _
            New CCommon.TInputMask(CCommon.EEnergy.Central, _
                                  CCommon.EAirHandling.SupplyAndExtractingAirHandlingUnits, _
                                  CCommon.EFamilies.RoofVent, _
                                  3, _
                                  "11111100", _
                                  "00000000", _
                                  DISABLED, DISABLED), _
            New CCommon.TInputMask(CCommon.EEnergy.Central, _
                                  CCommon.EAirHandling.SupplyAndExtractingAirHandlingUnits, _
                                  CCommon.EFamilies.RoofVent, _
                                  4, _
                                  "11111000", _
                                  "00000000", _
                                  DISABLED, DISABLED)}

    ''' <summary>
    ''' Each row pairs a unit type with a control's Name, which is exactly what EnableInput passes
    ''' to GetLimits, so renaming a control in the designer needs the matching string changed here.
    ''' Example: for unit type 2, uZusDruckverlust gets 390 as its second number while
    ''' uZusDruckverlustAbluft gets 450 through dp_FOL_Max_Optionen. Rows for uTVorlauf and
    ''' uTRuecklauf exist only for unit type 4, and EnableInput requests them only in the RP branch.
    ''' </summary>
    Private Shared LIMITS() As TInputLimits = {
            New TInputLimits(0, "uZusDruckverlust", {0, dp_ZUL_Max_Optionen, 0, 0, 0, 0}), _
            New TInputLimits(0, "uZusDruckverlustAbluft", {0, dp_FOL_Max_Optionen, 0, 0, 0, 0}), _
            New TInputLimits(0, "uEffVolumenstrom", {3100.0, 8000.0, 5000.0, 0, 0, 0}), _
            New TInputLimits(1, "uZusDruckverlust", {0, 470.0, 0, 0, 0, 0}), _
            New TInputLimits(1, "uZusDruckverlustAbluft", {0, dp_FOL_Max_Optionen, 0, 0, 0, 0}), _
            New TInputLimits(1, "uEffVolumenstrom", {3100.0, 8000.0, 5000.0, 0, 0, 0}), _
            New TInputLimits(2, "uZusDruckverlust", {0, 390.0, 0, 0, 0, 0}), _
            New TInputLimits(2, "uZusDruckverlustAbluft", {0, dp_FOL_Max_Optionen, 0, 0, 0, 0}), _
            New TInputLimits(2, "uEffVolumenstrom", {3100.0, 8000.0, 5000.0, 0, 0, 0}), _
            New TInputLimits(3, "uZusDruckverlust", {0, 360.0, 0, 0, 0, 0}), _
            New TInputLimits(3, "uZusDruckverlustAbluft", {0, dp_FOL_Max_Optionen, 0, 0, 0, 0}), _
            New TInputLimits(3, "uEffVolumenstrom", {3100.0, 8000.0, 5000.0, 0, 0, 0}), _
            New TInputLimits(4, "uZusDruckverlust", {0, 470.0, 0, 0, 0, 0}), _
            New TInputLimits(4, "uZusDruckverlustAbluft", {0, dp_FOL_Max_Optionen, 0, 0, 0, 0}), _
            New TInputLimits(4, "uEffVolumenstrom", {3100.0, 8000.0, 5000.0, 0, 0, 0}), _
            New TInputLimits(4, "uTVorlauf", {30.0, 90.0, 60.0, 5.0, 28.0, 6.0}), _
            New TInputLimits(4, "uTRuecklauf", {20.0, 80.0, 40.0, 8.0, 40.0, 12.0})}

#End Region

    Public Sub New()

        ' Das System unterstützt den Designer
        InitializeComponent()

        ' Set after InitializeComponent, so the designer controls already exist; it matches the
        ' family of every INPUTMASK_UNITTYPE entry.
        m_eFamily = CCommon.EFamilies.RoofVent
    End Sub

#Region "Properties"

    Public Property Input() As CDictObject Implements IInputUnit.Input
        '(*ModelId
        '(!    Class Property Input(): CDictObject
        '(!        "dp_Zul"                    (0 - 500 Pa)
        '(!        "dp_Abl"                    (0 - 450 Pa)
        '(!        "SchalldaempferAussen"      (Boolean)
        '(!        "SchalldaempferInnen"       (Boolean)
        '(!        "Vereisungsschutz"          (Boolean)
        '(!        "VolumenstromNominalBenutzen" (Boolean)
        '(!        "EingabeVolumenstrom"       (3100 - 8000)
        '(!        "ZusRegisterEL"             (Boolean)
        '(!        "ZusRegister"               (Boolean)
        '(!        "ZusRegister_Medium"        (Integer as enum EMedium)
        '(!        "ZusRegister_T_Vorlauf_Heizen" (Double)
        '(!        "ZusRegister_T_Ruecklauf_Heizen" (Double)
        '(!        "ZusRegister_T_Vorlauf_Kuehlen" (Double)
        '(!        "ZusRegister_T_Ruecklauf_Kuehlen" (Double)
        '(!    End Property
        '(!
        Get
            ' A new dictionary is built on every read, so callers get a snapshot and later control
            ' edits do not change it.
            Dim oDictValues As New CDictObject

            oDictValues.Add("dp_Zul", CDbl(uZusDruckverlust.edValue1.Value))
            oDictValues.Add("dp_Abl", CDbl(uZusDruckverlustAbluft.edValue1.Value))
            oDictValues.Add("SchalldaempferAussen", uSchalldaempferAussen.chkValue1.Checked)
            oDictValues.Add("SchalldaempferInnen", uSchalldaempferInnen.chkValue1.Checked)
            oDictValues.Add("Vereisungsschutz", uVereisungsschutz.chkValue1.Checked)
            oDictValues.Add("VolumenstromNominalBenutzen", uNominalVolumenstrom.chkValue1.Checked)
            ' When the nominal flow box is checked, 0 is stored instead of the edit value, so a
            ' consumer sees 0 rather than whatever uEffVolumenStrom last held.
            If uNominalVolumenstrom.chkValue1.Checked Then
                oDictValues.Add("EingabeVolumenstrom", 0)
            Else
                oDictValues.Add("EingabeVolumenstrom", CInt(uEffVolumenStrom.edValue1.Value))
            End If

            ' Show1 is set by EnableInput, so the register keys are present only for the unit
            ' types it switched on (the RP branch); for the others these keys are simply absent
            ' from the dictionary.
            If uZusRegisterEL.Show1 Then oDictValues.Add("ZusRegisterEL", uZusRegisterEL.chkValue1.Checked)

            If uZusRegister.Show1 Then
                oDictValues.Add("ZusRegister", uZusRegister.chkValue1.Checked)
                ' The heating values come from the first edit of each temperature input and the
                ' cooling values from the second.
                oDictValues.Add("ZusRegister_T_Vorlauf_Heizen", CDbl(uTVorlauf.edValue1.Value))
                oDictValues.Add("ZusRegister_T_Ruecklauf_Heizen", CDbl(uTRuecklauf.edValue1.Value))
                oDictValues.Add("ZusRegister_T_Vorlauf_Kuehlen", CDbl(uTVorlauf.edValue2.Value))
                oDictValues.Add("ZusRegister_T_Ruecklauf_Kuehlen", CDbl(uTRuecklauf.edValue2.Value))
                ' SelectedItem is cast to KeyValuePair(Of Integer, String), so the medium list
                ' supplied by CCommon.GetMediumList must hold items of that type; the integer key
                ' is stored as EMedium.
                oDictValues.Add("ZusRegister_Medium", CType(CType(uMedium.Values.SelectedItem, KeyValuePair(Of Integer, String)).Key, CCommon.EMedium))
            End If

            Return oDictValues
        End Get

        Set(oDictValues As CDictObject)
            ' Checkbox states are assigned before the values they govern. The CheckedChanged
            ' handlers below call SetDefault on dependent inputs, so if assigning Checked raises
            ' them, this order keeps the loaded values from being replaced by defaults.
            uZusDruckverlust.edValue1.Value = oDictValues.ValueDbl("dp_Zul")
            uZusDruckverlustAbluft.edValue1.Value = oDictValues.ValueDbl("dp_Abl")
            uSchalldaempferAussen.chkValue1.Checked = CBool(oDictValues.Value("SchalldaempferAussen"))
            uSchalldaempferInnen.chkValue1.Checked = CBool(oDictValues.Value("SchalldaempferInnen"))
            uVereisungsschutz.chkValue1.Checked = CBool(oDictValues.Value("Vereisungsschutz"))
            uNominalVolumenstrom.chkValue1.Checked = CBool(oDictValues.Value("VolumenstromNominalBenutzen"))

            ' The empty Then branch is deliberate: with nominal flow the stored
            ' EingabeVolumenstrom is 0 (see the getter), so the edit field is left as it is rather
            ' than loaded with 0.
            If CBool(oDictValues.Value("VolumenstromNominalBenutzen")) Then
            Else
                uEffVolumenStrom.edValue1.Value = oDictValues.ValueInt("EingabeVolumenstrom")
            End If

            ' The getter never writes "Device", so any dictionary given to this setter must
            ' already carry a TDeviceDescription under that key. Only the "RP" description loads
            ' the register keys, matching the keys the getter adds in the RP case.
            Dim td As CCommon.TDeviceDescription = CType(oDictValues.Value("Device"), CCommon.TDeviceDescription)
            If td.Description = "RP" Then

                uZusRegisterEL.chkValue1.Checked = CBool(oDictValues.Value("ZusRegisterEL"))
                uZusRegister.chkValue1.Checked = CBool(oDictValues.Value("ZusRegister"))
                uTVorlauf.edValue1.Value = oDictValues.ValueDbl("ZusRegister_T_Vorlauf_Heizen")
                uTRuecklauf.edValue1.Value = oDictValues.ValueDbl("ZusRegister_T_Ruecklauf_Heizen")
                uTVorlauf.edValue2.Value = oDictValues.ValueDbl("ZusRegister_T_Vorlauf_Kuehlen")
                uTRuecklauf.edValue2.Value = oDictValues.ValueDbl("ZusRegister_T_Ruecklauf_Kuehlen")
                ' The getter stores the item's Key, so the item is found by its key.
                Dim nMedium As Integer = CInt(oDictValues.Value("ZusRegister_Medium"))
                uMedium.Values.SelectedValue = nMedium
            End If
        End Set
        '*)
    End Property

    Private Sub ILanguage_UpdateLanguage() Implements ILanguage.UpdateLanguage
        ' Passes the whole Controls collection, so every child control on this panel gets its
        ' texts refreshed in one call.
        CHelper.UpdateLanguage(Controls)
    End Sub


#End Region

    Protected Overrides Sub EnableInput(ByVal i_eDevice As CCommon.TDeviceDescription)

        '************************************************************************
        ' set default and limit values from INPUTMASK_UNITTYPE and selected unit
        '************************************************************************

        '(* Init
        '(!        dp_Zul 0 - 500 Pa
        '(!        dp_Abl 0 - 450 Pa

        Dim DisableHeat = ""
        ' These stay empty if no INPUTMASK_UNITTYPE row matches the device's family and unit type;
        ' they are then passed to IsBitEnabled as empty strings.
        Dim MustHeat = ""
        Dim DisableCool = ""
        Dim MustCool = ""

        For Each it As CCommon.TInputMask In INPUTMASK_UNITTYPE
            ' The first matching row wins because of Exit For; the table holds one row per unit
            ' type, so the order of the rows does not matter today.
            If it.Family = i_eDevice.Family And it.UnitType = i_eDevice.UnitType Then
                ' 0 = disable input
                ' 1 = must have value
                DisableHeat = it.MaskHeatEnable         'disable heating input
                MustHeat = it.MaskHeatMust      'must have heating input
                DisableCool = it.MaskCoolEnable          'disable cooling input
                MustCool = it.MaskCoolMust         'must have cooling input
                Exit For
            End If
        Next

        ' Every IInput in tblCommon starts with its first value shown and its second hidden. The
        ' Select Case below switches Show1 off again for the register checkboxes on non-RP units.
        For Each ctrl As Control In tblCommon.Controls
            If TypeOf ctrl Is IInput Then
                CType(ctrl, IInput).Show1 = True
                CType(ctrl, IInput).Show2 = False
            End If
        Next

        ' Each input uses the same character position in all four masks, and the counter rises by
        ' one after every control. Inserting or reordering a control here shifts every later
        ' control onto a different mask character, so the mask strings would need to change with
        ' it.
        Dim nInputNote As Integer = 1
        uZusDruckverlust.EnableEdit(CCommon.IsBitEnabled(DisableHeat, nInputNote), _
                                   CCommon.IsBitEnabled(MustHeat, nInputNote), _
                                   CCommon.IsBitEnabled(DisableCool, nInputNote), _
                                   CCommon.IsBitEnabled(MustCool, nInputNote), _
                                   False)   'dp_Zul
        nInputNote += 1

        uZusDruckverlustAbluft.EnableEdit(CCommon.IsBitEnabled(DisableHeat, nInputNote), _
                                   CCommon.IsBitEnabled(MustHeat, nInputNote), _
                                   CCommon.IsBitEnabled(DisableCool, nInputNote), _
                                   CCommon.IsBitEnabled(MustCool, nInputNote), _
                                   False)   'dp_Abl
        nInputNote += 1

        uSchalldaempferAussen.EnableEdit(CCommon.IsBitEnabled(DisableHeat, nInputNote), _
                                    CCommon.IsBitEnabled(MustHeat, nInputNote), _
                                    CCommon.IsBitEnabled(DisableCool, nInputNote), _
                                    CCommon.IsBitEnabled(MustCool, nInputNote), _
                                    False)
        nInputNote += 1

        uSchalldaempferInnen.EnableEdit(CCommon.IsBitEnabled(DisableHeat, nInputNote), _
                                CCommon.IsBitEnabled(MustHeat, nInputNote), _
                                CCommon.IsBitEnabled(DisableCool, nInputNote), _
                                CCommon.IsBitEnabled(MustCool, nInputNote), _
                                False)
        nInputNote += 1

        uVereisungsschutz.EnableEdit(CCommon.IsBitEnabled(DisableHeat, nInputNote), _
                                CCommon.IsBitEnabled(MustHeat, nInputNote), _
                                CCommon.IsBitEnabled(DisableCool, nInputNote), _
                                CCommon.IsBitEnabled(MustCool, nInputNote), _
                                False)
        nInputNote += 1

        uNominalVolumenstrom.EnableEdit(CCommon.IsBitEnabled(DisableHeat, nInputNote), _
                                CCommon.IsBitEnabled(MustHeat, nInputNote), _
                                CCommon.IsBitEnabled(DisableCool, nInputNote), _
                                CCommon.IsBitEnabled(MustCool, nInputNote), _
                                False)
        nInputNote += 1

        uEffVolumenStrom.EnableEdit(CCommon.IsBitEnabled(DisableHeat, nInputNote), _
                                CCommon.IsBitEnabled(MustHeat, nInputNote), _
                                CCommon.IsBitEnabled(DisableCool, nInputNote), _
                                CCommon.IsBitEnabled(MustCool, nInputNote), _
                                False)
        nInputNote += 1

        ' Limits are set after EnableEdit, and both are looked up by the device's unit type, so
        ' the same control can have a different range for each unit type.
        uZusDruckverlust.SetLimits(GetLimits(i_eDevice.UnitType, uZusDruckverlust.Name, LIMITS))
        uZusDruckverlustAbluft.SetLimits(GetLimits(i_eDevice.UnitType, uZusDruckverlustAbluft.Name, LIMITS))
        ' Def1 and the checked state are set together, so right after EnableInput each checkbox
        ' already equals its default. Nominal flow starts checked, which is why the getter returns
        ' EingabeVolumenstrom = 0 until the user unchecks it.
        uSchalldaempferAussen.Def1 = False
        uSchalldaempferAussen.chkValue1.Checked = False
        uSchalldaempferInnen.Def1 = False
        uSchalldaempferInnen.chkValue1.Checked = False
        uVereisungsschutz.Def1 = False
        uVereisungsschutz.chkValue1.Checked = False
        uNominalVolumenstrom.Def1 = True
        uNominalVolumenstrom.chkValue1.Checked = True
        uEffVolumenStrom.SetLimits(GetLimits(i_eDevice.UnitType, uEffVolumenStrom.Name, LIMITS))

        ' Only R, RH, RC, RHC and RP are handled. Any other unit type leaves the register controls
        ' as the loop above left them, visible state untouched and Show1 True, so the getter would
        ' still write the register keys for it.
        Select Case CType(i_eDevice.UnitType, CCommon.ERoofVentDeviceTypes)
            Case CCommon.ERoofVentDeviceTypes.R, _
                 CCommon.ERoofVentDeviceTypes.RH, _
                 CCommon.ERoofVentDeviceTypes.RC, _
                 CCommon.ERoofVentDeviceTypes.RHC
                ' Hiding the controls also removes them from SetDefaultValues and
                ' ValidateInputValues, which skip invisible controls. Clearing Show1 removes their
                ' keys from the Input getter.
                uZusRegister.Visible = False
                uZusRegisterEL.Visible = False
                uTVorlauf.Visible = False
                uTRuecklauf.Visible = False
                uMedium.Visible = False

                uZusRegister.Show1 = False
                uZusRegisterEL.Show1 = False

            Case CCommon.ERoofVentDeviceTypes.RP
                uZusRegister.Visible = True
                uZusRegisterEL.Visible = True
                uZusRegister.Show1 = True
                uZusRegisterEL.Show1 = True
                uTVorlauf.Visible = True
                uTRuecklauf.Visible = True
                uMedium.Visible = True

                ' The medium list is supplied as a delegate to CCommon.GetMediumList, and index 0
                ' becomes its default selection.
                uMedium.GetListAsProperty = AddressOf CCommon.GetMediumList
                uMedium.DefaultIndex = 0

                uZusRegister.Def1 = False
                uZusRegister.chkValue1.Checked = False
                uZusRegisterEL.Def1 = False
                uZusRegisterEL.chkValue1.Checked = False
                uTVorlauf.SetLimits(GetLimits(i_eDevice.UnitType, uTVorlauf.Name, LIMITS))
                uTRuecklauf.SetLimits(GetLimits(i_eDevice.UnitType, uTRuecklauf.Name, LIMITS))

                ' The temperatures and medium start disabled because the register box starts
                ' unchecked; uZusRegister_CheckedChanged enables them once it is checked.
                uTVorlauf.EnableEdit(False, False, False, False, False)
                uTRuecklauf.EnableEdit(False, False, False, False, False)
                uMedium.EnableEdit(False, False, False)

        End Select
    End Sub

    Private Sub uNominalVolumenstrom_CheckedChanged(sender As Object, ByRef e As UInputCheckBox.CheckedChangedEventArgs) Handles uNominalVolumenstrom.CheckedChanged
        ' Checked means the nominal flow is used, so the manual flow edit is locked. Unchecking
        ' unlocks it and resets it to its default, so a value left over from earlier is not kept
        ' silently.
        If e.bChecked Then
            uEffVolumenStrom.EnableEdit(False, False, False, False, False)
        Else
            uEffVolumenStrom.EnableEdit(True, True, False, False, False)
            uEffVolumenStrom.SetDefault()
        End If
    End Sub

    Private Sub uZusRegister_CheckedChanged(sender As Object, ByRef e As UInputCheckBox.CheckedChangedEventArgs) Handles uZusRegister.CheckedChanged
        ' Checking the register unlocks the temperatures and the medium and resets them to
        ' defaults. It also resets uZusRegisterEL, whose default EnableInput sets to False via
        ' Def1, so the two register checkboxes act as alternatives.
        If e.bChecked Then
            uTVorlauf.EnableEdit(True, True, False, False, False)
            uTVorlauf.SetDefault()
            uTRuecklauf.EnableEdit(True, True, False, False, False)
            uTRuecklauf.SetDefault()
            uMedium.EnableEdit(True, True, False)
            uMedium.SetDefault()

            uZusRegisterEL.SetDefault()
        Else
            ' Unchecking only locks the dependent inputs. Their values stay in the controls, and
            ' the getter still reports them while uZusRegister.Show1 is True.
            uTVorlauf.EnableEdit(False, False, False, False, False)
            uTRuecklauf.EnableEdit(False, False, False, False, False)
            uMedium.EnableEdit(False, False, False)
        End If
    End Sub

    Private Sub uZusRegisterEL_CheckedChanged(sender As Object, ByRef e As UInputCheckBox.CheckedChangedEventArgs) Handles uZusRegisterEL.CheckedChanged
        ' The mirror of uZusRegister_CheckedChanged: checking the electric register resets
        ' uZusRegister to its default. The empty Else means unchecking changes nothing else.
        If e.bChecked Then
            uZusRegister.SetDefault()
        Else
        End If
    End Sub

    Protected Overrides Function SetDefaultValues() As Boolean
        ' Starts True and uses the non-short-circuit And, so SetDefault runs on every visible
        ' IInput even after one returns False. The result is True only if all of them succeeded.
        SetDefaultValues = True
        For Each ctrl As Control In tblCommon.Controls
            If ctrl.Visible Then
                If TypeOf ctrl Is IInput Then
                    SetDefaultValues = SetDefaultValues And CType(ctrl, IInput).SetDefault
                End If
            End If
        Next
    End Function

    Protected Overrides Function ValidateInputValues() As Boolean
        ' The same sweep as SetDefaultValues: And does not short-circuit, so ValidateInput is
        ' called on every visible IInput. One failing control makes the result False without
        ' skipping the checks on the rest.
        ValidateInputValues = True
        For Each ctrl As Control In tblCommon.Controls
            If ctrl.Visible Then
                If TypeOf ctrl Is IInput Then
                    ValidateInputValues = ValidateInputValues And CType(ctrl, IInput).ValidateInput
                End If
            End If
        Next
    End Function

End Class
