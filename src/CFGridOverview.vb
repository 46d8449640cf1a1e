' Shows calculation results as an overview table in a DataGridView whose eleven columns follow
' EColOverview. FillOverview clears the grid, picks the OVERVIEW_MASK entry matching the device's
' energy, air handling, family and unit type, lets SetGridColumns show only the columns whose mask
' key is non-empty, and has FillGrid add one row per result with values looked up by those keys.
' FillGrid then calls UpdateLanguage, which sets captions and turns the raw fan speed and hint ids
' kept in hidden columns into language-dependent text; calling it again later re-translates a grid
' that is already filled.
Option Explicit On
Option Strict On

Public Class CFGridOverview
    Inherits CFGridBase

    Public Sub New(ByRef io_grdGrid As DataGridView)
        MyBase.New(io_grdGrid)
    End Sub

    ' Mask definings
    Private Enum EColOverview
        Index               ' Default columns
        GeraeteTyp
        AnzahlGeraete
        DrehzahlText
        Drehzahl
        Heizleistung
        Kuehlleistung
        MaxAusblasHoehe
        MaxWurfweite
        HinweiseText
        HinweiseIds
    End Enum

    ''' <summary>
    ''' Pairs a device key (energy, air handling, family, unit type) with one key per grid column;
    ''' an empty key hides that column.
    ''' </summary>
    Private Structure TOverviewMask
        Private m_oDevice As CCommon.TDevice
        Private m_arstrColValues As String()
        Public Sub New(ByVal i_eEnergy As CCommon.EEnergy, ByVal i_eAirHandling As CCommon.EAirHandling, ByVal i_eFamily As CCommon.EFamilies, ByVal i_nUnitType As Integer, i_arstrColValues As String())
            m_oDevice = New CCommon.TDevice(i_eEnergy, i_eAirHandling, i_eFamily, i_nUnitType)
            m_arstrColValues = i_arstrColValues
        End Sub
        Friend ReadOnly Property Device As CCommon.TDevice
            Get
                Return m_oDevice
            End Get
        End Property
        Friend ReadOnly Property Energy As CCommon.EEnergy
            Get
                Return m_oDevice.Energy
            End Get
        End Property
        Friend ReadOnly Property AirHandling As CCommon.EAirHandling
            Get
                Return m_oDevice.AirHandling
            End Get
        End Property
        Friend ReadOnly Property Family As CCommon.EFamilies
            Get
                Return m_oDevice.Family
            End Get
        End Property
        Friend ReadOnly Property UnitType As Integer
            Get
                Return m_oDevice.UnitType
            End Get
        End Property
        Friend ReadOnly Property ColValues As String()
            Get
                Return m_arstrColValues
            End Get
        End Property
    End Structure

    ''' <summary>
    ''' Each value list has eleven keys aligned with EColOverview. FillGrid reads the keys at
    ''' positions 1, 2, 3, 5, 6, 7 and 8 as result names; the key at position 3 supplies the raw fan
    ''' speed for the hidden Drehzahl column while making the DrehzahlText column visible. Positions
    ''' 2, 4 and 10 are empty in every entry, so those columns stay hidden; positions 0 and 9 only
    ''' make the index and hint text columns visible.
    ''' </summary>
    Private Shared OVERVIEW_MASK() As TOverviewMask = {
            New TOverviewMask(CCommon.EEnergy.HeatPump, CCommon.EAirHandling.SupplyAndExtractingAirHandlingUnits, CCommon.EFamilies.RoofVent, 4, {"Index", "Gtyp", "", "", "", "Heizleistung", "Kuehlleistung_sensibel", "Ausblashoehe", "", "Hinweis", ""}),
            New TOverviewMask(CCommon.EEnergy.HeatPump, CCommon.EAirHandling.RecirculationUnits, CCommon.EFamilies.TopVent, 8, {"Index", "Gtyp", "", "", "", "Heizleistung", "Kuehlleistung_sensibel", "Ausblashoehe", "", "Hinweis", ""}),
            New TOverviewMask(CCommon.EEnergy.Central, CCommon.EAirHandling.SupplyAndExtractingAirHandlingUnits, CCommon.EFamilies.RoofVent, 0, {"Index", "Gtyp", "", "", "", "Heizleistung", "", "Ausblashoehe", "", "Hinweis", ""}),
            New TOverviewMask(CCommon.EEnergy.Central, CCommon.EAirHandling.SupplyAndExtractingAirHandlingUnits, CCommon.EFamilies.RoofVent, 1, {"Index", "Gtyp", "", "", "", "Heizleistung", "", "Ausblashoehe", "", "Hinweis", ""}),
            New TOverviewMask(CCommon.EEnergy.Central, CCommon.EAirHandling.SupplyAndExtractingAirHandlingUnits, CCommon.EFamilies.RoofVent, 2, {"Index", "Gtyp", "", "", "", "Heizleistung", "Kuehlleistung_sensibel", "Ausblashoehe", "", "Hinweis", ""}),
            New TOverviewMask(CCommon.EEnergy.Central, CCommon.EAirHandling.SupplyAndExtractingAirHandlingUnits, CCommon.EFamilies.RoofVent, 3, {"Index", "Gtyp", "", "", "", "Heizleistung", "Kuehlleistung_sensibel", "Ausblashoehe", "", "Hinweis", ""}),
            New TOverviewMask(CCommon.EEnergy.Central, CCommon.EAirHandling.SupplyAirUnits, CCommon.EFamilies.TopVent, 0, {"Index", "Gtyp", "", "Drehzahl", "", "Heizleistung", "", "Ausblashoehe", "", "Hinweis", ""}),
            New TOverviewMask(CCommon.EEnergy.Central, CCommon.EAirHandling.SupplyAirUnits, CCommon.EFamilies.TopVent, 1, {"Index", "Gtyp", "", "Drehzahl", "", "Heizleistung", "Kuehlleistung_sensibel", "Ausblashoehe", "", "Hinweis", ""}),
            New TOverviewMask(CCommon.EEnergy.Central, CCommon.EAirHandling.SupplyAirUnits, CCommon.EFamilies.TopVent, 2, {"Index", "Gtyp", "", "Drehzahl", "", "Heizleistung", "Kuehlleistung_sensibel", "Ausblashoehe", "", "Hinweis", ""}),
            New TOverviewMask(CCommon.EEnergy.Central, CCommon.EAirHandling.RecirculationUnits, CCommon.EFamilies.TopVent, 3, {"Index", "Gtyp", "", "Drehzahl", "", "Heizleistung", "", "Ausblashoehe", "", "Hinweis", ""}),
            New TOverviewMask(CCommon.EEnergy.Central, CCommon.EAirHandling.RecirculationUnits, CCommon.EFamilies.TopVent, 4, {"Index", "Gtyp", "", "Drehzahl", "", "Heizleistung", "Kuehlleistung_sensibel", "Ausblashoehe", "", "Hinweis", ""}),
            New TOverviewMask(CCommon.EEnergy.Central, CCommon.EAirHandling.RecirculationUnits, CCommon.EFamilies.TopVent, 5, {"Index", "Gtyp", "", "Drehzahl", "", "Heizleistung", "Kuehlleistung_sensibel", "Ausblashoehe", "", "Hinweis", ""}),
            New TOverviewMask(CCommon.EEnergy.Central, CCommon.EAirHandling.RecirculationUnits, CCommon.EFamilies.TopVent, 6, {"Index", "Gtyp", "", "Drehzahl", "", "Heizleistung", "", "Max_Ausblashoehe", "Max_Wurfweite_hor", "Hinweis", ""}),
            New TOverviewMask(CCommon.EEnergy.Central, CCommon.EAirHandling.RecirculationUnits, CCommon.EFamilies.TopVent, 7, {"Index", "Gtyp", "", "Drehzahl", "", "Heizleistung", "", "Max_Ausblashoehe", "Max_Wurfweite_hor", "Hinweis", ""}),
            New TOverviewMask(CCommon.EEnergy.GasFired, CCommon.EAirHandling.SupplyAirUnits, CCommon.EFamilies.TopVentGas, 0, {"Index", "Gtyp", "", "Drehzahl", "", "Nennwärmeleistung", "", "Ausblashoehe", "", "Hinweis", ""}),
            New TOverviewMask(CCommon.EEnergy.GasFired, CCommon.EAirHandling.RecirculationUnits, CCommon.EFamilies.TopVentGas, 1, {"Index", "Gtyp", "", "Drehzahl", "", "Nennwärmeleistung", "", "Ausblashoehe", "", "Hinweis", ""}),
            New TOverviewMask(CCommon.EEnergy.GasFired, CCommon.EAirHandling.RecirculationUnits, CCommon.EFamilies.TopVentGas, 2, {"Index", "Gtyp", "", "Drehzahl", "", "Nennwärmeleistung", "", "Ausblashoehe", "", "Hinweis", ""}),
            New TOverviewMask(CCommon.EEnergy.GasFired, CCommon.EAirHandling.RecirculationUnits, CCommon.EFamilies.TopVentGas, 3, {"Index", "Gtyp", "", "Drehzahl", "", "Nennwärmeleistung", "", "Ausblashoehe", "Wurfweite", "Hinweis", ""}),
            New TOverviewMask(CCommon.EEnergy.ProcessVent, CCommon.EAirHandling.SupplyAndExtractingAirHandlingUnits, CCommon.EFamilies.ProcessVent, 2, {"Index", "Gtyp", "", "", "", "Heizleistung", "", "", "", "Hinweis", ""}),
            New TOverviewMask(CCommon.EEnergy.ProcessVent, CCommon.EAirHandling.SupplyAndExtractingAirHandlingUnits, CCommon.EFamilies.ProcessVent, 0, {"Index", "Gtyp", "", "", "", "Heizleistung", "", "", "", "Hinweis", ""}),
            New TOverviewMask(CCommon.EEnergy.ProcessVent, CCommon.EAirHandling.SupplyAndExtractingAirHandlingUnits, CCommon.EFamilies.ProcessVent, 1, {"Index", "Gtyp", "", "", "", "Heizleistung", "Kuehlleistung_sensibel", "", "", "Hinweis", ""})
        }

    ''' <summary>
    ''' Only delegates to the base, which removes rows; column visibility and header texts stay as
    ''' the previous fill left them.
    ''' </summary>
    Public Shadows Sub Clear()
        MyBase.Clear()
    End Sub

    ''' <summary>
    ''' Returns False when either argument is Nothing or no mask entry matches the device; in both
    ''' cases the grid has already been emptied. On True the grid holds one row per entry of
    ''' i_oResults.
    ''' </summary>
    Public Function FillOverview(i_oDevice As CCommon.TDeviceDescription, i_oResults As List(Of CFCalculate.TResult)) As Boolean

        ' Result
        Dim arstrMask As String() = Nothing ' Only for VB compiler-warning :-)
        Dim bFound As Boolean = False

        ' Devices with results?
        Clear()
        If IsNothing(i_oDevice) Or IsNothing(i_oResults) Then
            Return False
        End If

        ' Find out colums to show
        For Each oMask As TOverviewMask In OVERVIEW_MASK
            ' The first entry equal in all four key fields is taken; no two entries share all
            ' four, so table order does not change the result.
            If oMask.Energy <> i_oDevice.Energy Then Continue For
            If oMask.AirHandling <> i_oDevice.AirHandling Then Continue For
            If oMask.Family <> i_oDevice.Family Then Continue For
            If oMask.UnitType <> i_oDevice.UnitType Then Continue For
            arstrMask = oMask.ColValues
            bFound = True
            Exit For
        Next

        If Not (bFound) Then Return False

        ' Set grid's columns
        SetGridColumns(arstrMask)
        ' Visibility is set from the mask first because FillGrid then overrides the reach and
        ' height columns per device.
        FillGrid(arstrMask, i_oResults)

        Return True

    End Function

    ''' <summary>
    ''' Needs the grid's columns in EColOverview order. Captions come from the resource manager's
    ''' ResText texts; the Drehzahl and HinweiseIds headers stay blank because these columns hold
    ''' raw values and every mask hides them.
    ''' </summary>
    Public Sub UpdateLanguage()

        ' Grid's captions
        m_grdGrid.Columns(CType(EColOverview.Index, Integer)).HeaderText = CFRessourcenmanager.GetInstance().GetText("ColIndex", CFRessourcenmanager.EResourceTypes.ResText)
        m_grdGrid.Columns(CType(EColOverview.GeraeteTyp, Integer)).HeaderText = CFRessourcenmanager.GetInstance().GetText("ColUnitType", CFRessourcenmanager.EResourceTypes.ResText)
        m_grdGrid.Columns(CType(EColOverview.AnzahlGeraete, Integer)).HeaderText = CFRessourcenmanager.GetInstance().GetText("ColNmbUnits", CFRessourcenmanager.EResourceTypes.ResText)
        m_grdGrid.Columns(CType(EColOverview.DrehzahlText, Integer)).HeaderText = CFRessourcenmanager.GetInstance().GetText("ColDrehzahl", CFRessourcenmanager.EResourceTypes.ResText)
        m_grdGrid.Columns(CType(EColOverview.Drehzahl, Integer)).HeaderText = ""
        m_grdGrid.Columns(CType(EColOverview.Heizleistung, Integer)).HeaderText = CFRessourcenmanager.GetInstance().GetText("ColQHeat", CFRessourcenmanager.EResourceTypes.ResText)
        m_grdGrid.Columns(CType(EColOverview.Kuehlleistung, Integer)).HeaderText = CFRessourcenmanager.GetInstance().GetText("ColQCool", CFRessourcenmanager.EResourceTypes.ResText)
        m_grdGrid.Columns(CType(EColOverview.MaxAusblasHoehe, Integer)).HeaderText = CFRessourcenmanager.GetInstance().GetText("ColMaxHeight", CFRessourcenmanager.EResourceTypes.ResText)
        m_grdGrid.Columns(CType(EColOverview.MaxWurfweite, Integer)).HeaderText = CFRessourcenmanager.GetInstance().GetText("ColMaxReach", CFRessourcenmanager.EResourceTypes.ResText)
        m_grdGrid.Columns(CType(EColOverview.HinweiseText, Integer)).HeaderText = CFRessourcenmanager.GetInstance().GetText("ColHints", CFRessourcenmanager.EResourceTypes.ResText)
        m_grdGrid.Columns(CType(EColOverview.HinweiseIds, Integer)).HeaderText = ""

        ' Update hints
        For Each oRow As DataGridViewRow In m_grdGrid.Rows

            ' Update fan speed text
            If Convert.ToString(oRow.Cells(CType(EColOverview.Drehzahl, Integer)).Value).Length > 0 Then
                ' Only rows with a non-empty raw value get a text. An empty mask key stored ""
                ' here, a missing result Nothing.
                Dim eFanSpeed As CCommon.EFanSpeed = CType(oRow.Cells(CType(EColOverview.Drehzahl, Integer)).Value, CCommon.EFanSpeed)
                ' The visible text is rebuilt from the raw value kept in the hidden Drehzahl
                ' column, so running this method again after a language switch rewrites it in the
                ' new language.
                oRow.Cells(CType(EColOverview.DrehzahlText, Integer)).Value = CCommon.GetFanSpeedAsText(eFanSpeed)
            End If


            ' Update hints
            Dim strHinweiseIds As String = Convert.ToString(oRow.Cells(CType(EColOverview.HinweiseIds, Integer)).Value)
            If strHinweiseIds.Length > 0 Then

                ' Build list of hints' ids
                Dim arstrHinweiseIds() As String = strHinweiseIds.Split(New String() {";"}, StringSplitOptions.RemoveEmptyEntries)
                Dim strHinweiseText As String = ""
                For Each strHinweisID In arstrHinweiseIds

                    ' Create new hint
                    Dim oHinweis As CFCalculateResults.CHinweis = New CFCalculateResults.CHinweis()
                    oHinweis.HinweisId = strHinweisID
                    ' A row filled from a result keeps its hints, whose texts carry their values.
                    If TypeOf oRow.Tag Is List(Of CFCalculateResults.CHinweis) Then oHinweis = CType(oRow.Tag, List(Of CFCalculateResults.CHinweis)).Find(Function(o) o.HinweisId = strHinweisID)
                    ' The text keeps the shape of the id string, one entry per id each followed by
                    ' ";", so two hints give "text1;text2;".
                    strHinweiseText &= oHinweis.Hinweis & ";"
                Next
                ' Overwrites the previous text, so repeated calls do not accumulate entries.
                oRow.Cells(CType(EColOverview.HinweiseText, Integer)).Value = strHinweiseText
            End If
        Next

        ' Mono repaints the header row only when asked to.
        m_grdGrid.Invalidate()

    End Sub

    ''' <summary>
    ''' Returns True in every case; every grid column index is looked up in the mask, so the mask
    ''' needs at least as many keys as the grid has columns.
    ''' </summary>
    Private Function SetGridColumns(i_arstrMask() As String) As Boolean

        ' Set all columns visible
        For Each oCol As DataGridViewColumn In m_grdGrid.Columns
            oCol.Visible = True
        Next

        ' Set colums in mask visible
        For nIndex As Integer = 0 To m_grdGrid.Columns.Count - 1
            ' Example: with the TopVent recirculation mask of unit type 6 the keys at positions 2,
            ' 4, 6 and 10 are empty, so exactly those four columns are hidden.
            m_grdGrid.Columns(nIndex).Visible = i_arstrMask(nIndex).Length > 0
        Next

        Return True
    End Function

    Private Function FillGrid(i_arstrMask() As String, i_oResults As List(Of CFCalculate.TResult)) As Boolean

        ' Values go in grid column order: the index from nIndex, the mask-keyed values, an empty
        ' DrehzahlText filled later by UpdateLanguage, the raw fan speed under mask key 3 in
        ' column Drehzahl, an empty HinweiseText and the joined hint ids.
        For Each oResult As CFCalculate.TResult In i_oResults

            ' Add row; its Tag keeps the hints with their values for UpdateLanguage
            m_grdGrid.Rows(m_grdGrid.Rows.Add(oResult.nIndex, GetValue(oResult, i_arstrMask(1)), GetValue(oResult, i_arstrMask(2)), "",
                               GetValue(oResult, i_arstrMask(3)), GetValue(oResult, i_arstrMask(5)), GetValue(oResult, i_arstrMask(6)),
                               GetValue(oResult, i_arstrMask(7)), GetValue(oResult, i_arstrMask(8)), "", GetHinweisIds(oResult))).Tag = oResult.oResults.Value("Hinweis")

            ' Regard WSB_Montage for TopVent Smart Gas
            Dim oDevice As CCommon.TDeviceDescription = CType(oResult.oInput.Input.Value("Device"), CCommon.TDeviceDescription)
            ' Reach visibility is recomputed for every result, so the last result decides it; it
            ' starts hidden here, overriding the mask, and only TopVent types 6 and 7 or a
            ' wall-mounted TopVentGas type 3 show it again.
            m_grdGrid.Columns(CType(EColOverview.MaxWurfweite, Integer)).Visible = False

            If oDevice.Family = CCommon.EFamilies.TopVent Then
                If oDevice.UnitType = 6 Or oDevice.UnitType = 7 Then m_grdGrid.Columns(CType(EColOverview.MaxWurfweite, Integer)).Visible = True
            End If

            If oDevice.Family = CCommon.EFamilies.TopVentGas Then
                If oDevice.UnitType = 3 Then

                    ' For TopVentGas type 3 the mounting decides which of height and reach is
                    ' shown: ceiling gives height only, wall gives reach only; any other mounting
                    ' leaves reach hidden and height as it was.
                    Select Case CType(oResult.oResults.Value("Montage"), CCommon.EMounting)
                        Case (CCommon.EMounting.Ceiling)
                            m_grdGrid.Columns(CType(EColOverview.MaxWurfweite, Integer)).Visible = False
                            m_grdGrid.Columns(CType(EColOverview.MaxAusblasHoehe, Integer)).Visible = True

                        Case (CCommon.EMounting.Wall)
                            m_grdGrid.Columns(CType(EColOverview.MaxWurfweite, Integer)).Visible = True
                            m_grdGrid.Columns(CType(EColOverview.MaxAusblasHoehe, Integer)).Visible = False
                    End Select
                End If
            End If

        Next

        ' Runs once after all rows exist, filling the text columns left empty above and setting
        ' the captions.
        UpdateLanguage()
        Return True
    End Function

    ''' <summary>
    ''' An empty mask key yields an empty cell without a lookup; otherwise whatever the results
    ''' store under the key goes into the cell unchanged.
    ''' </summary>
    Private Function GetValue(i_oResult As CFCalculate.TResult, i_strKey As String) As Object

        ' Return empty string at empty key
        If i_strKey.Length = 0 Then Return ""

        ' Return value
        Dim oValue As Object = i_oResult.oResults.Value(i_strKey)
        Return oValue
    End Function


    ''' <summary>
    ''' Joins the ids of the result's hint list, each followed by ";", e.g. ids 3 and 5 give "3;5;";
    ''' a value that is not such a list gives "", and UpdateLanguage then skips that row's hints.
    ''' </summary>
    Private Function GetHinweisIds(i_oResult As CFCalculate.TResult) As String

        ' Get hints
        Dim oValue As Object = i_oResult.oResults.Value("Hinweis")

        ' Build string with hints' ids
        If TypeOf oValue Is List(Of CFCalculateResults.CHinweis) Then

            Dim strHinweise As String = ""
            Dim oHinweise As List(Of CFCalculateResults.CHinweis) = CType(oValue, List(Of CFCalculateResults.CHinweis))

            For Each oHinweis In oHinweise
                strHinweise &= oHinweis.HinweisId & ";"
            Next

            Return strHinweise
        End If
        Return ""
    End Function

End Class
