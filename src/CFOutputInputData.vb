''' <summary>
''' Renders the input parameters stored in a calculation result as formatted rows in a RichTextBox,
''' serving as one output tab behind the IOutput interface. FillData stores the result in m_oResult
''' and applies language-dependent tab stops from m_dicTabs. It then reads the device description
''' under "Device" and branches on Family to a family routine, which branches again on UnitType to a
''' per-type routine. Each per-type routine emits bold titles, label and value rows and blank
''' separators through the inherited AddIdText, AddIdTextWithValue and AddText helpers. Every
''' routine reads m_oResult, so FillData must set it before any of them runs.
''' </summary>
Public Class CFOutputInputData
    Inherits CFRichTextBoxBase
    Implements IOutput

    ''' <summary>
    ''' Tab stop pairs keyed by a language shortcut, passed whole to SetTabs by FillData through
    ''' GetTabs. The "DEFAULT" row is required, because GetTabs indexes it without checking when the
    ''' current language has no row of its own. Compared with DEFAULT (300, 400), BG and PL move
    ''' both stops by 100 and RU by 200. The table is Shared, so all instances read the same
    ''' entries.
    ''' </summary>
    Private Shared m_dicTabs As Dictionary(Of String, Integer()) = New Dictionary(Of String, Integer()) From
        {
            {"DEFAULT", New Integer() {300, 400}},
            {"BG", New Integer() {400, 500}},
            {"PL", New Integer() {400, 500}},
            {"RU", New Integer() {500, 600}}
        }

    ''' <summary>
    ''' Writes the ProcessVent part: the general title, a blank line, then the rows for the concrete
    ''' unit type. PV, PVH and PVC each have their own routine, and the Boolean each returns is
    ''' discarded. Any other type falls to AddNotImplemented, and its result becomes the return
    ''' value. The method therefore returns True for the three known types whatever their routine
    ''' reports.
    ''' </summary>
    Private Function FillDataProcessVent() As Boolean
        AddIdText("InputTitel", EFont.Bold, EColor.Normal, True, True)

        ' Blank line between the general title and the first section title written by the per-type
        ' routine.
        AddText("", EFont.Normal, EColor.Normal, True)

        Dim uTypeDevice As CCommon.TDeviceDescription
        ' The description comes from the input data under the same "Device" key that FillData used
        ' to choose this family. This method is only reached for the ProcessVent family.
        uTypeDevice = CType(m_oResult.oInput.Input.Value("Device"), CCommon.TDeviceDescription)

        ' UnitType is reinterpreted as a ProcessVent enum value. The same field is cast to a
        ' different enum in each family routine, so its meaning depends on the Family already
        ' chosen.
        Select Case CType(uTypeDevice.UnitType, CCommon.EProcessVentDeviceTypes)
            Case CCommon.EProcessVentDeviceTypes.PV
                FillDataPV()
            Case CCommon.EProcessVentDeviceTypes.PVH
                FillDataPVH()
            Case CCommon.EProcessVentDeviceTypes.PVC
                FillDataPVC()
            Case Else
                ' Unknown unit types return whatever AddNotImplemented reports, not a fixed True.
                Return AddNotImplemented()
        End Select

        ' Reached after any of the three known types, independent of their own result.
        Return True
    End Function

    ''' <summary>
    ''' Heating-only layout for PV. A red heating title precedes outside, room and exhaust air
    ''' values, then flow and return temperatures and the medium. A specific block follows with the
    ''' supply-side pressure drop and the outside air module. FillDataPVH emits exactly the same
    ''' rows, but as a separate method, so an edit here does not reach PVH.
    ''' </summary>
    Private Function FillDataPV() As Boolean
        AddIdText("InputTitelHeizen", EFont.Bold, EColor.Red, True, True)

        ' In this kind of call the first argument is the resource id of the label and the second
        ' names the value, shown with two decimals (F2). The same label id is paired with
        ' different value keys in the cooling sections, so labels and values are chosen
        ' independently.
        AddIdTextWithValue("InputTempAussenluft", "T_Aussenluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputRFAussenluft", "Rh_Aussenluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRaumluft", "T_Raumluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        ' The exhaust humidity label is paired with the room air humidity key Rh_Raumluft_Heizen.
        ' The same pairing appears in every routine that shows this label.
        AddIdTextWithValue("InputRFAbluft", "Rh_Raumluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempAbluft", "T_Abluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
                           True)
        AddIdTextWithValue("InputTempVorlauf", "T_Vorlauf_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRuecklauf", "T_Ruecklauf_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        ' Medium is stored in the results as an EMedium value. GetMediumAsText turns it into
        ' display text, which is then passed with DIRECT. DIRECT is used throughout this class
        ' wherever the second argument is already text rather than a value key.
        AddIdTextWithValue("InputMedium",
                           CCommon.GetMediumAsText(CType(m_oResult.oResults.Value("Medium"), CCommon.EMedium)),
                           CFormatHelper.EFormat.DIRECT, EFont.Normal, EColor.Normal, True)

        ' Blank separator closing the heating block before the specific block.
        AddText("", EFont.Normal, EColor.Normal, True)

        AddIdText("InputTitelSpezifisch", EFont.Bold, EColor.Normal, True, True)
        ' Supply-side additional pressure drop. This row appears in the specific block of every
        ' per-type routine except FillDataTV_TW and FillDataGV2015.
        AddIdTextWithValue(
            "InputZusaetzlicherDruckverlustzuluftseitig", "dp_Zul", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
            True)
        ' AussenluftModul is read from the results and cast to EOrientation before
        ' GetOrientationAsText makes it readable. Like the medium, it is therefore passed with
        ' DIRECT. Only the ProcessVent routines show this row.
        AddIdTextWithValue(
            "InputAussenluftModul", CCommon.GetOrientationAsText(CType(m_oResult.oResults.Value("AussenluftModul"), CCommon.EOrientation)),
            CFormatHelper.EFormat.DIRECT, EFont.Normal, EColor.Normal, True)

        ' Trailing blank line so the next output starts apart from this section.
        AddText("", EFont.Normal, EColor.Normal, True)

        ' Constant True, and FillDataProcessVent ignores it.
        Return True
    End Function

    ''' <summary>
    ''' PVH layout, identical row for row to FillDataPV. Both rely on the same value keys, including
    ''' Medium and AussenluftModul in the results.
    ''' </summary>
    Private Function FillDataPVH() As Boolean
        AddIdText("InputTitelHeizen", EFont.Bold, EColor.Red, True, True)

        ' Outside air temperature and humidity come first, matching the order used by FillDataPV.
        AddIdTextWithValue("InputTempAussenluft", "T_Aussenluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputRFAussenluft", "Rh_Aussenluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRaumluft", "T_Raumluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputRFAbluft", "Rh_Raumluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempAbluft", "T_Abluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
                           True)
        AddIdTextWithValue("InputTempVorlauf", "T_Vorlauf_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRuecklauf", "T_Ruecklauf_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        ' Same medium rendering as in FillDataPV: enum from the results, converted to text, shown
        ' with DIRECT.
        AddIdTextWithValue("InputMedium",
                           CCommon.GetMediumAsText(CType(m_oResult.oResults.Value("Medium"), CCommon.EMedium)),
                           CFormatHelper.EFormat.DIRECT, EFont.Normal, EColor.Normal, True)

        AddText("", EFont.Normal, EColor.Normal, True)

        AddIdText("InputTitelSpezifisch", EFont.Bold, EColor.Normal, True, True)
        AddIdTextWithValue(
            "InputZusaetzlicherDruckverlustzuluftseitig", "dp_Zul", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
            True)
        ' The orientation cast assumes the results hold a value convertible to EOrientation under
        ' AussenluftModul.
        AddIdTextWithValue(
            "InputAussenluftModul", CCommon.GetOrientationAsText(CType(m_oResult.oResults.Value("AussenluftModul"), CCommon.EOrientation)),
            CFormatHelper.EFormat.DIRECT, EFont.Normal, EColor.Normal, True)

        AddText("", EFont.Normal, EColor.Normal, True)

        ' Result is ignored by the caller.
        Return True
    End Function

    ''' <summary>
    ''' Heating and cooling layout for PVC. The heating block has seven condition rows and the
    ''' cooling block six, leaving out the exhaust humidity row. A single medium row then serves
    ''' both, followed by the same specific block as PV.
    ''' </summary>
    Private Function FillDataPVC() As Boolean
        ' Heizen
        AddIdText("InputTitelHeizen", EFont.Bold, EColor.Red, True, True)

        ' The heating rows are the same seven as in FillDataPV, minus the medium, which moves
        ' below the cooling block.
        AddIdTextWithValue("InputTempAussenluft", "T_Aussenluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputRFAussenluft", "Rh_Aussenluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRaumluft", "T_Raumluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputRFAbluft", "Rh_Raumluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempAbluft", "T_Abluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
                           True)
        AddIdTextWithValue("InputTempVorlauf", "T_Vorlauf_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRuecklauf", "T_Ruecklauf_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)

        ' Closes the heating block; the cooling title follows directly.
        AddText("", EFont.Normal, EColor.Normal, True)

        ' Kuehlen
        AddIdText("InputTitelKuehlen", EFont.Bold, EColor.Blue, True, True)

        ' The cooling rows reuse the heating label ids but read the _Kuehlen value keys. The
        ' printed labels are therefore the same and only the values differ.
        AddIdTextWithValue("InputTempAussenluft", "T_Aussenluft_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputRFAussenluft", "Rh_Aussenluft_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRaumluft", "T_Raumluft_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        ' No humidity row precedes this one in the cooling block, unlike the heating block, which
        ' shows Rh_Raumluft_Heizen.
        AddIdTextWithValue("InputTempAbluft", "T_Abluft_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
                           True)
        AddIdTextWithValue("InputTempVorlauf", "T_Vorlauf_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRuecklauf", "T_Ruecklauf_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        ' This blank line sets the medium row apart from the cooling block. The medium row has no
        ' title of its own.
        AddText("", EFont.Normal, EColor.Normal, True)
        ' Only the Medium key is shown, once, for both modes. FillDataRHC instead shows separate
        ' heating and cooling media.
        AddIdTextWithValue("InputMedium",
                           CCommon.GetMediumAsText(CType(m_oResult.oResults.Value("Medium"), CCommon.EMedium)),
                           CFormatHelper.EFormat.DIRECT, EFont.Normal, EColor.Normal, True)

        AddText("", EFont.Normal, EColor.Normal, True)

        AddIdText("InputTitelSpezifisch", EFont.Bold, EColor.Normal, True, True)
        ' The specific block matches FillDataPV: supply-side pressure drop and outside air module.
        AddIdTextWithValue(
            "InputZusaetzlicherDruckverlustzuluftseitig", "dp_Zul", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
            True)
        AddIdTextWithValue(
            "InputAussenluftModul", CCommon.GetOrientationAsText(CType(m_oResult.oResults.Value("AussenluftModul"), CCommon.EOrientation)),
            CFormatHelper.EFormat.DIRECT, EFont.Normal, EColor.Normal, True)

        AddText("", EFont.Normal, EColor.Normal, True)

        ' Constant True, discarded by the dispatcher.
        Return True
    End Function

    ''' <summary>
    ''' Writes the RoofVent part: the general title and a blank line, then one of five per-type
    ''' routines chosen by UnitType. The results of R, RH, RC, RHC and RP are ignored, so those
    ''' types always yield True. Any other value returns what AddNotImplemented reports.
    ''' </summary>
    Private Function FillDataRoofVent() As Boolean
        AddIdText("InputTitel", EFont.Bold, EColor.Normal, True, True)

        AddText("", EFont.Normal, EColor.Normal, True)

        Dim uTypeDevice As CCommon.TDeviceDescription
        ' Same lookup as in the other family routines: the description under "Device" in the input
        ' data.
        uTypeDevice = CType(m_oResult.oInput.Input.Value("Device"), CCommon.TDeviceDescription)

        ' UnitType is read here as a RoofVent enum value. The same number can stand for a
        ' different type in another family.
        Select Case CType(uTypeDevice.UnitType, CCommon.ERoofVentDeviceTypes)
            Case CCommon.ERoofVentDeviceTypes.R
                FillDataR()
            Case CCommon.ERoofVentDeviceTypes.RH
                FillDataRH()
            Case CCommon.ERoofVentDeviceTypes.RC
                FillDataRC()
            Case CCommon.ERoofVentDeviceTypes.RHC
                FillDataRHC()
            Case CCommon.ERoofVentDeviceTypes.RP
                FillDataRP()
            Case Else
                ' Unknown RoofVent types end here without writing any section rows.
                Return AddNotImplemented()
        End Select

        Return True
    End Function

    ''' <summary>
    ''' Heating-only layout for R. It uses the same seven heating rows and medium as PV, but its
    ''' specific block differs. That block shows supply-side and exhaust-side pressure drops, plus
    ''' the entered volume flow when the nominal flow is not used. It has no outside air module row.
    ''' </summary>
    Private Function FillDataR() As Boolean
        ' Heizung
        AddIdText("InputTitelHeizen", EFont.Bold, EColor.Red, True, True)

        AddIdTextWithValue("InputTempAussenluft", "T_Aussenluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputRFAussenluft", "Rh_Aussenluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRaumluft", "T_Raumluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputRFAbluft", "Rh_Raumluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempAbluft", "T_Abluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
                           True)
        AddIdTextWithValue("InputTempVorlauf", "T_Vorlauf_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRuecklauf", "T_Ruecklauf_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        ' The medium row ends the heating block before the blank separator.
        AddIdTextWithValue("InputMedium",
                           CCommon.GetMediumAsText(CType(m_oResult.oResults.Value("Medium"), CCommon.EMedium)),
                           CFormatHelper.EFormat.DIRECT, EFont.Normal, EColor.Normal, True)

        AddText("", EFont.Normal, EColor.Normal, True)

        AddIdText("InputTitelSpezifisch", EFont.Bold, EColor.Normal, True, True)
        AddIdTextWithValue(
            "InputZusaetzlicherDruckverlustzuluftseitig", "dp_Zul", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
            True)
        ' Exhaust-side pressure drop appears only in the RoofVent routines; the TopVent and gas
        ' routines show only the supply side.
        AddIdTextWithValue(
            "InputZusaetzlicherDruckverlustabluftseitig", "dp_Abl", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
            True)
        ' The entered volume flow is shown only when the nominal flow is not used. CBool converts
        ' the stored value, so a value that converts to False (for example False or 0) adds the
        ' row, and True hides it.
        If Not CBool(m_oResult.oInput.Input.Value("VolumenstromNominalBenutzen")) Then
            ' The format here is an EStdFormat member, VNenn, rather than an EFormat member, so
            ' the helper takes both kinds of format value.
            AddIdTextWithValue("InputVolumenstrom", "EingabeVolumenstrom", CFormatHelper.EStdFormat.VNenn, EFont.Normal,
                               EColor.Normal, True)
        End If

        AddText("", EFont.Normal, EColor.Normal, True)

        ' Constant True, ignored by FillDataRoofVent.
        Return True
    End Function

    ''' <summary>
    ''' RH layout, identical row for row to FillDataR, including the optional volume flow row.
    ''' </summary>
    Private Function FillDataRH() As Boolean
        ' Heizung
        AddIdText("InputTitelHeizen", EFont.Bold, EColor.Red, True, True)

        AddIdTextWithValue("InputTempAussenluft", "T_Aussenluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputRFAussenluft", "Rh_Aussenluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRaumluft", "T_Raumluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputRFAbluft", "Rh_Raumluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempAbluft", "T_Abluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
                           True)
        AddIdTextWithValue("InputTempVorlauf", "T_Vorlauf_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRuecklauf", "T_Ruecklauf_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        ' Medium comes from the results, as in every routine except FillDataRHC's cooling row and
        ' the ZusRegister rows.
        AddIdTextWithValue("InputMedium",
                           CCommon.GetMediumAsText(CType(m_oResult.oResults.Value("Medium"), CCommon.EMedium)),
                           CFormatHelper.EFormat.DIRECT, EFont.Normal, EColor.Normal, True)

        AddText("", EFont.Normal, EColor.Normal, True)

        AddIdText("InputTitelSpezifisch", EFont.Bold, EColor.Normal, True, True)
        AddIdTextWithValue(
            "InputZusaetzlicherDruckverlustzuluftseitig", "dp_Zul", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
            True)
        AddIdTextWithValue(
            "InputZusaetzlicherDruckverlustabluftseitig", "dp_Abl", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
            True)
        ' Same optional row as in FillDataR: hidden whenever VolumenstromNominalBenutzen converts
        ' to True.
        If Not CBool(m_oResult.oInput.Input.Value("VolumenstromNominalBenutzen")) Then
            AddIdTextWithValue("InputVolumenstrom", "EingabeVolumenstrom", CFormatHelper.EStdFormat.VNenn, EFont.Normal,
                               EColor.Normal, True)
        End If

        AddText("", EFont.Normal, EColor.Normal, True)

        Return True
    End Function

    ''' <summary>
    ''' Heating and cooling layout for RC. The heating block matches FillDataPVC and the cooling
    ''' block has six rows without exhaust humidity. One shared medium row follows, then the
    ''' RoofVent specific block with both pressure drops and the optional volume flow.
    ''' </summary>
    Private Function FillDataRC() As Boolean
        ' Heizung
        AddIdText("InputTitelHeizen", EFont.Bold, EColor.Red, True, True)

        AddIdTextWithValue("InputTempAussenluft", "T_Aussenluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputRFAussenluft", "Rh_Aussenluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRaumluft", "T_Raumluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputRFAbluft", "Rh_Raumluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempAbluft", "T_Abluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
                           True)
        AddIdTextWithValue("InputTempVorlauf", "T_Vorlauf_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRuecklauf", "T_Ruecklauf_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)

        AddText("", EFont.Normal, EColor.Normal, True)

        ' Kuehlen
        AddIdText("InputTitelKuehlen", EFont.Bold, EColor.Blue, True, True)

        ' Cooling conditions read the _Kuehlen keys under the heating label ids.
        AddIdTextWithValue("InputTempAussenluft", "T_Aussenluft_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputRFAussenluft", "Rh_Aussenluft_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRaumluft", "T_Raumluft_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempAbluft", "T_Abluft_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
                           True)
        AddIdTextWithValue("InputTempVorlauf", "T_Vorlauf_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRuecklauf", "T_Ruecklauf_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)

        ' A blank line separates the cooling rows from the shared medium row.
        AddText("", EFont.Normal, EColor.Normal, True)
        ' One medium for both modes, read from Medium in the results.
        AddIdTextWithValue("InputMedium",
                           CCommon.GetMediumAsText(CType(m_oResult.oResults.Value("Medium"), CCommon.EMedium)),
                           CFormatHelper.EFormat.DIRECT, EFont.Normal, EColor.Normal, True)

        AddText("", EFont.Normal, EColor.Normal, True)

        AddIdText("InputTitelSpezifisch", EFont.Bold, EColor.Normal, True, True)
        AddIdTextWithValue(
            "InputZusaetzlicherDruckverlustzuluftseitig", "dp_Zul", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
            True)
        AddIdTextWithValue(
            "InputZusaetzlicherDruckverlustabluftseitig", "dp_Abl", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
            True)
        ' The volume flow row is written last in the specific block, so it follows both pressure
        ' drops.
        If Not CBool(m_oResult.oInput.Input.Value("VolumenstromNominalBenutzen")) Then
            AddIdTextWithValue("InputVolumenstrom", "EingabeVolumenstrom", CFormatHelper.EStdFormat.VNenn, EFont.Normal,
                               EColor.Normal, True)
        End If

        AddText("", EFont.Normal, EColor.Normal, True)

        Return True
    End Function

    ''' <summary>
    ''' Heating and cooling layout for RHC, the only routine that shows two media. InputMediumHeizen
    ''' reads Medium and InputMediumKuehlen reads Medium_Kuehlen, each placed at the end of its own
    ''' block. The specific block matches the other RoofVent types.
    ''' </summary>
    Private Function FillDataRHC() As Boolean
        AddIdText("InputTitelHeizen", EFont.Bold, EColor.Red, True, True)

        AddIdTextWithValue("InputTempAussenluft", "T_Aussenluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputRFAussenluft", "Rh_Aussenluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRaumluft", "T_Raumluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputRFAbluft", "Rh_Raumluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempAbluft", "T_Abluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
                           True)
        AddIdTextWithValue("InputTempVorlauf", "T_Vorlauf_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRuecklauf", "T_Ruecklauf_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        ' Heating medium label id distinct from InputMedium, paired with the Medium key in the
        ' results.
        AddIdTextWithValue("InputMediumHeizen",
                           CCommon.GetMediumAsText(CType(m_oResult.oResults.Value("Medium"), CCommon.EMedium)),
                           CFormatHelper.EFormat.DIRECT, EFont.Normal, EColor.Normal, True)

        ' Closes the heating block, medium included.
        AddText("", EFont.Normal, EColor.Normal, True)

        AddIdText("InputTitelKuehlen", EFont.Bold, EColor.Blue, True, True)

        ' Cooling block with six condition rows, no exhaust humidity row, matching FillDataRC.
        AddIdTextWithValue("InputTempAussenluft", "T_Aussenluft_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputRFAussenluft", "Rh_Aussenluft_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRaumluft", "T_Raumluft_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempAbluft", "T_Abluft_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
                           True)
        AddIdTextWithValue("InputTempVorlauf", "T_Vorlauf_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRuecklauf", "T_Ruecklauf_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        ' The cooling medium is read from its own key, Medium_Kuehlen, and converted with the same
        ' EMedium cast and GetMediumAsText as the heating one.
        AddIdTextWithValue("InputMediumKuehlen",
                           CCommon.GetMediumAsText(CType(m_oResult.oResults.Value("Medium_Kuehlen"), CCommon.EMedium)),
                           CFormatHelper.EFormat.DIRECT, EFont.Normal, EColor.Normal, True)

        ' Unlike RC, no blank line precedes the medium here, because each medium sits inside its
        ' own block.
        AddText("", EFont.Normal, EColor.Normal, True)

        AddIdText("InputTitelSpezifisch", EFont.Bold, EColor.Normal, True, True)
        AddIdTextWithValue(
            "InputZusaetzlicherDruckverlustzuluftseitig", "dp_Zul", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
            True)
        AddIdTextWithValue(
            "InputZusaetzlicherDruckverlustabluftseitig", "dp_Abl", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
            True)
        ' Optional entered volume flow, shown only when the nominal flow is not used.
        If Not CBool(m_oResult.oInput.Input.Value("VolumenstromNominalBenutzen")) Then
            AddIdTextWithValue("InputVolumenstrom", "EingabeVolumenstrom", CFormatHelper.EStdFormat.VNenn, EFont.Normal,
                               EColor.Normal, True)
        End If

        AddText("", EFont.Normal, EColor.Normal, True)

        Return True
    End Function

    ''' <summary>
    ''' Layout for RP. Both the heating and cooling blocks list only air conditions, with no flow,
    ''' return or medium rows. Heating has five rows and cooling four. The specific block adds both
    ''' pressure drops and the optional volume flow. It then adds flow, return and medium rows of
    ''' the additional register when ZusRegister is set.
    ''' </summary>
    Private Function FillDataRP() As Boolean
        AddIdText("InputTitelHeizen", EFont.Bold, EColor.Red, True, True)

        AddIdTextWithValue("InputTempAussenluft", "T_Aussenluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputRFAussenluft", "Rh_Aussenluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRaumluft", "T_Raumluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputRFAbluft", "Rh_Raumluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempAbluft", "T_Abluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
                           True)

        AddText("", EFont.Normal, EColor.Normal, True)

        AddIdText("InputTitelKuehlen", EFont.Bold, EColor.Blue, True, True)

        ' Cooling rows here stop at the exhaust air temperature; there are no flow or return rows
        ' in this block.
        AddIdTextWithValue("InputTempAussenluft", "T_Aussenluft_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputRFAussenluft", "Rh_Aussenluft_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRaumluft", "T_Raumluft_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempAbluft", "T_Abluft_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
                           True)

        ' Closes the cooling block before the specific block.
        AddText("", EFont.Normal, EColor.Normal, True)

        AddIdText("InputTitelSpezifisch", EFont.Bold, EColor.Normal, True, True)
        AddIdTextWithValue(
            "InputZusaetzlicherDruckverlustzuluftseitig", "dp_Zul", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
            True)
        AddIdTextWithValue(
            "InputZusaetzlicherDruckverlustabluftseitig", "dp_Abl", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
            True)
        ' The volume flow row comes before the register rows, so they follow it when both are
        ' present.
        If Not CBool(m_oResult.oInput.Input.Value("VolumenstromNominalBenutzen")) Then
            AddIdTextWithValue("InputVolumenstrom", "EingabeVolumenstrom", CFormatHelper.EStdFormat.VNenn, EFont.Normal,
                               EColor.Normal, True)
        End If
        If m_oResult.oInput.Input.Value("ZusRegisterEL") Then
        End If
        ' When ZusRegister is set in the input, three rows from the ZusRegister_ keys are added at
        ' the end of the specific block. The stored Object is used directly as the If condition
        ' and converted implicitly. A value that cannot become a Boolean raises an exception at
        ' run time.
        If m_oResult.oInput.Input.Value("ZusRegister") Then
            ' The register rows reuse the flow and return labels of the heating block, but read
            ' the ZusRegister_ value keys.
            AddIdTextWithValue("InputTempVorlauf", "ZusRegister_T_Vorlauf_Heizen", CFormatHelper.EFormat.F2,
                               EFont.Normal, EColor.Normal, True)
            AddIdTextWithValue("InputTempRuecklauf", "ZusRegister_T_Ruecklauf_Heizen", CFormatHelper.EFormat.F2,
                               EFont.Normal, EColor.Normal, True)
            ' The register medium is read from ZusRegister_Medium in the results. It is shown
            ' under the heating medium label, like the heating medium in FillDataRHC.
            AddIdTextWithValue("InputMediumHeizen",
                               CCommon.GetMediumAsText(CType(m_oResult.oResults.Value("ZusRegister_Medium"), CCommon.EMedium)),
                               CFormatHelper.EFormat.DIRECT, EFont.Normal, EColor.Normal, True)
        End If

        ' Trailing blank line written whether or not the register rows were added.
        AddText("", EFont.Normal, EColor.Normal, True)

        Return True
    End Function

    ''' <summary>
    ''' Writes the TopVent part: the general title and a blank line, then a routine chosen by
    ''' UnitType. Eight types map to six routines, because TC and THC share one routine and TV and
    ''' TW share another. The routine results are ignored, so known types return True and others
    ''' return AddNotImplemented's result.
    ''' </summary>
    Private Function FillDataTopVent() As Boolean
        AddIdText("InputTitel", EFont.Bold, EColor.Normal, True, True)

        AddText("", EFont.Normal, EColor.Normal, True)

        Dim uTypeDevice As CCommon.TDeviceDescription
        ' The device description from the input data, read again here rather than passed in by
        ' FillData.
        uTypeDevice = CType(m_oResult.oInput.Input.Value("Device"), CCommon.TDeviceDescription)

        Select Case CType(uTypeDevice.UnitType, CCommon.ETopVentDeviceTypes)
            Case CCommon.ETopVentDeviceTypes.TH
                FillDataTH()
            ' TC and THC produce identical output, since both go to the same routine with no
            ' further check of the type.
            Case CCommon.ETopVentDeviceTypes.TC,
                 CCommon.ETopVentDeviceTypes.THC
                FillDataTC_THC()
            Case CCommon.ETopVentDeviceTypes.MH
                FillDataMH()
            Case CCommon.ETopVentDeviceTypes.MC
                FillDataMC()
            Case CCommon.ETopVentDeviceTypes.MHC
                FillDataMHC()
            Case CCommon.ETopVentDeviceTypes.TP
                FillDataTP()
            ' TV and TW share the shortest layout, a heating block with no specific block.
            Case CCommon.ETopVentDeviceTypes.TV,
                 CCommon.ETopVentDeviceTypes.TW
                FillDataTV_TW()
            Case Else
                ' Any other TopVent type returns AddNotImplemented's result.
                Return AddNotImplemented()
        End Select

        Return True
    End Function

    ''' <summary>
    ''' Heating-only layout for TH. It shows room and exhaust temperatures, flow and return, and the
    ''' medium, with no outside air or humidity rows. The specific block has the supply-side
    ''' pressure drop, a filter line when a filter is set, and the optional volume flow.
    ''' </summary>
    Private Function FillDataTH() As Boolean
        ' Heizung
        AddIdText("InputTitelHeizen", EFont.Bold, EColor.Red, True, True)

        AddIdTextWithValue("InputTempRaumluft", "T_Raumluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempAbluft", "T_Abluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
                           True)
        ' Flow and return rows here use EStdFormat.VNenn, as in every TopVent routine that shows
        ' them.
        AddIdTextWithValue("InputTempVorlauf", "T_Vorlauf_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRuecklauf", "T_Ruecklauf_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal,
                           EColor.Normal, True)
        ' Medium ends the heating block, converted from the EMedium value in the results.
        AddIdTextWithValue("InputMedium",
                           CCommon.GetMediumAsText(CType(m_oResult.oResults.Value("Medium"), CCommon.EMedium)),
                           CFormatHelper.EFormat.DIRECT, EFont.Normal, EColor.Normal, True)

        AddText("", EFont.Normal, EColor.Normal, True)

        ' Spezifisch
        AddIdText("InputTitelSpezifisch", EFont.Bold, EColor.Normal, True, True)

        ' Only the supply-side pressure drop is shown for TopVent types.
        AddIdTextWithValue(
            "InputZusaetzlicherDruckverlustzuluftseitig", "dp_Zul", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
            True)
        ' Filter in the results is used directly as the condition. When it converts to True, a
        ' label-only row with no value is added. A value that cannot become a Boolean raises an
        ' exception at run time.
        If m_oResult.oResults.Value("Filter") Then AddIdText("InputFilterGewaehlt", EFont.Normal, EColor.Normal, True, True)

        ' Volume flow row follows the filter line, shown only when the nominal flow is not used.
        If Not CBool(m_oResult.oInput.Input.Value("VolumenstromNominalBenutzen")) Then
            AddIdTextWithValue("InputVolumenstrom", "EingabeVolumenstrom", CFormatHelper.EStdFormat.VNenn, EFont.Normal,
                               EColor.Normal, True)
        End If

        AddText("", EFont.Normal, EColor.Normal, True)

        Return True
    End Function

    ''' <summary>
    ''' Layout shared by TC and THC. The heating block has four rows: room, exhaust, flow and
    ''' return, with no medium. The cooling block adds a room humidity row between room and exhaust
    ''' temperature. One shared medium row follows, then the same specific block as TH.
    ''' </summary>
    Private Function FillDataTC_THC() As Boolean
        ' Heizung
        AddIdText("InputTitelHeizen", EFont.Bold, EColor.Red, True, True)

        AddIdTextWithValue("InputTempRaumluft", "T_Raumluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempAbluft", "T_Abluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
                           True)
        AddIdTextWithValue("InputTempVorlauf", "T_Vorlauf_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRuecklauf", "T_Ruecklauf_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal,
                           EColor.Normal, True)

        ' Closes the heating block; the medium is deferred until after cooling.
        AddText("", EFont.Normal, EColor.Normal, True)

        ' Kühlung
        AddIdText("InputTitelKuehlen", EFont.Bold, EColor.Blue, True, True)

        AddIdTextWithValue("InputTempRaumluft", "T_Raumluft_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        ' This cooling humidity row uses the InputRFRaumluft label and the Rh_Raumluft_Kuehlen
        ' key.
        AddIdTextWithValue("InputRFRaumluft", "Rh_Raumluft_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)

        AddIdTextWithValue("InputTempAbluft", "T_Abluft_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
                           True)
        AddIdTextWithValue("InputTempVorlauf", "T_Vorlauf_Kuehlen", CFormatHelper.EStdFormat.VNenn, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRuecklauf", "T_Ruecklauf_Kuehlen", CFormatHelper.EStdFormat.VNenn, EFont.Normal,
                           EColor.Normal, True)
        ' A blank line sets the shared medium apart from the cooling rows.
        AddText("", EFont.Normal, EColor.Normal, True)
        ' A single Medium value serves both heating and cooling for these types.
        AddIdTextWithValue("InputMedium",
                           CCommon.GetMediumAsText(CType(m_oResult.oResults.Value("Medium"), CCommon.EMedium)),
                           CFormatHelper.EFormat.DIRECT, EFont.Normal, EColor.Normal, True)

        AddText("", EFont.Normal, EColor.Normal, True)

        ' Spezifisch
        AddIdText("InputTitelSpezifisch", EFont.Bold, EColor.Normal, True, True)

        AddIdTextWithValue(
            "InputZusaetzlicherDruckverlustzuluftseitig", "dp_Zul", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
            True)
        ' Same filter condition as in FillDataTH: a label-only row when Filter converts to True.
        If m_oResult.oResults.Value("Filter") Then AddIdText("InputFilterGewaehlt", EFont.Normal, EColor.Normal, True, True)
        If Not CBool(m_oResult.oInput.Input.Value("VolumenstromNominalBenutzen")) Then
            AddIdTextWithValue("InputVolumenstrom", "EingabeVolumenstrom", CFormatHelper.EStdFormat.VNenn, EFont.Normal,
                               EColor.Normal, True)
        End If

        ' Trailing blank line after the specific block.
        AddText("", EFont.Normal, EColor.Normal, True)

        Return True
    End Function

    ''' <summary>
    ''' Heating-only layout for MH, the only per-type routine declared Public here. The heating
    ''' block adds the outside air temperature to the TH rows, without humidity. The specific block
    ''' begins with the minimum outside air amount, then the supply-side pressure drop. It has no
    ''' filter row, only the optional volume flow.
    ''' </summary>
    Public Function FillDataMH() As Boolean
        ' Heizung
        AddIdText("InputTitelHeizen", EFont.Bold, EColor.Red, True, True)

        AddIdTextWithValue("InputTempAussenluft", "T_Aussenluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRaumluft", "T_Raumluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempAbluft", "T_Abluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
                           True)
        ' Flow and return use the VNenn standard format, as in the other TopVent heating blocks.
        AddIdTextWithValue("InputTempVorlauf", "T_Vorlauf_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRuecklauf", "T_Ruecklauf_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputMedium",
                           CCommon.GetMediumAsText(CType(m_oResult.oResults.Value("Medium"), CCommon.EMedium)),
                           CFormatHelper.EFormat.DIRECT, EFont.Normal, EColor.Normal, True)

        AddText("", EFont.Normal, EColor.Normal, True)

        ' Spezifisch
        AddIdText("InputTitelSpezifisch", EFont.Bold, EColor.Normal, True, True)

        ' Minimum outside air amount, shown with two decimals. It appears only in the MH, MC, MHC,
        ' TP and MG layouts.
        AddIdTextWithValue("InputMindestaussenluftmenge", "MindestAussenluftMenge", CFormatHelper.EFormat.F2,
                           EFont.Normal, EColor.Normal, True)

        AddIdTextWithValue(
            "InputZusaetzlicherDruckverlustzuluftseitig", "dp_Zul", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
            True)
        ' Optional entered volume flow; hidden when the nominal flow is used.
        If Not CBool(m_oResult.oInput.Input.Value("VolumenstromNominalBenutzen")) Then
            AddIdTextWithValue("InputVolumenstrom", "EingabeVolumenstrom", CFormatHelper.EStdFormat.VNenn, EFont.Normal,
                               EColor.Normal, True)
        End If

        AddText("", EFont.Normal, EColor.Normal, True)

        ' Constant True; the result is not read by FillDataTopVent.
        Return True
    End Function

    ''' <summary>
    ''' Heating and cooling layout for MC. The heating block has five rows with no humidity or
    ''' medium. The cooling block has seven, with both outside and room humidity. One shared medium
    ''' row follows, then the same specific block as MH. FillDataMHC emits exactly the same rows.
    ''' </summary>
    Private Function FillDataMC() As Boolean
        ' Heizung
        AddIdText("InputTitelHeizen", EFont.Bold, EColor.Red, True, True)

        AddIdTextWithValue("InputTempAussenluft", "T_Aussenluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRaumluft", "T_Raumluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempAbluft", "T_Abluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
                           True)
        AddIdTextWithValue("InputTempVorlauf", "T_Vorlauf_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRuecklauf", "T_Ruecklauf_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal,
                           EColor.Normal, True)

        ' Closes the heating block; the cooling title follows.
        AddText("", EFont.Normal, EColor.Normal, True)

        ' Kühlung
        AddIdText("InputTitelKuehlen", EFont.Bold, EColor.Blue, True, True)

        AddIdTextWithValue("InputTempAussenluft", "T_Aussenluft_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        ' The cooling block shows outside air humidity, unlike the TC/THC cooling block, which
        ' starts at the room temperature.
        AddIdTextWithValue("InputRFAussenluft", "Rh_Aussenluft_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRaumluft", "T_Raumluft_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        ' Room humidity in cooling uses the InputRFRaumluft label, as in FillDataTC_THC.
        AddIdTextWithValue("InputRFRaumluft", "Rh_Raumluft_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempAbluft", "T_Abluft_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
                           True)
        AddIdTextWithValue("InputTempVorlauf", "T_Vorlauf_Kuehlen", CFormatHelper.EStdFormat.VNenn, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRuecklauf", "T_Ruecklauf_Kuehlen", CFormatHelper.EStdFormat.VNenn, EFont.Normal,
                           EColor.Normal, True)
        ' Separates the cooling rows from the shared medium row.
        AddText("", EFont.Normal, EColor.Normal, True)
        ' One Medium value for both modes, read from the results.
        AddIdTextWithValue("InputMedium",
                           CCommon.GetMediumAsText(CType(m_oResult.oResults.Value("Medium"), CCommon.EMedium)),
                           CFormatHelper.EFormat.DIRECT, EFont.Normal, EColor.Normal, True)

        AddText("", EFont.Normal, EColor.Normal, True)

        ' Spezifisch
        AddIdText("InputTitelSpezifisch", EFont.Bold, EColor.Normal, True, True)

        ' Minimum outside air amount leads the specific block, before the pressure drop.
        AddIdTextWithValue("InputMindestaussenluftmenge", "MindestAussenluftMenge", CFormatHelper.EFormat.F2,
                           EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue(
            "InputZusaetzlicherDruckverlustzuluftseitig", "dp_Zul", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
            True)
        ' Optional volume flow row, driven by VolumenstromNominalBenutzen as elsewhere.
        If Not CBool(m_oResult.oInput.Input.Value("VolumenstromNominalBenutzen")) Then
            AddIdTextWithValue("InputVolumenstrom", "EingabeVolumenstrom", CFormatHelper.EStdFormat.VNenn, EFont.Normal,
                               EColor.Normal, True)
        End If

        AddText("", EFont.Normal, EColor.Normal, True)

        Return True
    End Function

    ''' <summary>
    ''' MHC layout, identical row for row to FillDataMC. An edit to either does not carry over to
    ''' the other.
    ''' </summary>
    Private Function FillDataMHC() As Boolean
        ' Heizung
        AddIdText("InputTitelHeizen", EFont.Bold, EColor.Red, True, True)

        AddIdTextWithValue("InputTempAussenluft", "T_Aussenluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRaumluft", "T_Raumluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempAbluft", "T_Abluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
                           True)
        AddIdTextWithValue("InputTempVorlauf", "T_Vorlauf_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRuecklauf", "T_Ruecklauf_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal,
                           EColor.Normal, True)

        AddText("", EFont.Normal, EColor.Normal, True)

        ' Kühlung
        AddIdText("InputTitelKuehlen", EFont.Bold, EColor.Blue, True, True)

        ' Cooling rows, including outside and room humidity, read the _Kuehlen keys.
        AddIdTextWithValue("InputTempAussenluft", "T_Aussenluft_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputRFAussenluft", "Rh_Aussenluft_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRaumluft", "T_Raumluft_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputRFRaumluft", "Rh_Raumluft_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempAbluft", "T_Abluft_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
                           True)
        AddIdTextWithValue("InputTempVorlauf", "T_Vorlauf_Kuehlen", CFormatHelper.EStdFormat.VNenn, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRuecklauf", "T_Ruecklauf_Kuehlen", CFormatHelper.EStdFormat.VNenn, EFont.Normal,
                           EColor.Normal, True)

        ' Blank line between the cooling rows and the medium row.
        AddText("", EFont.Normal, EColor.Normal, True)

        ' Shared medium for heating and cooling, converted from the EMedium value.
        AddIdTextWithValue("InputMedium",
                           CCommon.GetMediumAsText(CType(m_oResult.oResults.Value("Medium"), CCommon.EMedium)),
                           CFormatHelper.EFormat.DIRECT, EFont.Normal, EColor.Normal, True)

        AddText("", EFont.Normal, EColor.Normal, True)

        ' Spezifisch
        AddIdText("InputTitelSpezifisch", EFont.Bold, EColor.Normal, True, True)

        ' Specific block in the same order as MH and MC: minimum outside air, pressure drop,
        ' optional volume flow.
        AddIdTextWithValue("InputMindestaussenluftmenge", "MindestAussenluftMenge", CFormatHelper.EFormat.F2,
                           EFont.Normal, EColor.Normal, True)

        AddIdTextWithValue(
            "InputZusaetzlicherDruckverlustzuluftseitig", "dp_Zul", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
            True)
        If Not CBool(m_oResult.oInput.Input.Value("VolumenstromNominalBenutzen")) Then
            AddIdTextWithValue("InputVolumenstrom", "EingabeVolumenstrom", CFormatHelper.EStdFormat.VNenn, EFont.Normal,
                               EColor.Normal, True)
        End If

        AddText("", EFont.Normal, EColor.Normal, True)

        ' Constant True, discarded by the dispatcher.
        Return True
    End Function

    ''' <summary>
    ''' Layout for TP. Both blocks hold only air conditions, with no flow, return or medium rows.
    ''' The specific block has minimum outside air, the pressure drop and a filter line when set. It
    ''' also has the optional volume flow and, as in FillDataRP, register flow, return and medium
    ''' rows when ZusRegister is set.
    ''' </summary>
    Private Function FillDataTP() As Boolean
        ' Heizung
        AddIdText("InputTitelHeizen", EFont.Bold, EColor.Red, True, True)

        ' Heating shows outside, room and exhaust temperatures only, without humidity.
        AddIdTextWithValue("InputTempAussenluft", "T_Aussenluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRaumluft", "T_Raumluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempAbluft", "T_Abluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
                           True)

        AddText("", EFont.Normal, EColor.Normal, True)

        ' Kühlung
        AddIdText("InputTitelKuehlen", EFont.Bold, EColor.Blue, True, True)
        ' The cooling block shows no outside air humidity row, unlike the MC and MHC cooling
        ' blocks.
        AddIdTextWithValue("InputTempAussenluft", "T_Aussenluft_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRaumluft", "T_Raumluft_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        ' Cooling humidity uses the InputRFAbluft label with the room humidity key, as the heating
        ' blocks of the ProcessVent and RoofVent routines do.
        AddIdTextWithValue("InputRFAbluft", "Rh_Raumluft_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
                           True)
        AddIdTextWithValue("InputTempAbluft", "T_Abluft_Kuehlen", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
                           True)

        AddText("", EFont.Normal, EColor.Normal, True)

        ' Spezifisch
        AddIdText("InputTitelSpezifisch", EFont.Bold, EColor.Normal, True, True)

        ' Minimum outside air amount opens the specific block.
        AddIdTextWithValue("InputMindestaussenluftmenge", "MindestAussenluftMenge", CFormatHelper.EFormat.F2,
                           EFont.Normal, EColor.Normal, True)

        AddIdTextWithValue(
            "InputZusaetzlicherDruckverlustzuluftseitig", "dp_Zul", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
            True)
        ' Filter line added only when the Filter result converts to True.
        If m_oResult.oResults.Value("Filter") Then AddIdText("InputFilterGewaehlt", EFont.Normal, EColor.Normal, True, True)
        ' Entered volume flow shown only when the nominal flow is not used.
        If Not CBool(m_oResult.oInput.Input.Value("VolumenstromNominalBenutzen")) Then
            AddIdTextWithValue("InputVolumenstrom", "EingabeVolumenstrom", CFormatHelper.EStdFormat.VNenn, EFont.Normal,
                               EColor.Normal, True)
        End If
        If m_oResult.oInput.Input.Value("ZusRegisterEL") Then
        End If
        ' When ZusRegister is set, the register flow, return and medium rows close the specific
        ' block, as in FillDataRP. The condition converts the stored Object implicitly.
        If m_oResult.oInput.Input.Value("ZusRegister") Then
            AddIdTextWithValue("InputTempVorlauf", "ZusRegister_T_Vorlauf_Heizen", CFormatHelper.EFormat.F2,
                               EFont.Normal, EColor.Normal, True)
            AddIdTextWithValue("InputTempRuecklauf", "ZusRegister_T_Ruecklauf_Heizen", CFormatHelper.EFormat.F2,
                               EFont.Normal, EColor.Normal, True)
            ' The register medium is read from ZusRegister_Medium and shown under the heating
            ' medium label.
            AddIdTextWithValue("InputMediumHeizen",
                               CCommon.GetMediumAsText(CType(m_oResult.oResults.Value("ZusRegister_Medium"), CCommon.EMedium)),
                               CFormatHelper.EFormat.DIRECT, EFont.Normal, EColor.Normal, True)
        End If

        ' Trailing blank line, written whether or not the register rows were added.
        AddText("", EFont.Normal, EColor.Normal, True)

        Return True
    End Function

    ''' <summary>
    ''' Layout shared by TV and TW. It has a red heating title, room temperature, flow and return,
    ''' and the medium. There is no specific block, so no pressure drop, filter or volume flow row
    ''' is written for these types.
    ''' </summary>
    Private Function FillDataTV_TW() As Boolean
        ' Heizung
        AddIdText("InputTitelHeizen", EFont.Bold, EColor.Red, True, True)

        AddIdTextWithValue("InputTempRaumluft", "T_Raumluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        ' Flow and return use the VNenn standard format like the other TopVent heating blocks.
        AddIdTextWithValue("InputTempVorlauf", "T_Vorlauf_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRuecklauf", "T_Ruecklauf_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputMedium",
                           CCommon.GetMediumAsText(CType(m_oResult.oResults.Value("Medium"), CCommon.EMedium)),
                           CFormatHelper.EFormat.DIRECT, EFont.Normal, EColor.Normal, True)

        ' Trailing blank line ends the section right after the medium.
        AddText("", EFont.Normal, EColor.Normal, True)

        Return True
    End Function

    ''' <summary>
    ''' Writes the TopVentGas part: the general title and a blank line, then one of three routines
    ''' chosen by UnitType. DGV and NGV share one routine. The routine results are ignored, so known
    ''' types return True and others return AddNotImplemented's result.
    ''' </summary>
    Private Function FillDataTopVentGas() As Boolean
        AddIdText("InputTitel", EFont.Bold, EColor.Normal, True, True)

        AddText("", EFont.Normal, EColor.Normal, True)

        Dim uTypeDevice As CCommon.TDeviceDescription
        ' Device description read from the input data under "Device", as in every family routine.
        uTypeDevice = CType(m_oResult.oInput.Input.Value("Device"), CCommon.TDeviceDescription)

        ' UnitType is read as a TopVentGas enum value here.
        Select Case CType(uTypeDevice.UnitType, CCommon.ETopVentGasDeviceTypes)
            Case CCommon.ETopVentGasDeviceTypes.DGV,
                 CCommon.ETopVentGasDeviceTypes.NGV
                FillDataDGV_NGV2015()
            Case CCommon.ETopVentGasDeviceTypes.MG
                FillDataMG_2015()
            Case CCommon.ETopVentGasDeviceTypes.GV
                FillDataGV2015()
            Case Else
                ' Unknown gas unit types return AddNotImplemented's result.
                Return AddNotImplemented()
        End Select

        Return True
    End Function

    ''' <summary>
    ''' Layout shared by DGV and NGV. The heating block holds only room and exhaust temperatures,
    ''' with no medium. The specific block has the supply-side pressure drop and a filter line when
    ''' a filter is set.
    ''' </summary>
    Private Function FillDataDGV_NGV2015() As Boolean
        ' Heizung
        AddIdText("InputTitelHeizen", EFont.Bold, EColor.Red, True, True)

        AddIdTextWithValue("InputTempRaumluft", "T_Raumluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempAbluft", "T_Abluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
                           True)

        ' Closes the two-row heating block.
        AddText("", EFont.Normal, EColor.Normal, True)

        ' Spezifisch
        AddIdText("InputTitelSpezifisch", EFont.Bold, EColor.Normal, True, True)

        AddIdTextWithValue(
            "InputZusaetzlicherDruckverlustzuluftseitig", "dp_Zul", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
            True)
        ' Filter line only when the Filter result converts to True; no volume flow row follows for
        ' these types.
        If m_oResult.oResults.Value("Filter") Then AddIdText("InputFilterGewaehlt", EFont.Normal, EColor.Normal, True, True)

        AddText("", EFont.Normal, EColor.Normal, True)

        ' Constant True; FillDataTopVentGas does not read it.
        Return True
    End Function

    ''' <summary>
    ''' Layout for MG. The heating block adds the outside air temperature to the DGV/NGV rows. The
    ''' specific block shows minimum outside air and the supply-side pressure drop, with no filter
    ''' line.
    ''' </summary>
    Private Function FillDataMG_2015() As Boolean
        '' Heizung
        AddIdText("InputTitelHeizen", EFont.Bold, EColor.Red, True, True)

        AddIdTextWithValue("InputTempAussenluft", "T_Aussenluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempRaumluft", "T_Raumluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempAbluft", "T_Abluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
                           True)

        AddText("", EFont.Normal, EColor.Normal, True)

        '' Spezifisch
        AddIdText("InputTitelSpezifisch", EFont.Bold, EColor.Normal, True, True)

        ' Minimum outside air amount, shown with two decimals as in the other M layouts.
        AddIdTextWithValue("InputMindestaussenluftmenge", "MindestAussenluftMenge", CFormatHelper.EFormat.F2,
                           EFont.Normal, EColor.Normal, True)

        AddIdTextWithValue(
            "InputZusaetzlicherDruckverlustzuluftseitig", "dp_Zul", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
            True)

        ' Trailing blank line after the specific block.
        AddText("", EFont.Normal, EColor.Normal, True)

        Return True
    End Function

    ''' <summary>
    ''' Layout for GV. Room and exhaust temperatures form the heating block. The specific block
    ''' holds only the mounting, with no pressure drop row.
    ''' </summary>
    Private Function FillDataGV2015() As Boolean
        '' Heizung
        AddIdText("InputTitelHeizen", EFont.Bold, EColor.Red, True, True)

        AddIdTextWithValue("InputTempRaumluft", "T_Raumluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal,
                           EColor.Normal, True)
        AddIdTextWithValue("InputTempAbluft", "T_Abluft_Heizen", CFormatHelper.EFormat.F2, EFont.Normal, EColor.Normal,
                           True)

        AddText("", EFont.Normal, EColor.Normal, True)

        '' Spezifisch
        AddIdText("InputTitelSpezifisch", EFont.Bold, EColor.Normal, True, True)

        ' Montage is read from the results, cast to EMounting and turned into text, so it is
        ' passed with DIRECT like the medium.
        AddIdTextWithValue("InputMontage",
                           CCommon.GetMountingAsText(CType(m_oResult.oResults.Value("Montage"), CCommon.EMounting)),
                           CFormatHelper.EFormat.DIRECT, EFont.Normal, EColor.Normal, True)

        AddText("", EFont.Normal, EColor.Normal, True)

        ' Constant True, ignored by the dispatcher.
        Return True
    End Function

    ''' <summary>
    ''' Picks the tab stop pair for the current language from m_dicTabs and falls back to "DEFAULT"
    ''' when there is no row. For example, the shortcut "RU" yields {500, 600}, while a shortcut
    ''' without a row, such as "FR", yields {300, 400]. The returned array is the one held in the
    ''' shared table itself.
    ''' </summary>
    Private Shared Function GetTabs() As Integer()
        ' The shortcut is fetched twice, once to test and once to index. The default string
        ' comparer is case-sensitive, so "ru" would not match "RU" and would get the DEFAULT
        ' stops.
        If m_dicTabs.ContainsKey(CFRessourcenmanager.GetInstance().GetLanguageAsShortCut) Then
            Return m_dicTabs(CFRessourcenmanager.GetInstance().GetLanguageAsShortCut())
        End If
        ' Requires the "DEFAULT" key to stay in m_dicTabs; without it this lookup throws
        ' KeyNotFoundException.
        Return m_dicTabs("DEFAULT")
    End Function

    ''' <summary>
    ''' Hands the tab index, the target RichTextBox and the ResOutputInputData resource type to the
    ''' base class. The label ids used by the helper calls in this class are looked up in that
    ''' resource set.
    ''' </summary>
    Public Sub New(ByVal i_nTabIndex As Integer, ByVal io_rtbText As RichTextBox)
        MyBase.New(i_nTabIndex, io_rtbText, CFRessourcenmanager.EResourceTypes.ResOutputInputData)
    End Sub

    Public Overrides ReadOnly Property TabIndex() As Integer Implements IOutput.TabIndex
        Get
            ' Pure pass-through to the base value, exposed to satisfy IOutput.
            Return MyBase.TabIndex
        End Get
    End Property

    Public Overrides ReadOnly Property RtbTextBox() As RichTextBox Implements IOutput.RtbTextBox
        Get
            ' Returns the box given to the constructor through the base property, exposed for
            ' IOutput.
            Return MyBase.RtbTextBox
        End Get
    End Property

    ''' <summary>
    ''' Empties the output through the base Clear. m_oResult keeps the last result until the next
    ''' FillData.
    ''' </summary>
    Public Sub ClearData() Implements IOutput.ClearData
        Clear()
    End Sub

    ''' <summary>
    ''' Entry point for IOutput. It stores the result, sets the tab stops, then dispatches on the
    ''' device family and returns that routine's result. Four families are handled, and any other
    ''' family returns AddNotImplemented's result. The family routines write the whole section, so
    ''' callers that need a fresh view call ClearData first.
    ''' </summary>
    Public Function FillData(ByVal i_oResult As CFCalculate.TResult, ByVal i_eSubLanguage As CFRessourcenmanager.ESubLanguage) As Boolean Implements IOutput.FillData
        ' Must come first, because every FillData routine and the device lookup below read
        ' m_oResult rather than a parameter.
        m_oResult = i_oResult

        ' Tab stops are set before any row is written, so the rows added afterwards use the stops
        ' chosen for the current language.
        SetTabs(GetTabs())

        Dim uTypeDevice As CCommon.TDeviceDescription
        ' The device description cast from the input data decides both the family here and, inside
        ' each family routine, the unit type.
        uTypeDevice = CType(m_oResult.oInput.Input.Value("Device"), CCommon.TDeviceDescription)

        ' Family picks one of four routines, each of which switches again on UnitType with its own
        ' enum.
        Select Case uTypeDevice.Family
            Case CCommon.EFamilies.RoofVent
                Return FillDataRoofVent()
            Case CCommon.EFamilies.TopVentGas
                Return FillDataTopVentGas()
            Case CCommon.EFamilies.TopVent
                Return FillDataTopVent()
            Case CCommon.EFamilies.ProcessVent
                Return FillDataProcessVent()
            Case Else
                ' Families not listed here write no section and return AddNotImplemented's result.
                Return AddNotImplemented()
        End Select
    End Function

    ''' <summary>
    ''' Forwards to the base implementation; exposed through IOutput.
    ''' </summary>
    Public Overrides Sub LockUpdates() Implements IOutput.LockUpdates
        MyBase.LockUpdates()
    End Sub

    ''' <summary>
    ''' Forwards to the base implementation, the counterpart of LockUpdates.
    ''' </summary>
    Public Overrides Sub UnlockUpdates()
        MyBase.UnlockUpdates()
    End Sub
End Class
