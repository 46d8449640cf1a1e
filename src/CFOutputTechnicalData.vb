' Builds the technical-data page for one calculation result inside a rich text box. FillData
' stores the result in m_oResult, sets tab stops for the current language from a shared table, and
' reads the device description stored under "Device" in the input. It then calls one family method
' by Family, which writes a bold title and a blank line and calls one unit method by UnitType.
' Each unit method writes a fixed sequence of rows through the AddIdText, AddIdTextWithValue,
' AddHinweis and AddText helpers. A row pairs a label resource id with a value key and a format,
' and sections are split by blank lines. The private fill methods all read m_oResult, so they are
' only reached through FillData, which sets it first.
Imports Milazo.RenteRa.CFRessourcenmanager.EResourceTypes
Imports Milazo.RenteRa.CCommon

Public Class CFOutputTechnicalData
    Inherits CFRichTextBoxBase
    Implements IOutput

    ''' <summary>
    ''' Shared by every instance and read only through GetTabs, which indexes "DEFAULT" without a
    ''' check, so that entry must stay or an unlisted language would raise KeyNotFoundException.
    ''' Each entry holds two tab positions, and in every entry the second is 100 above the first,
    ''' for example FR gives 450 and 550. A new language needs a key spelled exactly as
    ''' GetLanguageAsShortCut returns it, because the default string comparer is case-sensitive.
    ''' </summary>
    Private Shared m_dicTabs As New Dictionary(Of String, Integer()) From {
    {"DEFAULT", New Integer() {350, 450}},
    {"IT", New Integer() {400, 500}},
    {"FR", New Integer() {450, 550}},
    {"PL", New Integer() {470, 570}},
    {"RU", New Integer() {570, 670}},
    {"BG", New Integer() {400, 500}},
    {"HR", New Integer() {400, 500}}
    }

#Region "Folgende Geräte"
#Region "ProcessVent"
    'Ueberarbeitung OK alle Fälle erledigt
    Private Function FillDataProcessVent() As Boolean
        '==================== Allgemeine Daten =======================
        AddIdText("TechDataTitel", EFont.Bold, EColor.Normal, True, True)
        ' A blank line separates the title from the unit rows, and every unit method below relies
        ' on it being written here, not repeating it.
        AddText("", EFont.Normal, EColor.Normal, True)

        '==================== GerateTyp =======================
        'Gerätefamilie ermitteln
        Select Case CType(m_oResult.oInput.Input.Value("Device"), TDeviceDescription).UnitType
            Case EProcessVentDeviceTypes.PV
                FillDataPV()
            Case EProcessVentDeviceTypes.PVH
                FillDataPVH()
            Case EProcessVentDeviceTypes.PVC
                FillDataPVC()
            Case Else
                ' The title and blank line are already written when this branch runs, so they stay
                ' above whatever AddNotImplemented adds. FillData does not look at this return
                ' value.
                Return AddNotImplemented()
        End Select

        ' Reached for PV, PVH and PVC after the matching unit method has written its rows.
        Return True
    End Function

#Region "PV"
    'Ueberarbeitung OK
    Private Function FillDataPV() As Boolean
        '==================== Geraetedaten =======================
        AddIdTextWithValue("TechDataGtyp", "Gtyp", CFormatHelper.EFormat.N, EFont.Bold, EColor.Normal, True)
        ' AddHinweis gets an id and a key but no format and no line-break flag, unlike the
        ' AddIdTextWithValue rows, so its layout comes from that helper alone. The same call
        ' follows TechDataGtyp in every unit method in the class.
        AddHinweis("TechDataHinweis", "Hinweis", EFont.Normal, EColor.Normal)

        ' The EStdFormat presets are not matched one-to-one to quantities. VNenn also formats
        ' sound, voltage, frequency and weight rows, and Strom formats power and temperature rows.
        ' Editing a preset in CFormatHelper therefore changes many rows on every device page, not
        ' just one quantity.
        AddIdTextWithValue("TechDataVolumenstromNominal", "V_Nenn", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataVolumenstrom", "Volumenstrom", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        ' ElektrischeLeistung and Anschlussleistung both use the Qel preset. The rows appear in
        ' the order written, so moving a call moves its row on the page.
        AddIdTextWithValue("TechDataElektrischeLeistung", "ElektrischeLeistung", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
        ' The label ids say SchallLeistung while the value keys say Schalldruck. Label and key are
        ' matched only by sitting in the same call, so a rename must update both sides
        ' independently.
        AddIdTextWithValue("TechDataSchallLeistungAussenluftkanal", "Schalldruck_Aussenluft", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSchallLeistungZuluftkanal", "Schalldruck_Zuluft", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSchallLeistungQuellluftauslass", "Schalldruck_Quellluftauslass", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataElektrischeAnschlussleistung", "Anschlussleistung", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
        ' Stromaufnahme_max is formatted with Strom. The voltage and frequency rows that follow
        ' use VNenn, as noted above.
        AddIdTextWithValue("TechDataStrom", "Stromaufnahme_max", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSpannung", "Spannung", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSpannungsfrequenz", "Frequenz", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        ' G_Gesamt closes the device block for PV. PV has no water-content row, and that row is
        ' the only difference from PVH.
        AddIdTextWithValue("TechDataGewicht", "G_Gesamt", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)

        ' The blank line ends the device block before the red TechDataTitelHeizen heading.
        AddText("", EFont.Normal, EColor.Normal, True)
        '===========================Heizen=======================
        AddIdText("TechDataTitelHeizen", EFont.Bold, EColor.Red, True, True)
        AddIdTextWithValue("TechDataVtemp", "T_Vorlauf_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataRtemp", "T_Ruecklauf_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        ' Heizleistung and T_Zuluft use the Strom preset, while the flow and return temperatures
        ' above use VNenn.
        AddIdTextWithValue("TechDataLeistungheiz", "Heizleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataTzuluft", "T_Zuluft", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataMwasser", "Wassermenge_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataDpwasser", "Druckverlust_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        ' Two RWZ rows follow each other: RWZ_Heizen_Nom under TechDataRueckwaermzahlNominal, then
        ' RWZ_Heizen under TechDataRueckwaermzahl.
        AddIdTextWithValue("TechDataRueckwaermzahlNominal", "RWZ_Heizen_Nom", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataRueckwaermzahl", "RWZ_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddText("", EFont.Normal, EColor.Normal, True)

        '==================Leistungsdaten==========================
        AddIdText("TechDataTitelLeistungsdatenGesamt", EFont.Bold, EColor.Normal, True, True)
        AddText("", EFont.Normal, EColor.Normal, True)
        '==================Leistungsdaten Heizen=========================
        AddIdText("TechDataTitelLeistungsdatenHeizen", EFont.Bold, EColor.Red, True, True)
        ' All four rows of this subsection use the Strom preset. The same four keys recur in the
        ' Heizen subsection of every ProcessVent and RoofVent unit method.
        AddIdTextWithValue("TechDataInstallierteHeizleistung", "InstallierteHeizleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataLueftungsWaermebedarf", "LueftungsWaermebedarf", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataEnergieRueckgewinnung_Heizen", "EnergieRueckgewinnung_Heizen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataDeckungTransmission_Heizen", "DeckungTransmission_Heizen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        ' Each unit method ends its last section with a blank line, and FillData adds one more
        ' after the family method returns.
        AddText("", EFont.Normal, EColor.Normal, True)

        ' Always True; there is no path that reports failure.
        Return True
    End Function
#End Region

#Region "PVH"
    'Ueberarbeitung OK
    Private Function FillDataPVH() As Boolean
        '=================== Geraetedaten =================
        AddIdTextWithValue("TechDataGtyp", "Gtyp", CFormatHelper.EFormat.N, EFont.Bold, EColor.Normal, True)
        ' PVH repeats the PV layout. The only addition is the water-content row at the end of the
        ' device block.
        AddHinweis("TechDataHinweis", "Hinweis", EFont.Normal, EColor.Normal)

        AddIdTextWithValue("TechDataVolumenstromNominal", "V_Nenn", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataVolumenstrom", "Volumenstrom", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataElektrischeLeistung", "ElektrischeLeistung", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSchallLeistungAussenluftkanal", "Schalldruck_Aussenluft", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSchallLeistungZuluftkanal", "Schalldruck_Zuluft", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSchallLeistungQuellluftauslass", "Schalldruck_Quellluftauslass", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataElektrischeAnschlussleistung", "Anschlussleistung", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataStrom", "Stromaufnahme_max", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSpannung", "Spannung", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSpannungsfrequenz", "Frequenz", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataGewicht", "G_Gesamt", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        ' Uses the label TechDataWasserinhaltHeizen with the key Wasserinhalt_Register. PVC reads
        ' the same key under a different label.
        AddIdTextWithValue("TechDataWasserinhaltHeizen", "Wasserinhalt_Register", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)

        AddText("", EFont.Normal, EColor.Normal, True)
        '===========================Heizen=======================
        AddIdText("TechDataTitelHeizen", EFont.Bold, EColor.Red, True, True)
        ' The Heizen section is identical to PV, key for key.
        AddIdTextWithValue("TechDataVtemp", "T_Vorlauf_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataRtemp", "T_Ruecklauf_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataLeistungheiz", "Heizleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataTzuluft", "T_Zuluft", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataMwasser", "Wassermenge_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataDpwasser", "Druckverlust_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataRueckwaermzahlNominal", "RWZ_Heizen_Nom", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataRueckwaermzahl", "RWZ_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddText("", EFont.Normal, EColor.Normal, True)

        '==================Leistungsdaten==========================
        AddIdText("TechDataTitelLeistungsdatenGesamt", EFont.Bold, EColor.Normal, True, True)
        AddText("", EFont.Normal, EColor.Normal, True)
        '==================Leistungsdaten Heizen=========================
        AddIdText("TechDataTitelLeistungsdatenHeizen", EFont.Bold, EColor.Red, True, True)
        AddIdTextWithValue("TechDataInstallierteHeizleistung", "InstallierteHeizleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataLueftungsWaermebedarf", "LueftungsWaermebedarf", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataEnergieRueckgewinnung_Heizen", "EnergieRueckgewinnung_Heizen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataDeckungTransmission_Heizen", "DeckungTransmission_Heizen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddText("", EFont.Normal, EColor.Normal, True)

        ' Always True, as for PV.
        Return True
    End Function
#End Region

#Region "PVC"
    'Ueberarbeitung OK
    Private Function FillDataPVC() As Boolean
        ' PVC is the ProcessVent variant with both a Heizen and a Kuehlen section. Its device
        ' block matches PVH except for the water-content label.
        AddIdTextWithValue("TechDataGtyp", "Gtyp", CFormatHelper.EFormat.N, EFont.Bold, EColor.Normal, True)
        AddHinweis("TechDataHinweis", "Hinweis", EFont.Normal, EColor.Normal)

        AddIdTextWithValue("TechDataVolumenstromNominal", "V_Nenn", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataVolumenstrom", "Volumenstrom", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataElektrischeLeistung", "ElektrischeLeistung", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSchallLeistungAussenluftkanal", "Schalldruck_Aussenluft", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSchallLeistungZuluftkanal", "Schalldruck_Zuluft", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSchallLeistungQuellluftauslass", "Schalldruck_Quellluftauslass", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataElektrischeAnschlussleistung", "Anschlussleistung", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataStrom", "Stromaufnahme_max", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSpannung", "Spannung", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSpannungsfrequenz", "Frequenz", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataGewicht", "G_Gesamt", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        ' Same key Wasserinhalt_Register as PVH, but labelled TechDataWasserinhaltHeizenKuehlen,
        ' so one value stands for a single register used by both sections.
        AddIdTextWithValue("TechDataWasserinhaltHeizenKuehlen", "Wasserinhalt_Register", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)

        AddText("", EFont.Normal, EColor.Normal, True)
        '===========================Heizen=======================
        AddIdText("TechDataTitelHeizen", EFont.Bold, EColor.Red, True, True)
        ' The Heizen rows here match PV and PVH exactly.
        AddIdTextWithValue("TechDataVtemp", "T_Vorlauf_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataRtemp", "T_Ruecklauf_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataLeistungheiz", "Heizleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataTzuluft", "T_Zuluft", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataMwasser", "Wassermenge_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataDpwasser", "Druckverlust_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataRueckwaermzahlNominal", "RWZ_Heizen_Nom", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataRueckwaermzahl", "RWZ_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddText("", EFont.Normal, EColor.Normal, True)

        '===========================Kuehlen============================
        AddIdText("TechDataTitelKuehlen", EFont.Bold, EColor.Blue, True, True)
        AddIdTextWithValue("TechDataVtemp", "T_Vorlauf_Kuehlen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataRtemp", "T_Ruecklauf_Kuehlen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        ' Sensible, latent and total cooling power come as three rows, each under its own label
        ' and key.
        AddIdTextWithValue("TechDataLeistungsensibelkuehl", "Kuehlleistung_sensibel", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataLeistunglatentkuehl", "Kuehlleistung_latent", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataLeistungkuehl", "Kuehlleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataTzuluft", "T_Zuluft_Kuehlen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataMwasser", "Wassermenge_Kuehlen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataDpwasser", "Druckverlust_Kuehlen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        ' Kondensatmenge has no heating counterpart and appears only in Kuehlen sections.
        AddIdTextWithValue("TechDataMkondens", "Kondensatmenge", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        ' The cooling section has a single RWZ row, keyed RWZ_Kuehlen under the same
        ' TechDataRueckwaermzahl label as heating. There is no nominal row for cooling.
        AddIdTextWithValue("TechDataRueckwaermzahl", "RWZ_Kuehlen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddText("", EFont.Normal, EColor.Normal, True)

        '==================Leistungsdaten==========================
        AddIdText("TechDataTitelLeistungsdatenGesamt", EFont.Bold, EColor.Normal, True, True)
        AddText("", EFont.Normal, EColor.Normal, True)
        '==================Leistungsdaten Heizen=========================
        AddIdText("TechDataTitelLeistungsdatenHeizen", EFont.Bold, EColor.Red, True, True)
        AddIdTextWithValue("TechDataInstallierteHeizleistung", "InstallierteHeizleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataLueftungsWaermebedarf", "LueftungsWaermebedarf", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataEnergieRueckgewinnung_Heizen", "EnergieRueckgewinnung_Heizen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataDeckungTransmission_Heizen", "DeckungTransmission_Heizen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddText("", EFont.Normal, EColor.Normal, True)

        '==================Leistungsdaten Kuehlen=========================
        AddIdText("TechDataTitelLeistungsdatenKuehlen", EFont.Bold, EColor.Blue, True, True)
        AddIdTextWithValue("TechDataInstallierteKaelteleistung", "InstallierteKaelteleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataLueftungsKaeltebedarf_sensibel", "LueftungsKaeltebedarf_sensibel", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataEnergieRueckgewinnung_Kuehlen", "EnergieRueckgewinnung_Kuehlen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataDeckungTransmission_Kuehlen", "DeckungTransmission_Kuehlen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        ' Final blank line before control returns to FillDataProcessVent.
        AddText("", EFont.Normal, EColor.Normal, True)

        ' Always True.
        Return True
    End Function
#End Region
#End Region

#Region "RoofVent"
    'Ueberarbeitung OK alle Fälle erledigt
    Private Function FillDataRoofVent() As Boolean
        '==================== Allgemeine Daten =======================
        AddIdText("TechDataTitel", EFont.Bold, EColor.Normal, True, True)
        ' The same title and blank line as in FillDataProcessVent, written before the unit type is
        ' checked.
        AddText("", EFont.Normal, EColor.Normal, True)

        ' Five RoofVent unit types are handled: R, RH, RC, RHC and RP. CType fails here exactly as
        ' in FillDataProcessVent if the "Device" input is not a TDeviceDescription.
        Select Case CType(m_oResult.oInput.Input.Value("Device"), TDeviceDescription).UnitType
            Case ERoofVentDeviceTypes.R
                FillDataR()
            Case ERoofVentDeviceTypes.RH
                FillDataRH()
            Case ERoofVentDeviceTypes.RC
                FillDataRC()
            Case ERoofVentDeviceTypes.RHC
                FillDataRHC()
            Case ERoofVentDeviceTypes.RP
                FillDataRP()
            Case Else
                ' Any other RoofVent unit type leaves only the title and blank line, followed by
                ' whatever AddNotImplemented writes.
                Return AddNotImplemented()
        End Select

        ' Reached only after one of the five unit methods has run.
        Return True
    End Function

#Region "R"
    'Ueberarbeitung OK
    Private Function FillDataR() As Boolean
        '==================== Gerätedaten =======================
        AddIdTextWithValue("TechDataGtyp", "Gtyp", CFormatHelper.EFormat.N, EFont.Bold, EColor.Normal, True)
        ' R starts with the same Gtyp and Hinweis rows as ProcessVent. Its device block then adds
        ' an area row, four sound rows, and four spacing rows.
        AddHinweis("TechDataHinweis", "Hinweis", EFont.Normal, EColor.Normal)

        AddIdTextWithValue("TechDataVolumenstromNominal", "V_Nenn", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataVolumenstrom", "Volumenstrom", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataElektrischeLeistung", "ElektrischeLeistung", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
        ' BeaufschlagteFlaeche appears in RoofVent, TopVent and TopVentGas device blocks but not
        ' in ProcessVent.
        AddIdTextWithValue("TechDataFlaeche", "BeaufschlagteFlaeche", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        ' RoofVent uses four sound rows with TechDataSchall* labels, keyed Aussenluft, Abluft,
        ' Zuluft and Fortluft. These labels differ from the ProcessVent TechDataSchallLeistung*
        ' ids.
        AddIdTextWithValue("TechDataSchallAussenluft", "Schalldruck_Aussenluft", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSchallAbluft", "Schalldruck_Abluft", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSchallZuluft", "Schalldruck_Zuluft", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSchallFortluft", "Schalldruck_Fortluft", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataElektrischeAnschlussleistung", "Anschlussleistung", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataStrom", "Stromaufnahme_max", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSpannung", "Spannung", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSpannungsfrequenz", "Frequenz", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataGewicht", "G_Gesamt", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        ' Wall and unit spacing maxima and minima. These four rows appear in every RoofVent and
        ' most TopVent device blocks; TV_TW writes them only for TV.
        AddIdTextWithValue("TechDataWabstandmax", "Wandabstand_max", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataWabstandmin", "Wandabstand_min", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataGabstandmax", "Geraeteabstand_max", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataGabstandmin", "Geraeteabstand_min", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddText("", EFont.Normal, EColor.Normal, True)

        '===========================Heizen=======================
        AddIdText("TechDataTitelHeizen", EFont.Bold, EColor.Red, True, True)
        AddIdTextWithValue("TechDataVtemp", "T_Vorlauf_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataRtemp", "T_Ruecklauf_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataLeistungheiz", "Heizleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataTzuluft", "T_Zuluft", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        ' Ausblashoehe with the Strom preset comes right after supply temperature in every
        ' RoofVent Heizen section.
        AddIdTextWithValue("TechDataAusblasmax", "Ausblashoehe", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataMwasser", "Wassermenge_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataDpwasser", "Druckverlust_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataRueckwaermzahlNominal", "RWZ_Heizen_Nom", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataRueckwaermzahl", "RWZ_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        ' R has no Kuehlen section, so the overall performance block follows directly.
        AddText("", EFont.Normal, EColor.Normal, True)

        '==================Leistungsdaten==========================
        AddIdText("TechDataTitelLeistungsdatenGesamt", EFont.Bold, EColor.Normal, True, True)
        AddText("", EFont.Normal, EColor.Normal, True)
        '==================Leistungsdaten Heizen=========================
        AddIdText("TechDataTitelLeistungsdatenHeizen", EFont.Bold, EColor.Red, True, True)
        ' Same four heating performance keys as ProcessVent.
        AddIdTextWithValue("TechDataInstallierteHeizleistung", "InstallierteHeizleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataLueftungsWaermebedarf", "LueftungsWaermebedarf", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataEnergieRueckgewinnung_Heizen", "EnergieRueckgewinnung_Heizen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataDeckungTransmission_Heizen", "DeckungTransmission_Heizen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddText("", EFont.Normal, EColor.Normal, True)

        ' Always True.
        Return True
    End Function
#End Region

#Region "RH"
    'Ueberarbeitung OK alle Fälle erledigt
    Private Function FillDataRH() As Boolean
        '==================== Apparateeigentliche Daten Heizen =======================
        AddIdTextWithValue("TechDataGtyp", "Gtyp", CFormatHelper.EFormat.N, EFont.Bold, EColor.Normal, True)
        ' RH matches R row for row except for the added water-content row.
        AddHinweis("TechDataHinweis", "Hinweis", EFont.Normal, EColor.Normal)

        AddIdTextWithValue("TechDataVolumenstromNominal", "V_Nenn", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataVolumenstrom", "Volumenstrom", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataElektrischeLeistung", "ElektrischeLeistung", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataFlaeche", "BeaufschlagteFlaeche", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSchallAussenluft", "Schalldruck_Aussenluft", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSchallAbluft", "Schalldruck_Abluft", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSchallZuluft", "Schalldruck_Zuluft", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSchallFortluft", "Schalldruck_Fortluft", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataElektrischeAnschlussleistung", "Anschlussleistung", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataStrom", "Stromaufnahme_max", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSpannung", "Spannung", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSpannungsfrequenz", "Frequenz", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataGewicht", "G_Gesamt", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        ' Heating-only register, so the Heizen label is used with the plain Wasserinhalt_Register
        ' key, as in PVH.
        AddIdTextWithValue("TechDataWasserinhaltHeizen", "Wasserinhalt_Register", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataWabstandmax", "Wandabstand_max", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataWabstandmin", "Wandabstand_min", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataGabstandmax", "Geraeteabstand_max", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataGabstandmin", "Geraeteabstand_min", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddText("", EFont.Normal, EColor.Normal, True)

        '===========================Heizen=======================
        AddIdText("TechDataTitelHeizen", EFont.Bold, EColor.Red, True, True)
        ' The Heizen section is identical to R.
        AddIdTextWithValue("TechDataVtemp", "T_Vorlauf_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataRtemp", "T_Ruecklauf_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataLeistungheiz", "Heizleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataTzuluft", "T_Zuluft", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataAusblasmax", "Ausblashoehe", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataMwasser", "Wassermenge_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataDpwasser", "Druckverlust_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataRueckwaermzahlNominal", "RWZ_Heizen_Nom", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataRueckwaermzahl", "RWZ_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddText("", EFont.Normal, EColor.Normal, True)

        '==================Leistungsdaten==========================
        AddIdText("TechDataTitelLeistungsdatenGesamt", EFont.Bold, EColor.Normal, True, True)
        AddText("", EFont.Normal, EColor.Normal, True)
        '==================Leistungsdaten Heizen=========================
        AddIdText("TechDataTitelLeistungsdatenHeizen", EFont.Bold, EColor.Red, True, True)
        AddIdTextWithValue("TechDataInstallierteHeizleistung", "InstallierteHeizleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataLueftungsWaermebedarf", "LueftungsWaermebedarf", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataEnergieRueckgewinnung_Heizen", "EnergieRueckgewinnung_Heizen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataDeckungTransmission_Heizen", "DeckungTransmission_Heizen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddText("", EFont.Normal, EColor.Normal, True)

        ' Always True.
        Return True
    End Function
#End Region

#Region "RC"
    'Ueberarbeitung OK alle Fälle erledigt
    Private Function FillDataRC() As Boolean
        '==================== Grundgerät daten =======================
        AddIdTextWithValue("TechDataGtyp", "Gtyp", CFormatHelper.EFormat.N, EFont.Bold, EColor.Normal, True)
        ' RC matches RH in the device block, except that the single register carries the combined
        ' label.
        AddHinweis("TechDataHinweis", "Hinweis", EFont.Normal, EColor.Normal)

        AddIdTextWithValue("TechDataVolumenstromNominal", "V_Nenn", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataVolumenstrom", "Volumenstrom", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataElektrischeLeistung", "ElektrischeLeistung", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataFlaeche", "BeaufschlagteFlaeche", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSchallAussenluft", "Schalldruck_Aussenluft", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSchallAbluft", "Schalldruck_Abluft", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSchallZuluft", "Schalldruck_Zuluft", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSchallFortluft", "Schalldruck_Fortluft", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataElektrischeAnschlussleistung", "Anschlussleistung", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataStrom", "Stromaufnahme_max", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSpannung", "Spannung", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSpannungsfrequenz", "Frequenz", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataGewicht", "G_Gesamt", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        ' As in PVC: the plain key with the TechDataWasserinhaltHeizenKuehlen label. Compare RHC,
        ' which splits this into two rows.
        AddIdTextWithValue("TechDataWasserinhaltHeizenKuehlen", "Wasserinhalt_Register", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataWabstandmax", "Wandabstand_max", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataWabstandmin", "Wandabstand_min", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataGabstandmax", "Geraeteabstand_max", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataGabstandmin", "Geraeteabstand_min", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddText("", EFont.Normal, EColor.Normal, True)

        '===========================Heizen=======================
        AddIdText("TechDataTitelHeizen", EFont.Bold, EColor.Red, True, True)
        AddIdTextWithValue("TechDataVtemp", "T_Vorlauf_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataRtemp", "T_Ruecklauf_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataLeistungheiz", "Heizleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataTzuluft", "T_Zuluft", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataAusblasmax", "Ausblashoehe", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataMwasser", "Wassermenge_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataDpwasser", "Druckverlust_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataRueckwaermzahlNominal", "RWZ_Heizen_Nom", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataRueckwaermzahl", "RWZ_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddText("", EFont.Normal, EColor.Normal, True)

        '===========================Kuehlen============================
        AddIdText("TechDataTitelKuehlen", EFont.Bold, EColor.Blue, True, True)
        AddIdTextWithValue("TechDataVtemp", "T_Vorlauf_Kuehlen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataRtemp", "T_Ruecklauf_Kuehlen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataLeistungsensibelkuehl", "Kuehlleistung_sensibel", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataLeistunglatentkuehl", "Kuehlleistung_latent", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataLeistungkuehl", "Kuehlleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataTzuluft", "T_Zuluft_Kuehlen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataMwasser", "Wassermenge_Kuehlen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataDpwasser", "Druckverlust_Kuehlen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataMkondens", "Kondensatmenge", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataRueckwaermzahl", "RWZ_Kuehlen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddText("", EFont.Normal, EColor.Normal, True)

        '==================Leistungsdaten==========================
        AddIdText("TechDataTitelLeistungsdatenGesamt", EFont.Bold, EColor.Normal, True, True)
        AddText("", EFont.Normal, EColor.Normal, True)
        '==================Leistungsdaten Heizen=========================
        AddIdText("TechDataTitelLeistungsdatenHeizen", EFont.Bold, EColor.Red, True, True)
        AddIdTextWithValue("TechDataInstallierteHeizleistung", "InstallierteHeizleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataLueftungsWaermebedarf", "LueftungsWaermebedarf", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataEnergieRueckgewinnung_Heizen", "EnergieRueckgewinnung_Heizen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataDeckungTransmission_Heizen", "DeckungTransmission_Heizen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddText("", EFont.Normal, EColor.Normal, True)

        '==================Leistungsdaten Kuehlen=========================
        AddIdText("TechDataTitelLeistungsdatenKuehlen", EFont.Bold, EColor.Blue, True, True)
        AddIdTextWithValue("TechDataInstallierteKaelteleistung", "InstallierteKaelteleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataLueftungsKaeltebedarf_sensibel", "LueftungsKaeltebedarf_sensibel", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataEnergieRueckgewinnung_Kuehlen", "EnergieRueckgewinnung_Kuehlen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataDeckungTransmission_Kuehlen", "DeckungTransmission_Kuehlen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddText("", EFont.Normal, EColor.Normal, True)

        ' Always True.
        Return True
    End Function
#End Region

#Region "RHC"
    'Ueberarbeitung OK alle Fälle erledigt
    Private Function FillDataRHC() As Boolean
        '==================== Grundgerät daten =======================
        AddIdTextWithValue("TechDataGtyp", "Gtyp", CFormatHelper.EFormat.N, EFont.Bold, EColor.Normal, True)
        ' RHC is the RoofVent type with separate heating and cooling registers. It differs from RC
        ' only in the water-content rows.
        AddHinweis("TechDataHinweis", "Hinweis", EFont.Normal, EColor.Normal)

        AddIdTextWithValue("TechDataVolumenstromNominal", "V_Nenn", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataVolumenstrom", "Volumenstrom", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataElektrischeLeistung", "ElektrischeLeistung", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataFlaeche", "BeaufschlagteFlaeche", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSchallAussenluft", "Schalldruck_Aussenluft", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSchallAbluft", "Schalldruck_Abluft", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSchallZuluft", "Schalldruck_Zuluft", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSchallFortluft", "Schalldruck_Fortluft", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataElektrischeAnschlussleistung", "Anschlussleistung", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataStrom", "Stromaufnahme_max", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSpannung", "Spannung", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSpannungsfrequenz", "Frequenz", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataGewicht", "G_Gesamt", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        ' Two rows replace RC's single one. Each uses a register-specific key,
        ' Wasserinhalt_Register_Heizen and Wasserinhalt_Register_Kuehlen, instead of the plain
        ' Wasserinhalt_Register key.
        AddIdTextWithValue("TechDataWasserinhaltHeizen", "Wasserinhalt_Register_Heizen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataWasserinhaltKuehlen", "Wasserinhalt_Register_Kuehlen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataWabstandmax", "Wandabstand_max", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataWabstandmin", "Wandabstand_min", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataGabstandmax", "Geraeteabstand_max", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataGabstandmin", "Geraeteabstand_min", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddText("", EFont.Normal, EColor.Normal, True)

        '===========================Heizen=======================
        AddIdText("TechDataTitelHeizen", EFont.Bold, EColor.Red, True, True)
        ' The Heizen and Kuehlen sections below are the same as in RC.
        AddIdTextWithValue("TechDataVtemp", "T_Vorlauf_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataRtemp", "T_Ruecklauf_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataLeistungheiz", "Heizleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataTzuluft", "T_Zuluft", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataAusblasmax", "Ausblashoehe", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataMwasser", "Wassermenge_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataDpwasser", "Druckverlust_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataRueckwaermzahlNominal", "RWZ_Heizen_Nom", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataRueckwaermzahl", "RWZ_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddText("", EFont.Normal, EColor.Normal, True)

        '===========================Kuehlen============================
        AddIdText("TechDataTitelKuehlen", EFont.Bold, EColor.Blue, True, True)
        AddIdTextWithValue("TechDataVtemp", "T_Vorlauf_Kuehlen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataRtemp", "T_Ruecklauf_Kuehlen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataLeistungsensibelkuehl", "Kuehlleistung_sensibel", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataLeistunglatentkuehl", "Kuehlleistung_latent", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataLeistungkuehl", "Kuehlleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataTzuluft", "T_Zuluft_Kuehlen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataMwasser", "Wassermenge_Kuehlen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataDpwasser", "Druckverlust_Kuehlen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataMkondens", "Kondensatmenge", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataRueckwaermzahl", "RWZ_Kuehlen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddText("", EFont.Normal, EColor.Normal, True)

        '==================Leistungsdaten==========================
        AddIdText("TechDataTitelLeistungsdatenGesamt", EFont.Bold, EColor.Normal, True, True)
        AddText("", EFont.Normal, EColor.Normal, True)
        '==================Leistungsdaten Heizen=========================
        AddIdText("TechDataTitelLeistungsdatenHeizen", EFont.Bold, EColor.Red, True, True)
        AddIdTextWithValue("TechDataInstallierteHeizleistung", "InstallierteHeizleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataLueftungsWaermebedarf", "LueftungsWaermebedarf", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataEnergieRueckgewinnung_Heizen", "EnergieRueckgewinnung_Heizen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataDeckungTransmission_Heizen", "DeckungTransmission_Heizen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddText("", EFont.Normal, EColor.Normal, True)

        '==================Leistungsdaten Kuehlen=========================
        AddIdText("TechDataTitelLeistungsdatenKuehlen", EFont.Bold, EColor.Blue, True, True)
        AddIdTextWithValue("TechDataInstallierteKaelteleistung", "InstallierteKaelteleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataLueftungsKaeltebedarf_sensibel", "LueftungsKaeltebedarf_sensibel", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataEnergieRueckgewinnung_Kuehlen", "EnergieRueckgewinnung_Kuehlen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataDeckungTransmission_Kuehlen", "DeckungTransmission_Kuehlen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddText("", EFont.Normal, EColor.Normal, True)

        ' Always True.
        Return True
    End Function
#End Region

#Region "RP"
    'Ueberarbeitung OK alle Fälle erledigt
    Private Function FillDataRP() As Boolean
        ' CBool turns the stored value into a flag. A Nothing value gives False, and a value with
        ' no Boolean conversion throws InvalidCastException before any row is written. The two
        ' flags decide which optional rows appear in the device block and the Heizen section.
        Dim bWaterRegister As Boolean = CBool(m_oResult.oResults.Value("ZusRegister_Wasser"))
        ' Read together with bWaterRegister. Neither flag changes the Kuehlen or performance
        ' sections.
        Dim bELRegister As Boolean = CBool(m_oResult.oResults.Value("ZusRegister_EL"))

        '=================== Geraetedaten =================
        AddIdTextWithValue("TechDataGtyp", "Gtyp", CFormatHelper.EFormat.N, EFont.Bold, EColor.Normal, True)
        ' The RP device block has no V_Nenn row. It goes straight from Hinweis to Volumenstrom.
        AddHinweis("TechDataHinweis", "Hinweis", EFont.Normal, EColor.Normal)

        AddIdTextWithValue("TechDataVolumenstrom", "Volumenstrom", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        ' The LG label variants reuse the keys of the other RoofVent types, ElektrischeLeistung
        ' here and Anschlussleistung, Stromaufnahme_max and G_Gesamt below. Only the label
        ' resource changes.
        AddIdTextWithValue("TechDataElektrischeLeistungLG", "ElektrischeLeistung", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataFlaeche", "BeaufschlagteFlaeche", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSchallAussenluft", "Schalldruck_Aussenluft", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSchallAbluft", "Schalldruck_Abluft", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSchallZuluft", "Schalldruck_Zuluft", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSchallFortluft", "Schalldruck_Fortluft", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        ' An extra sound row keyed Schalldruckpegel_WP, written after the four duct sound rows.
        AddIdTextWithValue("TechDataSchallWP", "Schalldruckpegel_WP", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)

        AddIdTextWithValue("TechDataElektrischeAnschlussleistungLG", "Anschlussleistung", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataStromLG", "Stromaufnahme_max", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)

        ' Both EL rows appear only when ZusRegister_EL converts to True. Otherwise the block moves
        ' straight on to the WP rows.
        If bELRegister = True Then
            AddIdTextWithValue("TechDataElektrischeAnschlussleistungEL", "Anschlussleistung_Elektroregister", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
            AddIdTextWithValue("TechDataStromEL", "Stromaufnahme_max_Elektroregister", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        End If

        ' This overload takes two key-and-format pairs. Text_Anzahl_WP with EFormat.N comes first,
        ' then the WP value with its preset. The same leading pair is repeated in all three WP
        ' rows, so a change to it must be made three times here and again in FillDataTP.
        AddIdTextWithValue("TechDataElektrischeAnschlussleistungWP", "Text_Anzahl_WP", CFormatHelper.EFormat.N, "Anschlussleistung_WP", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataStromWP", "Text_Anzahl_WP", CFormatHelper.EFormat.N, "Stromaufnahme_max_WP", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataAnlaufstromWP", "Text_Anzahl_WP", CFormatHelper.EFormat.N, "Anlaufstrom_WP", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)

        AddIdTextWithValue("TechDataSpannung", "Spannung", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSpannungsfrequenz", "Frequenz", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)

        ' The weight row is always written. The water-content row that follows depends on
        ' bWaterRegister and uses the _Heizen key, as in RHC.
        AddIdTextWithValue("TechDataGewichtLG", "G_Gesamt", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        If bWaterRegister = True Then
            AddIdTextWithValue("TechDataWasserinhaltHeizen", "Wasserinhalt_Register_Heizen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        End If
        ' G_WP and G_Kaeltemittel are written regardless of either flag.
        AddIdTextWithValue("TechDataGewichtWP", "G_WP", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataKaeltemittelmenge", "G_Kaeltemittel", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)

        AddIdTextWithValue("TechDataWabstandmax", "Wandabstand_max", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataWabstandmin", "Wandabstand_min", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataGabstandmax", "Geraeteabstand_max", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataGabstandmin", "Geraeteabstand_min", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)

        AddText("", EFont.Normal, EColor.Normal, True)
        '===========================Heizen=======================
        AddIdText("TechDataTitelHeizen", EFont.Bold, EColor.Red, True, True)

        ' The heating-power rows form a small truth table. Water only gives Heizleistung_Wasser,
        ' Heizleistung_WP and Heizleistung. EL only gives Heizleistung_EL, Heizleistung_WP and
        ' Heizleistung. Both flags give all four rows. Neither flag gives only the total
        ' Heizleistung row.
        If bWaterRegister = True Then
            AddIdTextWithValue("TechDataLeistungheizWasser", "Heizleistung_Wasser", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        End If
        If bELRegister = True Then
            AddIdTextWithValue("TechDataLeistungheizEL", "Heizleistung_EL", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        End If
        ' Or evaluates both Boolean operands; with plain flags the result equals OrElse. The WP
        ' share is listed only when another source exists alongside it.
        If (bWaterRegister = True) Or (bELRegister = True) Then
            AddIdTextWithValue("TechDataLeistungheizWP", "Heizleistung_WP", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        End If
        ' The total heating power row is unconditional and always follows any split rows.
        AddIdTextWithValue("TechDataLeistungheiz", "Heizleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)

        AddIdTextWithValue("TechDataTzuluft", "T_Zuluft", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataAusblasmax", "Ausblashoehe", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)

        ' With a water register, the flow and return temperatures come from the ZusRegister_ keys,
        ' not from T_Vorlauf_Heizen and T_Ruecklauf_Heizen as in the other RoofVent types. The
        ' water quantity and pressure-drop rows sit in the same block. Without the register none
        ' of the four rows is written.
        If bWaterRegister = True Then
            AddIdTextWithValue("TechDataVtemp", "ZusRegister_T_Vorlauf_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
            AddIdTextWithValue("TechDataRtemp", "ZusRegister_T_Ruecklauf_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
            AddIdTextWithValue("TechDataMwasser", "Wassermenge_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
            AddIdTextWithValue("TechDataDpwasser", "Druckverlust_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        End If

        ' Labelled TechDataElektrischeLeistungWP, as is the cooling row keyed
        ' ElektrischeLeistung_Kuehlen_WP further down.
        AddIdTextWithValue("TechDataElektrischeLeistungWP", "ElektrischeLeistung_Heizen_WP", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
        ' COP is formatted with the Qel preset, like the electrical power rows. EER in the Kuehlen
        ' section does the same.
        AddIdTextWithValue("TechDataCOP", "COP", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataRueckwaermzahlNominal", "RWZ_Heizen_Nom", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataRueckwaermzahl", "RWZ_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        ' The Heizen section ends with the two RWZ rows, as in the other RoofVent types.
        AddText("", EFont.Normal, EColor.Normal, True)
        '===========================Kuehlen============================
        AddIdText("TechDataTitelKuehlen", EFont.Bold, EColor.Blue, True, True)
        ' RP's Kuehlen section has no flow or return temperature, water quantity or pressure-drop
        ' rows, unlike RC and RHC. It adds WP power and EER instead.
        AddIdTextWithValue("TechDataLeistungsensibelkuehl", "Kuehlleistung_sensibel", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataLeistunglatentkuehl", "Kuehlleistung_latent", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataLeistungkuehl", "Kuehlleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataTzuluft", "T_Zuluft_Kuehlen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataMkondens", "Kondensatmenge", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataElektrischeLeistungWP", "ElektrischeLeistung_Kuehlen_WP", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataEER", "EER", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
        ' RWZ_Kuehlen is written without a nominal counterpart, as in the other cooling sections.
        AddIdTextWithValue("TechDataRueckwaermzahl", "RWZ_Kuehlen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddText("", EFont.Normal, EColor.Normal, True)

        '==================Leistungsdaten==========================
        AddIdText("TechDataTitelLeistungsdatenGesamt", EFont.Bold, EColor.Normal, True, True)
        AddText("", EFont.Normal, EColor.Normal, True)
        '==================Leistungsdaten Heizen=========================
        AddIdText("TechDataTitelLeistungsdatenHeizen", EFont.Bold, EColor.Red, True, True)
        ' The performance subsections use the same keys as RC and RHC and are written regardless
        ' of the register flags.
        AddIdTextWithValue("TechDataInstallierteHeizleistung", "InstallierteHeizleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataLueftungsWaermebedarf", "LueftungsWaermebedarf", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataEnergieRueckgewinnung_Heizen", "EnergieRueckgewinnung_Heizen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataDeckungTransmission_Heizen", "DeckungTransmission_Heizen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddText("", EFont.Normal, EColor.Normal, True)

        '==================Leistungsdaten Kuehlen=========================
        AddIdText("TechDataTitelLeistungsdatenKuehlen", EFont.Bold, EColor.Blue, True, True)
        AddIdTextWithValue("TechDataInstallierteKaelteleistung", "InstallierteKaelteleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataLueftungsKaeltebedarf_sensibel", "LueftungsKaeltebedarf_sensibel", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataEnergieRueckgewinnung_Kuehlen", "EnergieRueckgewinnung_Kuehlen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataDeckungTransmission_Kuehlen", "DeckungTransmission_Kuehlen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddText("", EFont.Normal, EColor.Normal, True)

        ' Always True.
        Return True
    End Function
#End Region
#End Region

#Region "TopVent"
    'Ueberarbeitung OK alle Fälle erledigt
    Private Function FillDataTopVent() As Boolean

        '==================== Allgemeine Daten =======================
        AddIdText("TechDataTitel", EFont.Bold, EColor.Normal, True, True)
        ' Same title and blank line as the other family methods. TopVent then groups its unit
        ' types so that several types share one unit method.
        AddText("", EFont.Normal, EColor.Normal, True)

        ' MH and TH go to one method; MC, MHC, TC and THC go to another; TP has its own; TV and TW
        ' share one. Shared methods that need the exact type read it again from the device
        ' description.
        Select Case CType(m_oResult.oInput.Input.Value("Device"), TDeviceDescription).UnitType
            Case ETopVentDeviceTypes.MH, ETopVentDeviceTypes.TH
                FillDataTH_MH()
            Case ETopVentDeviceTypes.MC, ETopVentDeviceTypes.MHC, ETopVentDeviceTypes.TC, ETopVentDeviceTypes.THC
                FillDataTC_THC_MC_MHC()
            Case ETopVentDeviceTypes.TP
                FillDataTP()
            Case ETopVentDeviceTypes.TV, ETopVentDeviceTypes.TW
                FillDataTV_TW()
            Case Else
                ' Any TopVent unit type not listed above ends in AddNotImplemented after the
                ' title.
                Return AddNotImplemented()
        End Select

        ' Reached only after one of the four TopVent unit methods has run.
        Return True
    End Function

#Region "TH_MH"
    'Ueberarbeitung OK
    Private Function FillDataTH_MH() As Boolean
        ' CBool of the stored MischluftBerechnung value. Nothing gives False, which selects the
        ' keyless TechDataQheizlueftung row below.
        Dim bMischluftBerechnung As Boolean = CBool(m_oResult.oResults.Value("MischluftBerechnung"))

        '=================== Geraetedaten =================
        AddIdTextWithValue("TechDataGtyp", "Gtyp", CFormatHelper.EFormat.N, EFont.Bold, EColor.Normal, True)
        AddHinweis("TechDataHinweis", "Hinweis", EFont.Normal, EColor.Normal)
        ' Here the second argument is text from GetFanSpeedAsText instead of a result key name,
        ' and it is paired with EFormat.DIRECT. Drehzahl goes through CInt first, which rounds a
        ' fractional value to the nearest even whole number (2.5 becomes 2), and the integer is
        ' then cast to EFanSpeed. Every TopVent and TopVentGas unit method writes this row in the
        ' third position.
        AddIdTextWithValue("TechDataDrehzahl", GetFanSpeedAsText(CType(CInt(m_oResult.oResults.Value("Drehzahl")), EFanSpeed)), CFormatHelper.EFormat.DIRECT, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataVolumenstromNominal", "V_Nenn", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataVolumenstrom", "Volumenstrom", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataElektrischeLeistung", "ElektrischeLeistung", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataFlaeche", "BeaufschlagteFlaeche", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        ' TopVent uses a single TechDataSchall row keyed Schalldruck_Zuluft in place of RoofVent's
        ' four sound rows.
        AddIdTextWithValue("TechDataSchall", "Schalldruck_Zuluft", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        ' TH and MH read the outside sound value from the key SchallAussen with EFormat.E. The TC
        ' group reads the same label from Schalldruck_Aussenluft.
        AddIdTextWithValue("TechDataSchallAussen", "SchallAussen", CFormatHelper.EFormat.E, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataElektrischeAnschlussleistung", "Anschlussleistung", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataStrom", "Stromaufnahme_max", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSpannung", "Spannung", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSpannungsfrequenz", "Frequenz", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataGewicht", "G_Gesamt", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        ' A heating-only register, so the Heizen label is paired with the plain
        ' Wasserinhalt_Register key.
        AddIdTextWithValue("TechDataWasserinhaltHeizen", "Wasserinhalt_Register", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataWabstandmax", "Wandabstand_max", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataWabstandmin", "Wandabstand_min", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataGabstandmax", "Geraeteabstand_max", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataGabstandmin", "Geraeteabstand_min", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)

        AddText("", EFont.Normal, EColor.Normal, True)
        '===========================Heizen=======================
        AddIdText("TechDataTitelHeizen", EFont.Bold, EColor.Red, True, True)
        AddIdTextWithValue("TechDataVtemp", "T_Vorlauf_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataRtemp", "T_Ruecklauf_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataLeistungheiz", "Heizleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataTzuluft", "T_Zuluft", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataAusblasmax", "Ausblashoehe", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataMwasser", "Wassermenge_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataDpwasser", "Druckverlust_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        ' TopVent Heizen sections have no RWZ rows and end after the pressure-drop row.
        AddText("", EFont.Normal, EColor.Normal, True)

        '==================Leistungsdaten==========================
        AddIdText("TechDataTitelLeistungsdatenGesamt", EFont.Bold, EColor.Normal, True, True)
        AddText("", EFont.Normal, EColor.Normal, True)
        '==================Leistungsdaten Heizen=========================
        AddIdText("TechDataTitelLeistungsdatenHeizen", EFont.Bold, EColor.Red, True, True)
        AddIdTextWithValue("TechDataInstallierteHeizleistung", "InstallierteHeizleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        ' The TechDataQheizlueftung row is written in both branches, so the page layout does not
        ' change with the flag. With MischluftBerechnung True it reads LueftungsWaermebedarf.
        ' Otherwise it passes no key and uses format E.
        If bMischluftBerechnung = True Then
            AddIdTextWithValue("TechDataQheizlueftung", "LueftungsWaermebedarf", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        Else
            AddIdTextWithValue("TechDataQheizlueftung", CStr(Nothing), CFormatHelper.EFormat.E, EFont.Normal, EColor.Normal, True)
        End If
        ' The transmission coverage row follows unconditionally.
        AddIdTextWithValue("TechDataDeckungTransmission_Heizen", "DeckungTransmission_Heizen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddText("", EFont.Normal, EColor.Normal, True)

        ' Always True.
        Return True
    End Function

#End Region

#Region "TC_THC_MC_MHC"
    'Ueberarbeitung OK TC, THC, MC, MHC
    Private Function FillDataTC_THC_MC_MHC() As Boolean
        ' Read before any row is written and used for both the heating and cooling ventilation
        ' rows near the end.
        Dim bMischluftBerechnung As Boolean = CBool(m_oResult.oResults.Value("MischluftBerechnung"))

        '=================== Geraetedaten =================
        Dim oDeviceDescr As TDeviceDescription = CType(m_oResult.oInput.Input.Value("Device"), TDeviceDescription)
        ' Only TC, THC, MC and MHC reach this method, so this one cast serves both Select blocks
        ' below.
        Dim eUnitType As ETopVentDeviceTypes = CType(oDeviceDescr.UnitType, ETopVentDeviceTypes)
        AddIdTextWithValue("TechDataGtyp", "Gtyp", CFormatHelper.EFormat.N, EFont.Bold, EColor.Normal, True)
        AddHinweis("TechDataHinweis", "Hinweis", EFont.Normal, EColor.Normal)
        AddIdTextWithValue("TechDataDrehzahl", GetFanSpeedAsText(CType(CInt(m_oResult.oResults.Value("Drehzahl")), EFanSpeed)), CFormatHelper.EFormat.DIRECT, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataVolumenstromNominal", "V_Nenn", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataVolumenstrom", "Volumenstrom", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataElektrischeLeistung", "ElektrischeLeistung", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataFlaeche", "BeaufschlagteFlaeche", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSchall", "Schalldruck_Zuluft", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        Select Case eUnitType
            Case ETopVentDeviceTypes.TC, ETopVentDeviceTypes.THC, ETopVentDeviceTypes.MC, ETopVentDeviceTypes.MHC
                ' All types routed here, TC, THC, MC and MHC, get the
                ' TechDataSchallAussen row, read from Schalldruck_Aussenluft with EFormat.E.
                ' Any other type falls to Case Else, and the row is left out.
                AddIdTextWithValue("TechDataSchallAussen", "Schalldruck_Aussenluft", CFormatHelper.EFormat.E, EFont.Normal, EColor.Normal, True)
            Case Else
        End Select
        ' The electrical rows are the same as for TH_MH.
        AddIdTextWithValue("TechDataElektrischeAnschlussleistung", "Anschlussleistung", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataStrom", "Stromaufnahme_max", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSpannung", "Spannung", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSpannungsfrequenz", "Frequenz", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataGewicht", "G_Gesamt", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)

        ' MC and TC get one water-content row with the combined label and the plain key. MHC and
        ' THC get separate _Heizen and _Kuehlen rows, the same split as RC against RHC. There is
        ' no Case Else, so any other type would write no water-content row at all.
        Select Case eUnitType
            Case ETopVentDeviceTypes.MC, ETopVentDeviceTypes.TC
                AddIdTextWithValue("TechDataWasserinhaltHeizenKuehlen", "Wasserinhalt_Register", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
            Case ETopVentDeviceTypes.MHC, ETopVentDeviceTypes.THC
                AddIdTextWithValue("TechDataWasserinhaltHeizen", "Wasserinhalt_Register_Heizen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
                AddIdTextWithValue("TechDataWasserinhaltKuehlen", "Wasserinhalt_Register_Kuehlen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        End Select

        ' The spacing rows are written for all four types handled here.
        AddIdTextWithValue("TechDataWabstandmax", "Wandabstand_max", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataWabstandmin", "Wandabstand_min", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataGabstandmax", "Geraeteabstand_max", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataGabstandmin", "Geraeteabstand_min", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)

        AddText("", EFont.Normal, EColor.Normal, True)
        '===========================Heizen=======================
        AddIdText("TechDataTitelHeizen", EFont.Bold, EColor.Red, True, True)
        ' The Heizen section is the same as TH_MH.
        AddIdTextWithValue("TechDataVtemp", "T_Vorlauf_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataRtemp", "T_Ruecklauf_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataLeistungheiz", "Heizleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataTzuluft", "T_Zuluft", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataAusblasmax", "Ausblashoehe", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataMwasser", "Wassermenge_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataDpwasser", "Druckverlust_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)

        AddText("", EFont.Normal, EColor.Normal, True)
        '===========================Kuehlen============================
        AddIdText("TechDataTitelKuehlen", EFont.Bold, EColor.Blue, True, True)
        ' The Kuehlen section reuses the heating labels with _Kuehlen keys, as in PVC and RC, and
        ' has no RWZ row.
        AddIdTextWithValue("TechDataVtemp", "T_Vorlauf_Kuehlen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataRtemp", "T_Ruecklauf_Kuehlen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataLeistungsensibelkuehl", "Kuehlleistung_sensibel", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataLeistunglatentkuehl", "Kuehlleistung_latent", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataLeistungkuehl", "Kuehlleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataTzuluft", "T_Zuluft_Kuehlen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataMwasser", "Wassermenge_Kuehlen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataDpwasser", "Druckverlust_Kuehlen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataMkondens", "Kondensatmenge", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)

        AddText("", EFont.Normal, EColor.Normal, True)

        '==================Leistungsdaten==========================
        AddIdText("TechDataTitelLeistungsdatenGesamt", EFont.Bold, EColor.Normal, True, True)
        AddText("", EFont.Normal, EColor.Normal, True)
        '==================Leistungsdaten Heizen=========================
        AddIdText("TechDataTitelLeistungsdatenHeizen", EFont.Bold, EColor.Red, True, True)
        AddIdTextWithValue("TechDataInstallierteHeizleistung", "InstallierteHeizleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        ' The same switch as in TH_MH: a keyed row when MischluftBerechnung is True, otherwise a
        ' keyless row with format E.
        If bMischluftBerechnung = True Then
            AddIdTextWithValue("TechDataQheizlueftung", "LueftungsWaermebedarf", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        Else
            AddIdTextWithValue("TechDataQheizlueftung", CStr(Nothing), CFormatHelper.EFormat.E, EFont.Normal, EColor.Normal, True)
        End If
        AddIdTextWithValue("TechDataDeckungTransmission_Heizen", "DeckungTransmission_Heizen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddText("", EFont.Normal, EColor.Normal, True)

        '==================Leistungsdaten Kuehlen=========================
        AddIdText("TechDataTitelLeistungsdatenKuehlen", EFont.Bold, EColor.Blue, True, True)
        AddIdTextWithValue("TechDataInstallierteKaelteleistung", "InstallierteKaelteleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        ' The same flag drives the cooling ventilation row: LueftungsKaeltebedarf_sensibel when
        ' True, no key with format E otherwise. With the flag False, both ventilation rows are
        ' keyless.
        If bMischluftBerechnung = True Then
            AddIdTextWithValue("TechDataQkuehllueftung", "LueftungsKaeltebedarf_sensibel", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        Else
            AddIdTextWithValue("TechDataQkuehllueftung", CStr(Nothing), CFormatHelper.EFormat.E, EFont.Normal, EColor.Normal, True)
        End If
        AddIdTextWithValue("TechDataDeckungTransmission_Kuehlen", "DeckungTransmission_Kuehlen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddText("", EFont.Normal, EColor.Normal, True)

        ' Always True.
        Return True
    End Function

#End Region

#Region "TP"
    'Ueberarbeitung OK
    Private Function FillDataTP() As Boolean
        ' CBool as in FillDataRP: Nothing gives False, and a value with no Boolean conversion
        ' throws InvalidCastException before any output.
        Dim bWaterRegister As Boolean = CBool(m_oResult.oResults.Value("ZusRegister_Wasser"))
        Dim bELRegister As Boolean = CBool(m_oResult.oResults.Value("ZusRegister_EL"))

        '=================== Geraetedaten =================
        AddIdTextWithValue("TechDataGtyp", "Gtyp", CFormatHelper.EFormat.N, EFont.Bold, EColor.Normal, True)
        AddHinweis("TechDataHinweis", "Hinweis", EFont.Normal, EColor.Normal)
        ' The Drehzahl row is written as in the other TopVent methods. After it, TP omits the
        ' V_Nenn row, as RP does.
        AddIdTextWithValue("TechDataDrehzahl", GetFanSpeedAsText(CType(CInt(m_oResult.oResults.Value("Drehzahl")), EFanSpeed)), CFormatHelper.EFormat.DIRECT, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataVolumenstrom", "Volumenstrom", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataElektrischeLeistungLG", "ElektrischeLeistung", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataFlaeche", "BeaufschlagteFlaeche", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSchall", "Schalldruck_Zuluft", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        ' TP has the supply sound row plus the WP sound row, but no outside sound row.
        AddIdTextWithValue("TechDataSchallWP", "Schalldruckpegel_WP", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)

        ' The LG and EL rows follow the same rules as FillDataRP: the EL pair appears only when
        ' ZusRegister_EL is True.
        AddIdTextWithValue("TechDataElektrischeAnschlussleistungLG", "Anschlussleistung", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataStromLG", "Stromaufnahme_max", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)

        If bELRegister = True Then
            AddIdTextWithValue("TechDataElektrischeAnschlussleistungEL", "Anschlussleistung_Elektroregister", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
            AddIdTextWithValue("TechDataStromEL", "Stromaufnahme_max_Elektroregister", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        End If

        ' Three two-pair rows led by Text_Anzahl_WP with EFormat.N, identical to the RP ones.
        AddIdTextWithValue("TechDataElektrischeAnschlussleistungWP", "Text_Anzahl_WP", CFormatHelper.EFormat.N, "Anschlussleistung_WP", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataStromWP", "Text_Anzahl_WP", CFormatHelper.EFormat.N, "Stromaufnahme_max_WP", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataAnlaufstromWP", "Text_Anzahl_WP", CFormatHelper.EFormat.N, "Anlaufstrom_WP", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)

        AddIdTextWithValue("TechDataSpannung", "Spannung", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSpannungsfrequenz", "Frequenz", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)

        ' The register-dependent water-content row sits between the unit weight and the WP weight,
        ' in the same order as RP.
        AddIdTextWithValue("TechDataGewichtLG", "G_Gesamt", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        If bWaterRegister = True Then
            AddIdTextWithValue("TechDataWasserinhaltHeizen", "Wasserinhalt_Register_Heizen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        End If
        AddIdTextWithValue("TechDataGewichtWP", "G_WP", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataKaeltemittelmenge", "G_Kaeltemittel", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataWabstandmax", "Wandabstand_max", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataWabstandmin", "Wandabstand_min", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataGabstandmax", "Geraeteabstand_max", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataGabstandmin", "Geraeteabstand_min", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)

        AddText("", EFont.Normal, EColor.Normal, True)
        '===========================Heizen=======================
        AddIdText("TechDataTitelHeizen", EFont.Bold, EColor.Red, True, True)

        ' Same truth table as FillDataRP: split rows for water, EL and WP as the flags allow, then
        ' the unconditional total.
        If bWaterRegister = True Then
            AddIdTextWithValue("TechDataLeistungheizWasser", "Heizleistung_Wasser", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        End If

        If bELRegister = True Then
            AddIdTextWithValue("TechDataLeistungheizEL", "Heizleistung_EL", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        End If
        If (bWaterRegister = True) Or (bELRegister = True) Then
            AddIdTextWithValue("TechDataLeistungheizWP", "Heizleistung_WP", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        End If

        AddIdTextWithValue("TechDataLeistungheiz", "Heizleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataTzuluft", "T_Zuluft", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataAusblasmax", "Ausblashoehe", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)

        ' The ZusRegister temperatures and the water rows appear only with a water register.
        If bWaterRegister = True Then
            AddIdTextWithValue("TechDataVtemp", "ZusRegister_T_Vorlauf_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
            AddIdTextWithValue("TechDataRtemp", "ZusRegister_T_Ruecklauf_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
            AddIdTextWithValue("TechDataMwasser", "Wassermenge_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
            AddIdTextWithValue("TechDataDpwasser", "Druckverlust_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        End If

        ' COP follows the WP electrical power, both with the Qel preset. Unlike RP, no RWZ rows
        ' close the Heizen section.
        AddIdTextWithValue("TechDataElektrischeLeistungWP", "ElektrischeLeistung_Heizen_WP", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataCOP", "COP", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)

        AddText("", EFont.Normal, EColor.Normal, True)
        '===========================Kuehlen============================
        AddIdText("TechDataTitelKuehlen", EFont.Bold, EColor.Blue, True, True)
        ' This Kuehlen section lists the same rows as RP's, minus RWZ_Kuehlen.
        AddIdTextWithValue("TechDataLeistungsensibelkuehl", "Kuehlleistung_sensibel", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataLeistunglatentkuehl", "Kuehlleistung_latent", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataLeistungkuehl", "Kuehlleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataTzuluft", "T_Zuluft_Kuehlen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataMkondens", "Kondensatmenge", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataElektrischeLeistungWP", "ElektrischeLeistung_Kuehlen_WP", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataEER", "EER", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)

        AddText("", EFont.Normal, EColor.Normal, True)

        '==================Leistungsdaten==========================
        AddIdText("TechDataTitelLeistungsdatenGesamt", EFont.Bold, EColor.Normal, True, True)
        AddText("", EFont.Normal, EColor.Normal, True)
        '==================Leistungsdaten Heizen=========================
        AddIdText("TechDataTitelLeistungsdatenHeizen", EFont.Bold, EColor.Red, True, True)
        AddIdTextWithValue("TechDataInstallierteHeizleistung", "InstallierteHeizleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        ' The ventilation heat row is always written without a key and with format E, whatever the
        ' register flags. RP reads the LueftungsWaermebedarf key at this point instead.
        AddIdTextWithValue("TechDataLueftungsWaermebedarf", CStr(Nothing), CFormatHelper.EFormat.E, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataDeckungTransmission_Heizen", "DeckungTransmission_Heizen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddText("", EFont.Normal, EColor.Normal, True)

        '==================Leistungsdaten Kuehlen=========================
        AddIdText("TechDataTitelLeistungsdatenKuehlen", EFont.Bold, EColor.Blue, True, True)
        AddIdTextWithValue("TechDataInstallierteKaelteleistung", "InstallierteKaelteleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        ' The cooling counterpart is also keyless and unconditional.
        AddIdTextWithValue("TechDataLueftungsKaeltebedarf_sensibel", CStr(Nothing), CFormatHelper.EFormat.E, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataDeckungTransmission_Kuehlen", "DeckungTransmission_Kuehlen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddText("", EFont.Normal, EColor.Normal, True)

        ' Always True.
        Return True
    End Function

#End Region

#Region "TV_TW"
    'Ueberarbeitung OK TV, TW
    Private Function FillDataTV_TW() As Boolean
        '=================== Geraetedaten =================
        Dim oDeviceDescr As TDeviceDescription = CType(m_oResult.oInput.Input.Value("Device"), TDeviceDescription)
        ' Read again because TV and TW share this method and differ in the spacing rows below.
        Dim eUnitType As ETopVentDeviceTypes = CType(oDeviceDescr.UnitType, ETopVentDeviceTypes)

        AddIdTextWithValue("TechDataGtyp", "Gtyp", CFormatHelper.EFormat.N, EFont.Bold, EColor.Normal, True)
        AddHinweis("TechDataHinweis", "Hinweis", EFont.Normal, EColor.Normal)
        AddIdTextWithValue("TechDataDrehzahl", GetFanSpeedAsText(CType(CInt(m_oResult.oResults.Value("Drehzahl")), EFanSpeed)), CFormatHelper.EFormat.DIRECT, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataVolumenstromNominal", "V_Nenn", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataVolumenstrom", "Volumenstrom", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataElektrischeLeistung", "ElektrischeLeistung", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
        ' TV and TW use different keys from the other TopVent types for similar rows:
        ' Schalldruckpegel, Stromaufnahme and Gewicht instead of Schalldruck_Zuluft,
        ' Stromaufnahme_max and G_Gesamt.
        AddIdTextWithValue("TechDataSchall", "Schalldruckpegel", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataElektrischeAnschlussleistung", "Anschlussleistung", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataStrom", "Stromaufnahme", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSpannung", "Spannung", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSpannungsfrequenz", "Frequenz", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataGewicht", "Gewicht", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        ' The label TechDataWasserinhalt appears only here, paired with the plain register key.
        AddIdTextWithValue("TechDataWasserinhalt", "Wasserinhalt_Register", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)

        ' Only TV gets the horizontal throw row Max_Wurfweite_hor and the four spacing rows. TW
        ' skips straight to the blank line, so its device block is five rows shorter.
        If eUnitType = ETopVentDeviceTypes.TV Then
            AddIdTextWithValue("TechDataWurfweite", "Max_Wurfweite_hor", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
            AddIdTextWithValue("TechDataWabstandmax", "Wandabstand_max", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
            AddIdTextWithValue("TechDataWabstandmin", "Wandabstand_min", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
            AddIdTextWithValue("TechDataGabstandmax", "Geraeteabstand_max", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
            AddIdTextWithValue("TechDataGabstandmin", "Geraeteabstand_min", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        End If
        AddText("", EFont.Normal, EColor.Normal, True)

        '===========================Heizen=======================
        AddIdText("TechDataTitelHeizen", EFont.Bold, EColor.Red, True, True)
        ' This Heizen section has no Ausblashoehe row, unlike the other TopVent types.
        AddIdTextWithValue("TechDataVtemp", "T_Vorlauf_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataRtemp", "T_Ruecklauf_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataLeistungheiz", "Heizleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataTzuluft", "T_Zuluft", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataMwasser", "Wassermenge_Heizen", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        ' The pressure drop uses EFormat.F1 here. Every other Druckverlust_Heizen row in the class
        ' uses the VNenn preset.
        AddIdTextWithValue("TechDataDpwasser", "Druckverlust_Heizen", CFormatHelper.EFormat.F1, EFont.Normal, EColor.Normal, True)
        AddText("", EFont.Normal, EColor.Normal, True)

        '==================Leistungsdaten==========================
        AddIdText("TechDataTitelLeistungsdatenGesamt", EFont.Bold, EColor.Normal, True, True)
        AddText("", EFont.Normal, EColor.Normal, True)
        '==================Leistungsdaten Heizen=========================
        AddIdText("TechDataTitelLeistungsdatenHeizen", EFont.Bold, EColor.Red, True, True)
        ' TV and TW write only two heating performance rows, and the second is labelled
        ' TechDataQheiztransmission, not TechDataDeckungTransmission_Heizen.
        AddIdTextWithValue("TechDataInstallierteHeizleistung", "InstallierteHeizleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataQheiztransmission", "DeckungTransmission_Heizen", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)

        ' No blank line follows the last row here, so the page ends with the single blank line
        ' FillData appends.
        Return True
    End Function

#End Region

#End Region

#Region "TopVentGas"
    'Ueberarbeitung OK alle Fälle erledigt
    Private Function FillDataTopVentGas() As Boolean
        '==================== Allgemeine Daten =======================
        AddIdText("TechDataTitel", EFont.Bold, EColor.Normal, True, True)
        ' The title and blank line are written before the gas unit type is checked, as in the
        ' other family methods.
        AddText("", EFont.Normal, EColor.Normal, True)

        ' UnitType is cast to ETopVentGasDeviceTypes before comparing, so the Case labels are
        ' compared against that enum.
        Select Case CType(CType(m_oResult.oInput.Input.Value("Device"), TDeviceDescription).UnitType, ETopVentGasDeviceTypes)
            ' DGV, NGV and MG share one method; GV has its own.
            Case ETopVentGasDeviceTypes.DGV, ETopVentGasDeviceTypes.NGV, ETopVentGasDeviceTypes.MG
                FillDataDGV_NGV_MG2015()
            Case ETopVentGasDeviceTypes.GV
                FillDataGV2015()
            Case Else
                ' Any other gas unit type ends in AddNotImplemented after the title.
                Return AddNotImplemented()
        End Select

        ' Reached only after one of the two gas unit methods has run.
        Return True
    End Function

#Region "DGV_NGV_MG2015"
    'Ueberarbeitung OK
    Private Function FillDataDGV_NGV_MG2015() As Boolean
        '=================== Geraetedaten =================
        AddIdTextWithValue("TechDataGtyp", "Gtyp", CFormatHelper.EFormat.N, EFont.Bold, EColor.Normal, True)
        AddHinweis("TechDataHinweis", "Hinweis", EFont.Normal, EColor.Normal)
        ' The Drehzahl row comes third, as in the TopVent methods.
        AddIdTextWithValue("TechDataDrehzahl", GetFanSpeedAsText(CType(CInt(m_oResult.oResults.Value("Drehzahl")), EFanSpeed)), CFormatHelper.EFormat.DIRECT, EFont.Normal, EColor.Normal, True)
        ' Air volume comes from the V_ext key. This block has no V_Nenn row.
        AddIdTextWithValue("TechDataVolumenstrom", "V_ext", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataFlaeche", "BeaufschlagteFlaeche", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSchall", "Schalldruckpegel", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        ' The outside sound row is written with no key and format E, keeping the label in place.
        AddIdTextWithValue("TechDataSchallAussen", CStr(Nothing), CFormatHelper.EFormat.E, EFont.Normal, EColor.Normal, True)
        ' The gas types use TechDataQelektrisch and ElektrischeLeistungsaufnahme instead of the
        ' ElektrischeLeistung and Anschlussleistung pair of the other families.
        AddIdTextWithValue("TechDataQelektrisch", "ElektrischeLeistungsaufnahme", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataStrom", "Stromaufnahme", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        ' Spannung is formatted with EFormat.N here and in GV. The other families use the VNenn
        ' preset.
        AddIdTextWithValue("TechDataSpannung", "Spannung", CFormatHelper.EFormat.N, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSpannungsfrequenz", "Spannungsfrequenz", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataGewicht", "Gewicht", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        ' The spacing keys use another naming scheme, MaxWandabstand and similar, and stay on the
        ' VNenn preset in this method. GV formats the same four keys with Strom.
        AddIdTextWithValue("TechDataWabstandmax", "MaxWandabstand", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataWabstandmin", "MinWandabstand", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        ' These keys contain the letter ä, so they must match the stored result keys character for
        ' character, including that letter.
        AddIdTextWithValue("TechDataGabstandmax", "MaxGeräteabstand", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataGabstandmin", "MinGeräteabstand", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        ' The two flue-length rows are specific to the gas types.
        AddIdTextWithValue("TechDataAbgasleitungMax", "MaxLaengeAbgasleitung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataAbgasleitungIsoliertMax", "MaxLaengeAbgasleitungIsoliert", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)

        AddText("", EFont.Normal, EColor.Normal, True)
        '===========================Heizen=======================
        AddIdText("TechDataTitelHeizen", EFont.Bold, EColor.Red, True, True)
        ' Nennwärmebelastung and Nennwärmeleistung are written as umlaut keys and formatted with
        ' the Strom preset.
        AddIdTextWithValue("TechDataNennwaermebelastung", "Nennwärmebelastung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataNennwaermeleistung", "Nennwärmeleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataTzuluft", "T_Zuluft", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataAusblasmax", "Ausblashoehe", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        ' Gasverbrauch uses the Qel preset.
        AddIdTextWithValue("TechDataGasverbrauch", "Gasverbrauch", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
        AddText("", EFont.Normal, EColor.Normal, True)

        '==================Leistungsdaten==========================
        AddIdText("TechDataTitelLeistungsdatenGesamt", EFont.Bold, EColor.Normal, True, True)
        AddText("", EFont.Normal, EColor.Normal, True)
        '==================Leistungsdaten Heizen=========================
        AddIdText("TechDataTitelLeistungsdatenHeizen", EFont.Bold, EColor.Red, True, True)
        ' TechDataQheizverfuegbar reads Nennwärmeleistung, the same key as the Heizen row above,
        ' so the page shows that value twice under different labels.
        AddIdTextWithValue("TechDataQheizverfuegbar", "Nennwärmeleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        ' The umlaut key Lüftungswärmebedarf is a different string from the LueftungsWaermebedarf
        ' key used by the other families, so the two cannot be swapped.
        AddIdTextWithValue("TechDataQheizlueftung", "Lüftungswärmebedarf", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataQheiztransmission", "DeckungTransmission", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddText("", EFont.Normal, EColor.Normal, True)

        ' Always True.
        Return True
    End Function
#End Region

#Region "GV_2016"
    'Ueberarbeitung OK
    Private Function FillDataGV2015() As Boolean
        '=================== Geraetedaten =================
        AddIdTextWithValue("TechDataGtyp", "Gtyp", CFormatHelper.EFormat.N, EFont.Bold, EColor.Normal, True)
        ' The GV device block matches DGV_NGV_MG2015 except for the air-volume key, the area key
        ' and the spacing format.
        AddHinweis("TechDataHinweis", "Hinweis", EFont.Normal, EColor.Normal)
        AddIdTextWithValue("TechDataDrehzahl", GetFanSpeedAsText(CType(CInt(m_oResult.oResults.Value("Drehzahl")), EFanSpeed)), CFormatHelper.EFormat.DIRECT, EFont.Normal, EColor.Normal, True)
        ' Air volume comes from Nennluftleistung, not V_ext.
        AddIdTextWithValue("TechDataVolumenstrom", "Nennluftleistung", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        ' The area row reads BeaufschlagteFlaeche_Nom, not BeaufschlagteFlaeche.
        AddIdTextWithValue("TechDataFlaeche", "BeaufschlagteFlaeche_Nom", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSchall", "Schalldruckpegel", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSchallAussen", CStr(Nothing), CFormatHelper.EFormat.E, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataQelektrisch", "ElektrischeLeistungsaufnahme", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataStrom", "Stromaufnahme", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSpannung", "Spannung", CFormatHelper.EFormat.N, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataSpannungsfrequenz", "Spannungsfrequenz", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataGewicht", "Gewicht", CFormatHelper.EStdFormat.VNenn, EFont.Normal, EColor.Normal, True)
        ' The four spacing rows use the Strom preset, unlike DGV_NGV_MG2015, which formats the
        ' same keys with VNenn.
        AddIdTextWithValue("TechDataWabstandmax", "MaxWandabstand", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataWabstandmin", "MinWandabstand", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataGabstandmax", "MaxGeräteabstand", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataGabstandmin", "MinGeräteabstand", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataAbgasleitungMax", "MaxLaengeAbgasleitung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataAbgasleitungIsoliertMax", "MaxLaengeAbgasleitungIsoliert", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)

        AddText("", EFont.Normal, EColor.Normal, True)
        '===========================Heizen=======================
        AddIdText("TechDataTitelHeizen", EFont.Bold, EColor.Red, True, True)
        AddIdTextWithValue("TechDataNennwaermebelastung", "Nennwärmebelastung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataNennwaermeleistung", "Nennwärmeleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataTzuluft", "T_Zuluft", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        ' Montage is cast to EMounting and picks one row. Ceiling writes Ausblashoehe, Wall writes
        ' Wurfweite, and any other value writes neither, so the Heizen section is one row shorter.
        ' The cast fails before this row if the stored value cannot convert to EMounting.
        Select Case CType(m_oResult.oResults.Value("Montage"), EMounting)
            Case EMounting.Ceiling
                AddIdTextWithValue("TechDataAusblasmax", "Ausblashoehe", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
            Case EMounting.Wall
                AddIdTextWithValue("TechDataWurfweite", "Wurfweite", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        End Select
        ' The consumption row is written after the mounting-dependent row, whatever Montage holds.
        AddIdTextWithValue("TechDataGasverbrauch", "Gasverbrauch", CFormatHelper.EStdFormat.Qel, EFont.Normal, EColor.Normal, True)
        AddText("", EFont.Normal, EColor.Normal, True)

        '==================Leistungsdaten==========================
        AddIdText("TechDataTitelLeistungsdatenGesamt", EFont.Bold, EColor.Normal, True, True)
        AddText("", EFont.Normal, EColor.Normal, True)
        '==================Leistungsdaten Heizen=========================
        AddIdText("TechDataTitelLeistungsdatenHeizen", EFont.Bold, EColor.Red, True, True)
        ' As in DGV_NGV_MG2015, the available heat row repeats Nennwärmeleistung.
        AddIdTextWithValue("TechDataQheizverfuegbar", "Nennwärmeleistung", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataQheizlueftung", "Lüftungswärmebedarf", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddIdTextWithValue("TechDataQheiztransmission", "DeckungTransmission", CFormatHelper.EStdFormat.Strom, EFont.Normal, EColor.Normal, True)
        AddText("", EFont.Normal, EColor.Normal, True)

        ' Always True.
        Return True
    End Function
#End Region
#End Region

#End Region

    ''' <summary>
    ''' Looks up the two tab stops for the current language shortcut, or DEFAULT when the shortcut
    ''' is absent. For example, FR returns 450 and 550, while a shortcut such as EN that is not in
    ''' the table returns 350 and 450. The returned array is the instance stored in the shared
    ''' dictionary, so changing its elements would change the stops for every later call in that
    ''' language.
    ''' </summary>
    Private Shared Function GetTabs() As Integer()
        ' GetLanguageAsShortCut is called once for the check and again for the index. Both calls
        ' must return the same value for the lookup to match the check.
        If m_dicTabs.ContainsKey(CFRessourcenmanager.GetInstance().GetLanguageAsShortCut()) Then
            Return m_dicTabs(CFRessourcenmanager.GetInstance().GetLanguageAsShortCut())
        Else
            Return m_dicTabs("DEFAULT")
        End If
    End Function

    ''' <summary>
    ''' The tab index and the rich text box go to the base class together with
    ''' ResOutputTechnicalData. Nothing else is set up here, and m_oResult stays unset until
    ''' FillData runs.
    ''' </summary>
    Public Sub New(ByVal i_nTabIndex As Integer, ByVal io_rtbText As RichTextBox)

        MyBase.New(i_nTabIndex, io_rtbText, ResOutputTechnicalData)

    End Sub

#Region "Abstract"
    ''' <summary>
    ''' Passes the base value through so IOutput callers see the same tab index the constructor
    ''' received.
    ''' </summary>
    Public Overrides ReadOnly Property TabIndex() As Integer Implements IOutput.TabIndex
        Get
            Return MyBase.TabIndex
        End Get
    End Property

    ''' <summary>
    ''' Returns the box passed to the constructor, via the base class.
    ''' </summary>
    Public Overrides ReadOnly Property RtbTextBox() As RichTextBox Implements IOutput.RtbTextBox
        Get
            Return MyBase.RtbTextBox
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Delegates to Clear. FillData does not call it, so clearing is left to the caller.
    ''' </summary>
    Public Sub ClearData() Implements IOutput.ClearData
        Me.Clear()
    End Sub

    ''' <summary>
    ''' The entry point that writes the whole page. It stores the result, sets the language tab
    ''' stops, then writes the family and unit rows through the private methods above and appends a
    ''' final blank line. For a known family it returns True even when the family method took its
    ''' AddNotImplemented branch, because that result is not read. Only an unknown family makes
    ''' FillData return AddNotImplemented's value, and in that case no trailing blank line is added.
    ''' </summary>
    Public Function FillData(ByVal i_oResult As CFCalculate.TResult, ByVal i_eSubLanguage As CFRessourcenmanager.ESubLanguage) As Boolean Implements IOutput.FillData
        Dim oDeviceDescr As TDeviceDescription

        ' Must come before any fill method runs, since they all read m_oResult. This is the only
        ' assignment to it in the class.
        m_oResult = i_oResult
        ' Tab stops are set before the first row is added, so the whole page uses the current
        ' language's positions.
        SetTabs(CFOutputTechnicalData.GetTabs())

        ' The same CType as in the family methods: a non-TDeviceDescription value throws here
        ' before any row is written, and Nothing fails when Family is read.
        oDeviceDescr = CType(m_oResult.oInput.Input.Value("Device"), TDeviceDescription)

        'Gerätefamilien ermittel
        Select Case oDeviceDescr.Family
            ' Four families are handled, and each family method dispatches again by UnitType.
            Case EFamilies.RoofVent
                FillDataRoofVent()
            Case EFamilies.TopVentGas
                FillDataTopVentGas()
            Case EFamilies.TopVent
                FillDataTopVent()
            Case EFamilies.ProcessVent
                FillDataProcessVent()
            Case Else
                ' For an unhandled family nothing but AddNotImplemented's output is written, with
                ' no title.
                Return AddNotImplemented()
        End Select

        ' A closing blank line after every handled family, including the one case that writes no
        ' blank line of its own (TV and TW).
        Me.AddText("", EFont.Normal, EColor.Normal, True)

        ' Reports success whatever the family method returned.
        Return True

    End Function

    ''' <summary>
    ''' Delegates to the base class and is exposed through IOutput.
    ''' </summary>
    Public Overrides Sub LockUpdates() Implements IOutput.LockUpdates
        MyBase.LockUpdates()
    End Sub

    ''' <summary>
    ''' Delegates to the base class. Unlike LockUpdates, it carries no Implements clause.
    ''' </summary>
    Public Overrides Sub UnlockUpdates()
        MyBase.UnlockUpdates()
    End Sub

End Class
