' A unit input panel for the process-vent family that collects an additional pressure-loss value
' and an outside-air module orientation. EnableInput looks up the row for the device's unit type
' in a static input-mask table and enables the pressure-loss field from it. It attaches the
' orientation list, applies the per-type limits and selects the first orientation.
' SetDefaultValues and ValidateInputValues then run across the visible inputs in the common table.
' The Input property reads and writes both values through a CDictObject under the keys "dp_Zul"
' and "AussenluftModul".
Imports System.Windows.Forms
Imports Microsoft.VisualBasic

Public Class UInputUnitProcessVent
    Inherits UInputUnitBase
    Implements IInputUnit
    Implements ILanguage

    Public Const DISABLED As String = "000000000000"

    ''' <summary>
    ''' Limits per unit type for the control named uZusDruckverlust. Only the second of the six
    ''' values differs: 810 for PV through the constant, 760 for PVH and 580 for PVC.
    ''' </summary>
    Private Shared LIMITS() As TInputLimits = {
        New TInputLimits(CCommon.EProcessVentDeviceTypes.PV, "uZusDruckverlust", _
                         {0, dp_ZUL_Max_Optionen, 0, 0, 0, 0}),
        New TInputLimits(CCommon.EProcessVentDeviceTypes.PVH, "uZusDruckverlust", _
                         {0, 760, 0, 0, 0, 0}),
         New TInputLimits(CCommon.EProcessVentDeviceTypes.PVC, "uZusDruckverlust", _
                         {0, 580, 0, 0, 0, 0})
    }

    Public Const dp_ZUL_Max_Optionen As Double = 810
    ''' <summary>
    ''' Enable and must masks per family and unit type. All three rows are currently identical, so
    ''' the unit type changes only the limits, not which fields are editable.
    ''' </summary>
    Public Shared INPUTMASK_UNITTYPE() As CCommon.TInputMask = _
    {
           New CCommon.TInputMask(CCommon.EEnergy.Central, CCommon.EAirHandling.SupplyAndExtractingAirHandlingUnits, CCommon.EFamilies.ProcessVent, _
                         CCommon.EProcessVentDeviceTypes.PV, "10000000", "00000000", DISABLED, DISABLED),
           New CCommon.TInputMask(CCommon.EEnergy.Central, CCommon.EAirHandling.SupplyAndExtractingAirHandlingUnits, CCommon.EFamilies.ProcessVent, _
                         CCommon.EProcessVentDeviceTypes.PVH, "10000000", "00000000", DISABLED, DISABLED),
           New CCommon.TInputMask(CCommon.EEnergy.Central, CCommon.EAirHandling.SupplyAndExtractingAirHandlingUnits, CCommon.EFamilies.ProcessVent, _
                         CCommon.EProcessVentDeviceTypes.PVC, "10000000", "00000000", DISABLED, DISABLED)
    }

    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Me.m_eFamily = CCommon.EFamilies.ProcessVent
    End Sub

    Public Property Input As CDictObject Implements IInputUnit.Input
        Get
            Dim cdRet As CDictObject

            cdRet = New CDictObject()
            cdRet.Add("dp_Zul", CType(Me.uZusDruckverlust.edValue1.Value, Double))
            ' The stored value is the dictionary key of the selected entry, converted to an
            ' orientation.
            cdRet.Add("AussenluftModul", CType(CType(Me.uAussenluftModul.Values.SelectedItem, System.Collections.Generic.KeyValuePair(Of Integer, String)).Key, CCommon.EOrientation))
            Return cdRet
        End Get
        Set(value As CDictObject)
            Me.uZusDruckverlust.edValue1.Value = value.ValueDbl("dp_Zul")
            Dim Key As Integer = CType(value.Value("AussenluftModul"), Integer)
            ' The stored key is used as a list position, so reading and writing agree only while
            ' each orientation key equals its index in the list.
            Me.uAussenluftModul.Values.SelectedIndex = Key
        End Set
    End Property

    Private Sub UpdateLanguage() Implements ILanguage.UpdateLanguage
        CHelper.UpdateLanguage(Me.Controls)
    End Sub

    Protected Overrides Sub EnableInput(ByVal i_eDevice As CCommon.TDeviceDescription)

        If (i_eDevice.Family <> Me.m_eFamily) Then
        End If

        Dim strMaskHeatEnable As String = ""
        Dim strMaskHeatMust As String = ""
        Dim strMaskCoolEnable As String = ""
        Dim strMaskCoolMust As String = ""

        ' If no row matches, all four masks stay empty strings and are passed to IsBitEnabled as
        ' they are.
        For Each vMaskDef As CCommon.TInputMask In UInputUnitProcessVent.INPUTMASK_UNITTYPE
            If vMaskDef.Family = i_eDevice.Family And _
               vMaskDef.UnitType = i_eDevice.UnitType Then
                strMaskHeatEnable = vMaskDef.MaskHeatEnable
                strMaskHeatMust = vMaskDef.MaskHeatMust
                strMaskCoolEnable = vMaskDef.MaskCoolEnable
                strMaskCoolMust = vMaskDef.MaskCoolMust
                Exit For
            End If
        Next

        'loop through all elements and call EnableEdit() for all elements which inherited of IInput
        For Each uiToEnable As Control In Me.tblCommon.Controls
            If (TypeOf (uiToEnable) Is IInput) Then
                ' Every IInput in the common table is set to show only its first value before the
                ' individual fields are configured.
                CType(uiToEnable, IInput).Show1 = True
                CType(uiToEnable, IInput).Show2 = False
            End If
        Next

        Dim nIndex As Integer
        nIndex = 1

        'common
        Me.uZusDruckverlust.EnableEdit(CCommon.IsBitEnabled(strMaskHeatEnable, nIndex), CCommon.IsBitEnabled(strMaskHeatMust, nIndex), _
                                         CCommon.IsBitEnabled(strMaskCoolEnable, nIndex), CCommon.IsBitEnabled(strMaskCoolMust, nIndex), False)
        nIndex = nIndex + 1

        If Me.uAussenluftModul.Enabled = True Then
            ' Assigning the delegate fills the combo box immediately through the property setter.
            Me.uAussenluftModul.GetListAsProperty = AddressOf CCommon.GetOrientationList
        End If
        
        ' GetLimits picks the LIMITS row by unit type and control name. For a PVH device, for
        ' example, it returns the row with 760.
        Me.uZusDruckverlust.SetLimits(Me.GetLimits(i_eDevice.UnitType, Me.uZusDruckverlust.Name, uInputUnitProcessVent.LIMITS))
        Me.uAussenluftModul.Values.SelectedIndex = 0
    End Sub

    Protected Overrides Function SetDefaultValues() As Boolean
        Dim bRet As Boolean = True

        For Each uiToEnable As Control In Me.tblCommon.Controls
            If uiToEnable.Visible = True Then
                If TypeOf (uiToEnable) Is IInput Then
                    ' VB's And evaluates both sides, so SetDefault runs on every visible input
                    ' even after one has returned False.
                    bRet = bRet And CType(uiToEnable, IInput).SetDefault()
                End If
            End If
        Next

        Return bRet
    End Function

    Protected Overrides Function ValidateInputValues() As Boolean
        Dim bRet As Boolean = True

        For Each uiToEnable As Control In Me.tblCommon.Controls
            If uiToEnable.Visible = True Then
                If TypeOf (uiToEnable) Is IInput Then
                    ' Because And does not short-circuit, every visible input is validated. For
                    ' example, if the first of two inputs fails, the result becomes False, but the
                    ' second input is still checked.
                    bRet = bRet And CType(uiToEnable, IInput).ValidateInput()
                End If
            End If
        Next

        Return bRet
    End Function
End Class
