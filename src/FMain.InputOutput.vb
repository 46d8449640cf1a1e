' Provides the main form's manual launch, language switching, device tree, device-specific input
' setup, input gathering and restoring, and calculation and result display. Selecting a tree node
' runs SetInputMask, which replaces m_eCurrentDevice and configures every input control from the
' first matching INPUTMASK_GENERIC entry and CFInputLimits. bnCalculate_Click turns validated
' inputs into a CFInput through GetInputValues, runs CFCalculate, keeps the results in m_oResults
' and fills the overview grid. Changing the grid row calls FillOutput, which uses the row's first
' cell to pick a result and render it. The constructor must create the grid and output factories
' before subscribing to LanguageChanged, because that handler uses both.
Imports System.IO
Imports System.Environment
Imports System.xml

Imports Milazo.RenteRa.CCommon

Partial Public Class FMain
  Inherits Form

  ''' <summary>
  ''' Opens the user manual in the associated viewer. German selects the de document, and English or
  ''' any other language selects the en document. The file is looked up in a Doku folder beside the
  ''' executable. A missing file or a start failure is reported in a localized message box rather
  ''' than thrown.
  ''' </summary>
  Private Sub OpenDoku()

    Dim strDoku As String
    Dim strFolder As String
    Dim strFullPath As String

    Select Case CFRessourcenmanager.GetInstance.GetLanguage
      Case CFRessourcenmanager.ESprache.German
        strDoku = "Bed_HK-Select 2015 de.pdf"

      Case CFRessourcenmanager.ESprache.English
        strDoku = "Bed_HK-Select 2015 en.pdf"

      ' Any language without its own manual falls back to the English document.
      Case Else
        strDoku = "Bed_HK-Select 2015 en.pdf"

    End Select

    strFolder = System.IO.Path.GetDirectoryName(Application.ExecutablePath)
    strFullPath = System.IO.Path.Combine(System.IO.Path.Combine(strFolder, "Doku"), strDoku)

    ' Checking existence first lets the message show the full path that was searched, instead of a
    ' generic start error.
    If Not (System.IO.File.Exists(strFullPath)) Then
      MsgBox(String.Format(CFRessourcenmanager.GetInstance.GetText("MsgDokuNotFound", CFRessourcenmanager.EResourceTypes.ResText), strFullPath), MsgBoxStyle.Critical, CFRessourcenmanager.GetInstance.GetText("TitelDokuNotFound", CFRessourcenmanager.EResourceTypes.ResText))
      Exit Sub
    End If

    Dim myProcess As System.Diagnostics.Process = Nothing

    ' The document path itself is the start target, so the shell opens it with whatever
    ' application is registered for the file type.
    Dim myProcessStartInfo As System.Diagnostics.ProcessStartInfo = New ProcessStartInfo(strFullPath)
    myProcessStartInfo.WindowStyle = ProcessWindowStyle.Normal

    Try
      myProcess = Process.Start(myProcessStartInfo)

    Catch ex As SystemException
      ' Win32Exception, raised when no viewer can open the file, derives from SystemException and
      ' is reported here with its message.
      MsgBox(String.Format(CFRessourcenmanager.GetInstance.GetText("MsgErrorShowDoku", CFRessourcenmanager.EResourceTypes.ResText), ex.Message), MsgBoxStyle.Critical, CFRessourcenmanager.GetInstance.GetText("TitelErrorShowDoku", CFRessourcenmanager.EResourceTypes.ResText))
    End Try

  End Sub

#Region "change language"
  ''' <summary>
  ''' Runs on every LanguageChanged event from the resource manager. It rewrites menu captions from
  ''' resource keys, then refreshes control texts, caption, grid headers and the output pages.
  ''' Output is rebuilt last so that results already on screen reappear in the new language.
  ''' </summary>
  Private Sub HandleLanguageChanged(ByRef e As System.EventArgs)
    miFile.Text = CFRessourcenmanager.GetInstance.GetText("MnuDatei", CFRessourcenmanager.EResourceTypes.ResText)
    miFileNew.Text = CFRessourcenmanager.GetInstance.GetText("MnuDateiNeu", CFRessourcenmanager.EResourceTypes.ResText)
    miFileOpen.Text = CFRessourcenmanager.GetInstance.GetText("MnuDateiOeffnen", CFRessourcenmanager.EResourceTypes.ResText)
    miFileSaveAs.Text = CFRessourcenmanager.GetInstance.GetText("MnuDateiSpeichernUnter", CFRessourcenmanager.EResourceTypes.ResText)
    miFileExit.Text = CFRessourcenmanager.GetInstance.GetText("MnuDateiBeenden", CFRessourcenmanager.EResourceTypes.ResText)
    miProjekt.Text = CFRessourcenmanager.GetInstance.GetText("MnuProjekt", CFRessourcenmanager.EResourceTypes.ResText)
    miProjektDaten.Text = CFRessourcenmanager.GetInstance.GetText("MnuProjektDaten", CFRessourcenmanager.EResourceTypes.ResText)
    miSprachen.Text = CFRessourcenmanager.GetInstance.GetText("MnuSprachen", CFRessourcenmanager.EResourceTypes.ResText)
    miHelp.Text = CFRessourcenmanager.GetInstance.GetText("MnuHilfe", CFRessourcenmanager.EResourceTypes.ResText)
    miHelpManual.Text = CFRessourcenmanager.GetInstance.GetText("MnuHilfeManual", CFRessourcenmanager.EResourceTypes.ResText)

    ' The combo is hidden on every language change, but FillOutput still reads its SelectedIndex
    ' as the sub-language.
    cbSubLanguage.Visible = False

    UpdateLanguage()
    ' Rebuilds the caption from the stored file name so that the localized part follows the new
    ' language.
    SetCaption(m_strCaptionFileName)

    m_oFacGridOverview.UpdateLanguage()

    ' When a result row is selected it is rendered again; otherwise only the project data page is
    ' refreshed.
    FillOutput()
  End Sub

  ''' <summary>
  ''' Lets CHelper relabel all form controls, then sets lblDevice again from the tree. This happens
  ''' only when a node is current, so with no device chosen the label keeps the helper's text.
  ''' </summary>
  Private Sub UpdateLanguage()
    CHelper.UpdateLanguage(Me.Controls)

    If Not (IsNothing(tvDevices.CurrentNode)) Then lblDevice.Text = tvDevices.CurrentLeaf
  End Sub
#End Region

#Region "members"
  ''' <summary>
  ''' Replaced on every tree selection by SetInputMask. Its Valid flag decides whether defaults,
  ''' input gathering and the common input tables are available.
  ''' </summary>
  Private m_eCurrentDevice As New TDeviceDescription
  Private m_strCurrentDevice As String = ""

  ''' <summary>
  ''' When True, selection changes clear both debug boxes and every rendered result also fills
  ''' rtbDebug and rtbDebug2.
  ''' </summary>
  Private m_bDebugMode As Boolean = False
#End Region

  ''' <summary>
  ''' InitializeComponent must run first because the factories wrap controls it creates. CFOutput
  ''' receives each result tab's index paired with its rich text box, plus the PDF button and
  ''' browser. The handler is attached only after both factories exist, since HandleLanguageChanged
  ''' calls into them. The dirty flag is cleared last so that construction does not mark the
  ''' document as changed.
  ''' </summary>
  Public Sub New()
    InitializeComponent()

    grdOverview.BorderStyle = BorderStyle.None

    m_oFacGridOverview = New CFGridOverview(grdOverview)

    ' TabPages.IndexOf returns -1 for a page that is not currently in tabResult.
    m_oFacOutput = New CFOutput(tabResult.TabPages.IndexOf(tpOutProjectData), rtbOutProjectData, _
                                tabResult.TabPages.IndexOf(tpOutInputData), rtbOutInputData, _
                                tabResult.TabPages.IndexOf(tpOutTechnicalData), rtbOutTechnicalData, _
                                tabResult.TabPages.IndexOf(tpOutSpecification), rtbOutSpecification, _
                                tabResult.TabPages.IndexOf(tpOutOptions), rtbOutOptions, _
                                tabResult.TabPages.IndexOf(tpOutControl), rtbOutControl, _
                                tabResult.TabPages.IndexOf(tpOutDimensions), rtbOutDimensions, _
                                tabResult.TabPages.IndexOf(tpOutPDF), rtbOutPDF, _
                                bnShowPDF, wbOutPDF)

    AddHandler CFRessourcenmanager.GetInstance.LanguageChanged, AddressOf HandleLanguageChanged

    m_oFacProjectData = New CFProjectData
    m_oFacInOut = New CFInOut

    m_bDirtyFlag = False
  End Sub

#Region "Tree"

#Region "eventhandler"
  ''' <summary>
  ''' A new device invalidates everything shown. The input mask is rebuilt for the selected node
  ''' string, and the overview and output pages are emptied so that old results are not shown beside
  ''' the new device's inputs.
  ''' </summary>
  Private Sub tvDevices_SelectionChanged(ByVal sender As Object, ByVal e As UTree.SelectionChangedEventArgs) Handles tvDevices.SelectionChanged
    SetInputMask(e.strNode)

    lblDevice.Text = tvDevices.CurrentLeaf

    m_oFacGridOverview.Clear()
    m_oFacOutput.Clear()

    If (m_bDebugMode) Then
      rtbDebug.Clear()
      rtbDebug2.Clear()
    End If

  End Sub
#End Region

#Region "implementation"
  ''' <summary>
  ''' Builds a TDeviceDescription from the node string and, if it is valid, configures the whole
  ''' input area for it. It chooses the common tab, takes the enable and must bit masks from the
  ''' first matching generic mask entry, applies them and the limits to the fixed fields, and fills
  ''' the medium and combo lists. It also adjusts two labels by family. An invalid description hides
  ''' both common tables and clears the unit-specific mask.
  ''' </summary>
  Private Sub SetInputMask(ByVal i_strDevice As String)
    Dim sMaskHeatEnable As String
    Dim sMaskCoolEnable As String
    Dim sMaskHeatMust As String
    Dim sMaskCoolMust As String
    Dim bMediumHeatEnable As Boolean
    Dim bMediumCoolEnable As Boolean
    Dim bMediumHideWhenDisabled As Boolean

    m_eCurrentDevice = New TDeviceDescription(i_strDevice)

    If (m_eCurrentDevice.Valid) Then
      tblCommon.Visible = True
      tblCommon2.Visible = True

      ' Only TopVent TV and TW units use tpCommon2; every other device uses tpCommon. Exactly one
      ' of the two pages is switched on and selected.
      Dim bShowPageCommon As Boolean = False

      If (m_eCurrentDevice.Family = EFamilies.TopVent) Then
        If (m_eCurrentDevice.UnitType = ETopVentDeviceTypes.TV) Or _
           (m_eCurrentDevice.UnitType = ETopVentDeviceTypes.TW) Then
          bShowPageCommon = True
        End If
      End If

      If (Not (bShowPageCommon)) Then
        tabInput(tpCommon) = True
        tabInput(tpCommon2) = False
        tabInput.SelectedTab = tpCommon
      Else
        tabInput(tpCommon) = False
        tabInput(tpCommon2) = True
        tabInput.SelectedTab = tpCommon2
      End If

      ' If no entry matches, the masks stay empty and the three medium flags keep their default of
      ' False.
      sMaskHeatEnable = ""
      sMaskHeatMust = ""
      sMaskCoolEnable = ""
      sMaskCoolMust = ""

      ' Exit For makes the first entry matching all four keys win; any later entry with the same
      ' Energy, AirHandling, Family and UnitType is ignored.
      For Each tInputMaskGeneric As CCommon.TInputMaskGeneric In CCommon.INPUTMASK_GENERIC
        If (tInputMaskGeneric.InputMask.Energy = m_eCurrentDevice.Energy) Then
          If (tInputMaskGeneric.InputMask.AirHandling = m_eCurrentDevice.AirHandling) Then
            If (tInputMaskGeneric.InputMask.Family = m_eCurrentDevice.Family) Then
              If (tInputMaskGeneric.InputMask.UnitType = m_eCurrentDevice.UnitType) Then
                sMaskHeatEnable = tInputMaskGeneric.InputMask.MaskHeatEnable
                sMaskHeatMust = tInputMaskGeneric.InputMask.MaskHeatMust
                sMaskCoolEnable = tInputMaskGeneric.InputMask.MaskCoolEnable
                sMaskCoolMust = tInputMaskGeneric.InputMask.MaskCoolMust
                bMediumHeatEnable = tInputMaskGeneric.MediumHeatEnable
                bMediumCoolEnable = tInputMaskGeneric.MediumCoolEnable
                bMediumHideWhenDisabled = tInputMaskGeneric.MediumHideWhenDisabled
                Exit For
              End If
            End If
          End If
        End If
      Next

      ' The heating and cooling columns of the common fields are shown only when their enable mask
      ' has at least one enabled field.
      Dim bShowHeat As Boolean = CCommon.HasAnyEnabledFields(sMaskHeatEnable)
      Dim bShowCool As Boolean = CCommon.HasAnyEnabledFields(sMaskCoolEnable)

      ShowHeatAndCoolInput(bShowHeat, bShowCool)

      ' Mask bit positions are fixed by call order, starting at 1: uTAussen 1, uRFAussen 2, uTRaum
      ' 3, uTAbluft 4, uRFInnen 5, uTVorlauf 6, uTRuecklauf 7. For example, uTRaum reads bit 3 of
      ' each of the four masks. Reordering these calls or inserting a field shifts every later
      ' bit.
      Dim nIndex As Integer = 1
      uTAussen.EnableEdit(CCommon.IsBitEnabled(sMaskHeatEnable, nIndex), _
                          CCommon.IsBitEnabled(sMaskHeatMust, nIndex), _
                          CCommon.IsBitEnabled(sMaskCoolEnable, nIndex), _
                          CCommon.IsBitEnabled(sMaskCoolMust, nIndex), _
                          False)
      nIndex += 1
      uRFAussen.EnableEdit(CCommon.IsBitEnabled(sMaskHeatEnable, nIndex), _
                           CCommon.IsBitEnabled(sMaskHeatMust, nIndex), _
                           CCommon.IsBitEnabled(sMaskCoolEnable, nIndex), _
                           CCommon.IsBitEnabled(sMaskCoolMust, nIndex), _
                           False)
      nIndex += 1
      uTRaum.EnableEdit(CCommon.IsBitEnabled(sMaskHeatEnable, nIndex), _
                        CCommon.IsBitEnabled(sMaskHeatMust, nIndex), _
                        CCommon.IsBitEnabled(sMaskCoolEnable, nIndex), _
                        CCommon.IsBitEnabled(sMaskCoolMust, nIndex), _
                        False)
      nIndex += 1
      uTAbluft.EnableEdit(CCommon.IsBitEnabled(sMaskHeatEnable, nIndex), _
                          CCommon.IsBitEnabled(sMaskHeatMust, nIndex), _
                          CCommon.IsBitEnabled(sMaskCoolEnable, nIndex), _
                          CCommon.IsBitEnabled(sMaskCoolMust, nIndex), _
                          False)
      nIndex += 1
      uRFInnen.EnableEdit(CCommon.IsBitEnabled(sMaskHeatEnable, nIndex), _
                          CCommon.IsBitEnabled(sMaskHeatMust, nIndex), _
                          CCommon.IsBitEnabled(sMaskCoolEnable, nIndex), _
                          CCommon.IsBitEnabled(sMaskCoolMust, nIndex), _
                          False)
      nIndex += 1
      ' Only the flow and return fields receive bMediumHideWhenDisabled; the other five always
      ' pass False.
      uTVorlauf.EnableEdit(CCommon.IsBitEnabled(sMaskHeatEnable, nIndex), _
                           CCommon.IsBitEnabled(sMaskHeatMust, nIndex), _
                           CCommon.IsBitEnabled(sMaskCoolEnable, nIndex), _
                           CCommon.IsBitEnabled(sMaskCoolMust, nIndex), _
                           bMediumHideWhenDisabled)
      nIndex += 1
      uTRuecklauf.EnableEdit(CCommon.IsBitEnabled(sMaskHeatEnable, nIndex), _
                             CCommon.IsBitEnabled(sMaskHeatMust, nIndex), _
                             CCommon.IsBitEnabled(sMaskCoolEnable, nIndex), _
                             CCommon.IsBitEnabled(sMaskCoolMust, nIndex), _
                             bMediumHideWhenDisabled)
      nIndex += 1

      ' The medium combos take their state from the matched entry's medium flags, not from the bit
      ' masks. The same flag fills both of the first two arguments.
      uMedium.EnableEdit(bMediumHeatEnable, _
                         bMediumHeatEnable, _
                         bMediumHideWhenDisabled)
      ' The list is supplied through a delegate, and DefaultIndex 0 makes the first entry the
      ' default.
      uMedium.GetListAsProperty = New UInputCombo.GetList(AddressOf CCommon.GetMediumList)
      uMedium.DefaultIndex = 0

      uMediumCooling.EnableEdit(bMediumCoolEnable, _
                                bMediumCoolEnable, _
                                bMediumHideWhenDisabled)
      uMediumCooling.GetListAsProperty = New UInputCombo.GetList(AddressOf CCommon.GetMediumList)
      uMediumCooling.DefaultIndex = 0


      ' TopVent TV and TW get their own room-temperature and flow/return lists, and uMedium2 is
      ' editable only for TV. Every other device reuses the TV lists with uMedium2 disabled, so
      ' those combos still hold a valid selection for GetInputValues.
      If (m_eCurrentDevice.Family = EFamilies.TopVent And _
          (m_eCurrentDevice.UnitType = ETopVentDeviceTypes.TV Or _
           m_eCurrentDevice.UnitType = ETopVentDeviceTypes.TW)) Then

        If (m_eCurrentDevice.UnitType = ETopVentDeviceTypes.TV) Then
          uTRaum2.EnableEdit(True, True, False)
          uTRaum2.GetListAsProperty = New UInputComboWithUnit.GetList(AddressOf CCommon.GetTRaumList_TV)
          uTRaum2.DefaultIndex = 0

          uTVorRuecklauf.EnableEdit(True, True, False)
          uTVorRuecklauf.GetListAsProperty = New UInputComboWithUnit.GetList(AddressOf CCommon.GetFlowReturnList_TV)
          uTVorRuecklauf.DefaultIndex = 0

          uMedium2.EnableEdit(True, True, False)
          uMedium2.GetListAsProperty = New UInputCombo.GetList(AddressOf CCommon.GetMediumList_TV)
          uMedium2.DefaultIndex = 0

        ElseIf (m_eCurrentDevice.UnitType = ETopVentDeviceTypes.TW) Then

          uTRaum2.EnableEdit(True, True, False)
          uTRaum2.GetListAsProperty = New UInputComboWithUnit.GetList(AddressOf CCommon.GetTRaumList_TW)
          uTRaum2.DefaultIndex = 0

          uTVorRuecklauf.EnableEdit(True, True, False)
          uTVorRuecklauf.GetListAsProperty = New UInputComboWithUnit.GetList(AddressOf CCommon.GetFlowReturnList_TW)
          uTVorRuecklauf.DefaultIndex = 0

          uMedium2.EnableEdit(False, False, False)
          uMedium2.GetListAsProperty = New UInputCombo.GetList(AddressOf CCommon.GetMediumList_TV)
          uMedium2.DefaultIndex = 0

        End If

      Else

        uTRaum2.EnableEdit(True, True, False)
        uTRaum2.GetListAsProperty = New UInputComboWithUnit.GetList(AddressOf CCommon.GetTRaumList_TV)
        uTRaum2.DefaultIndex = 0

        uTVorRuecklauf.EnableEdit(True, True, False)
        uTVorRuecklauf.GetListAsProperty = New UInputComboWithUnit.GetList(AddressOf CCommon.GetFlowReturnList_TV)
        uTVorRuecklauf.DefaultIndex = 0

        uMedium2.EnableEdit(False, False, False)
        uMedium2.GetListAsProperty = New UInputCombo.GetList(AddressOf CCommon.GetMediumList_TV)
        uMedium2.DefaultIndex = 0

      End If

      ' Limits are looked up by device and field name. These strings must match the names
      ' CFInputLimits knows.
      uTAussen.SetLimits(CFInputLimits.GetLimits(m_eCurrentDevice, "TAussen"))
      uRFAussen.SetLimits(CFInputLimits.GetLimits(m_eCurrentDevice, "RFAussen"))
      uTRaum.SetLimits(CFInputLimits.GetLimits(m_eCurrentDevice, "TRaum"))
      uTAbluft.SetLimits(CFInputLimits.GetLimits(m_eCurrentDevice, "TAbluft"))
      uRFInnen.SetLimits(CFInputLimits.GetLimits(m_eCurrentDevice, "RFInnen"))
      uTVorlauf.SetLimits(CFInputLimits.GetLimits(m_eCurrentDevice, "TVorlauf"))
      uTRuecklauf.SetLimits(CFInputLimits.GetLimits(m_eCurrentDevice, "TRuecklauf"))

      ' The unit-specific mask is added for the device first and then configured with the same
      ' description.
      uInputUnitMask.Add(m_eCurrentDevice)
      uInputUnitMask.SetInputMask(m_eCurrentDevice)

      ' RoofVent and ProcessVent use the TextId LblRelativeAbluftfeuchte for uRFInnen, and all
      ' other families use LblRelativeRaumfeuchte.
      Select Case m_eCurrentDevice.Family
        Case CCommon.EFamilies.RoofVent, CCommon.EFamilies.ProcessVent
          uRFInnen.TextId = "LblRelativeAbluftfeuchte"

        Case Else
          uRFInnen.TextId = "LblRelativeRaumfeuchte"

      End Select

      ' A changed TextId only appears after UpdateLanguage reloads the text.
      uRFInnen.UpdateLanguage()

      ' Only RoofVent RHC shows the separate cooling medium combo and gives uMedium the heating
      ' label; all other devices show uMedium alone under the generic label.
      Select Case m_eCurrentDevice.Family
        Case EFamilies.RoofVent
          Select Case CType(m_eCurrentDevice.UnitType, CCommon.ERoofVentDeviceTypes)
            Case CCommon.ERoofVentDeviceTypes.RHC
              uMedium.TextId = "LblMediumHeizen"
              uMediumCooling.Visible = True

            Case Else
              uMedium.TextId = "LblMedium"
              uMediumCooling.Visible = False

          End Select

        Case Else
          uMedium.TextId = "LblMedium"
          uMediumCooling.Visible = False

      End Select

      uMedium.UpdateLanguage()

    Else
      ' Hiding both tables and clearing the unit mask leaves no inputs to edit or validate for an
      ' invalid description.
      tblCommon.Visible = False
      tblCommon2.Visible = False

      uInputUnitMask.Clear()

    End If

  End Sub

  ''' <summary>
  ''' Switches the heating (Show1) and cooling (Show2) parts of each IInput control directly inside
  ''' tblCommon. Controls in tblCommon2 are not touched.
  ''' </summary>
  Private Sub ShowHeatAndCoolInput(ByVal i_bShowHeat As Boolean, ByVal i_bShowCool As Boolean)
    For Each ctrl As Control In tblCommon.Controls
      If (TypeOf ctrl Is IInput) Then
        DirectCast(ctrl, IInput).Show1 = i_bShowHeat
        DirectCast(ctrl, IInput).Show2 = i_bShowCool
      End If
    Next
  End Sub

  ''' <summary>
  ''' Clears old results, then gathers inputs; a Nothing result means validation failed and the
  ''' right tab is already selected. Otherwise the form is disabled, a wait dialog is shown, and the
  ''' calculation runs synchronously on the UI thread. The results are stored in m_oResults for
  ''' FillOutput and shown in the overview grid. Any exception becomes a message box, and Finally
  ''' always restores the form and disposes the dialog.
  ''' </summary>
  Private Sub bnCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnCalculate.Click
    Dim oFacWait As New FWait
    Dim oFacInput As CFInput
    Dim bShowTechnicalData As Boolean = False

    Try
      m_oFacGridOverview.Clear()
      m_oFacOutput.Clear()

      oFacInput = GetInputValues()

      If Not (IsNothing(oFacInput)) Then
        Me.Cursor = Cursors.WaitCursor
        ' Disabling the form blocks input while the blocking calculation runs; Finally re-enables
        ' it even after an exception.
        Me.Enabled = False

        oFacWait.Info = CFRessourcenmanager.GetInstance.GetText("MsgCalulationInProgress", CFRessourcenmanager.EResourceTypes.ResText)
        oFacWait.Show(Me)

        m_oCalculate = New CFCalculate(oFacInput)
        m_oCalculate.Calculate()

        m_oResults = m_oCalculate.GetResults()
        m_oFacGridOverview.FillOverview(m_eCurrentDevice, m_oResults)
        FillOutput()

        ' Set only after every step has succeeded, so after an error the result tabs keep their
        ' current selection.
        bShowTechnicalData = True

      End If

    Catch ex As Exception
      MsgBox("exception occured: " & vbCrLf & ex.Message, MsgBoxStyle.Critical)

    Finally
      Me.Cursor = Cursors.Default
      Me.Enabled = True

      If (bShowTechnicalData) Then
        tabResult.SelectedTab = tpOutTechnicalData
      End If

      ' Runs even when validation failed and the dialog was never shown.
      oFacWait.Hide()
      oFacWait.Dispose()
      oFacWait = Nothing

    End Try

  End Sub

  ''' <summary>
  ''' Defaults only apply to a valid device, because an invalid one has its input tables hidden. The
  ''' success value of SetDefaults is ignored.
  ''' </summary>
  Private Sub bnSetDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnSetDefaults.Click
    If (m_eCurrentDevice.Valid) Then
      SetDefaults()
    End If
  End Sub

  ''' <summary>
  ''' Uses And instead of AndAlso so that every IInput control in tblCommon runs its own
  ''' ValidateInput, even after an earlier one fails. The result is False if any control fails.
  ''' </summary>
  Private Function ValidateInput() As Boolean
    Dim bValid As Boolean = True

    For Each ctrl As Control In tblCommon.Controls
      If (TypeOf ctrl Is IInput) Then
        bValid = bValid And DirectCast(ctrl, IInput).ValidateInput()
      End If
    Next

    Return bValid
  End Function

  ''' <summary>
  ''' Builds a three-level tree: energy, then air handling, then one leaf per active device. DEVICES
  ''' is walked in order, and a new group node starts whenever the key differs from the previous
  ''' active device. For example, (E1,A1), (E1,A1), (E1,A2), (E2,A1) gives roots E1 and E2, with E1
  ''' holding A1 (two leaves) and A2 (one leaf). A list not grouped by these keys would repeat group
  ''' nodes.
  ''' </summary>
  Private Sub CreateDeviceTree(ByVal i_bExpandAll As Boolean)
    Dim nIndex As Integer
    ' The -1 starting values make the first active device always open new energy and air-handling
    ' nodes.
    Dim eCurEnergy As EEnergy = CType(-1, EEnergy)
    Dim eCurAirHandling As EAirHandling = CType(-1, EAirHandling)

    Dim rootNodeEnergy As TreeNode = Nothing
    Dim rootNodeAirHandling As TreeNode = Nothing
    Dim rootNode As TreeNode = Nothing

    tvDevices.Nodes.Clear()

    For Each device As TDeviceDescription In CCommon.DEVICES
      If (device.Active) Then
        If (device.Energy <> eCurEnergy) Then
          ' The two Boolean arguments of UTreeNode, (True, False), (False, True) and (False,
          ' False), mark the three tree levels.
          nIndex = tvDevices.Nodes.Add(New UTreeNode(True, False, device))
          rootNodeEnergy = tvDevices.Nodes(nIndex)

          eCurEnergy = device.Energy
          ' Resetting the air-handling key forces a new air-handling node under each new energy
          ' node. Without it, a group starting with the same air handling as the previous one
          ' would put its leaves under the old energy node.
          eCurAirHandling = CType(-1, EAirHandling)

        End If

        If (device.AirHandling <> eCurAirHandling) Then
          nIndex = rootNodeEnergy.Nodes.Add(New UTreeNode(False, True, device))
          rootNodeAirHandling = rootNodeEnergy.Nodes(nIndex)

          eCurAirHandling = device.AirHandling

        End If

        rootNodeAirHandling.Nodes.Add(New UTreeNode(False, False, device))

      End If
    Next

    If (i_bExpandAll) Then
      tvDevices.ExpandAll()
    End If
  End Sub

  ''' <summary>
  ''' Selects a device in the tree and expands all its ancestors so that the node is visible. An
  ''' empty string does nothing. A value containing a backslash is used as a full node path, and any
  ''' other value is resolved through GetFullPath.
  ''' </summary>
  Private Sub SetCurrentDeviceInTree(ByVal i_strDevice As String)
    Dim strNode As String

    If (i_strDevice.Length > 0) Then

      If (i_strDevice.Contains("\")) Then
        strNode = i_strDevice

      Else
        strNode = GetFullPath(i_strDevice)

      End If

      tvDevices.CurrentNode = strNode

      Dim node As TreeNode = tvDevices.SelectedNode

      ' Walks upward from the selected node, expanding each parent up to the root.
      While (Not (node.Parent Is Nothing))
        node = node.Parent

        node.Expand()
      End While
    End If
  End Sub

#End Region

#End Region

#Region "input"

#Region "implementation"
  ''' <summary>
  ''' Validates the common fields first, then the unit-specific mask, and only then builds a CFInput
  ''' from all values. On failure it returns Nothing and selects the tab to check: tpCommon when the
  ''' common fields fail, and tpSpecific otherwise.
  ''' </summary>
  Private Function GetInputValues() As CFInput
    Dim bShowErrorMsg As Boolean

    If (m_eCurrentDevice.Valid) Then
      If (ValidateInput()) Then
        If (uInputUnitMask.ValidateInput()) Then
          Dim oFacInput As New CFInput(m_eCurrentDevice)

          ' These key strings must match the keys SetInputValues reads back, or a saved input will
          ' not restore.
          oFacInput.Input.Add("T_Aussenluft_Heizen", CDbl(uTAussen.edValue1.Value))
          oFacInput.Input.Add("T_Aussenluft_Kuehlen", CDbl(uTAussen.edValue2.Value))
          oFacInput.Input.Add("Rh_Aussenluft_Heizen", CDbl(uRFAussen.edValue1.Value))
          oFacInput.Input.Add("Rh_Aussenluft_Kuehlen", CDbl(uRFAussen.edValue2.Value))
          oFacInput.Input.Add("T_Raumluft_Heizen", CDbl(uTRaum.edValue1.Value))
          oFacInput.Input.Add("T_Raumluft_Kuehlen", CDbl(uTRaum.edValue2.Value))
          oFacInput.Input.Add("Rh_Raumluft_Heizen", CDbl(uRFInnen.edValue1.Value))
          oFacInput.Input.Add("Rh_Raumluft_Kuehlen", CDbl(uRFInnen.edValue2.Value))
          oFacInput.Input.Add("T_Abluft_Heizen", CDbl(uTAbluft.edValue1.Value))
          oFacInput.Input.Add("T_Abluft_Kuehlen", CDbl(uTAbluft.edValue2.Value))
          oFacInput.Input.Add("T_Vorlauf_Heizen", CDbl(uTVorlauf.edValue1.Value))
          oFacInput.Input.Add("T_Ruecklauf_Heizen", CDbl(uTRuecklauf.edValue1.Value))
          oFacInput.Input.Add("T_Vorlauf_Kuehlen", CDbl(uTVorlauf.edValue2.Value))
          oFacInput.Input.Add("T_Ruecklauf_Kuehlen", CDbl(uTRuecklauf.edValue2.Value))
          ' Combo values are stored as the Integer key of the selected KeyValuePair, cast to
          ' EMedium for the medium fields. SetInputValues writes the same key back through
          ' SelectedValue.
          oFacInput.Input.Add("Medium", CType(DirectCast(uMedium.Values.SelectedItem, KeyValuePair(Of Integer, String)).Key, EMedium))
          oFacInput.Input.Add("Medium_Kuehlen", CType(DirectCast(uMediumCooling.Values.SelectedItem, KeyValuePair(Of Integer, String)).Key, EMedium))
          oFacInput.Input.Add("T_Raumluft_2", DirectCast(uTRaum2.Values.SelectedItem, KeyValuePair(Of Integer, String)).Key)
          oFacInput.Input.Add("T_VorRuecklauf", DirectCast(uTVorRuecklauf.Values.SelectedItem, KeyValuePair(Of Integer, String)).Key)
          oFacInput.Input.Add("Medium_2", CType(DirectCast(uMedium2.Values.SelectedItem, KeyValuePair(Of Integer, String)).Key, EMedium))

          ' The unit-specific values are appended after the common ones under their own keys.
          For Each strKey As String In DirectCast(uInputUnitMask.CurDevice, IInputUnit).Input.Keys
            oFacInput.Input.Add(strKey, DirectCast(uInputUnitMask.CurDevice, IInputUnit).Input(strKey))
          Next

          Return oFacInput

        Else
          bShowErrorMsg = False
        End If

      Else
        bShowErrorMsg = True

      End If
    End If

    If (bShowErrorMsg) Then
      tabInput.SelectedTab = tpCommon

    Else
      tabInput.SelectedTab = tpSpecific

    End If

    Return Nothing
  End Function

  ''' <summary>
  ''' Uses And so that every IInput control in tblCommon and the unit mask are all reset, even after
  ''' an earlier one reports failure. It returns True only if every reset succeeded.
  ''' </summary>
  Private Function SetDefaults() As Boolean
    Dim bResult As Boolean = True

    For Each ctrl As Control In tblCommon.Controls
      If (TypeOf ctrl Is IInput) Then
        bResult = bResult And DirectCast(ctrl, IInput).SetDefault()
      End If
    Next

    Return (bResult And uInputUnitMask.SetDefaults())
  End Function

  ''' <summary>
  ''' Restores a CFInput into the form, the inverse of GetInputValues. The device stored under
  ''' Device selects the tree node first, before any field value is written.
  ''' </summary>
  Private Sub SetInputValues(ByVal i_oFacInput As CFInput)
    Dim eDevice As TDeviceDescription

    eDevice = CType(i_oFacInput.Input.Value("Device"), TDeviceDescription)

    tvDevices.CurrentNode = GetFullPath(eDevice.Energy, eDevice.AirHandling, eDevice.Family, eDevice.UnitType)

    uTAussen.edValue1.Value = i_oFacInput.Input.ValueDbl("T_Aussenluft_Heizen")
    uTAussen.edValue2.Value = i_oFacInput.Input.ValueDbl("T_Aussenluft_Kuehlen")
    uRFAussen.edValue1.Value = i_oFacInput.Input.ValueDbl("Rh_Aussenluft_Heizen")
    uRFAussen.edValue2.Value = i_oFacInput.Input.ValueDbl("Rh_Aussenluft_Kuehlen")
    uTRaum.edValue1.Value = i_oFacInput.Input.ValueDbl("T_Raumluft_Heizen")
    uTRaum.edValue2.Value = i_oFacInput.Input.ValueDbl("T_Raumluft_Kuehlen")
    uRFInnen.edValue1.Value = i_oFacInput.Input.ValueDbl("Rh_Raumluft_Heizen")
    uRFInnen.edValue2.Value = i_oFacInput.Input.ValueDbl("Rh_Raumluft_Kuehlen")
    uTAbluft.edValue1.Value = i_oFacInput.Input.ValueDbl("T_Abluft_Heizen")
    uTAbluft.edValue2.Value = i_oFacInput.Input.ValueDbl("T_Abluft_Kuehlen")
    uTVorlauf.edValue1.Value = i_oFacInput.Input.ValueDbl("T_Vorlauf_Heizen")
    uTRuecklauf.edValue1.Value = i_oFacInput.Input.ValueDbl("T_Ruecklauf_Heizen")
    uTVorlauf.edValue2.Value = i_oFacInput.Input.ValueDbl("T_Vorlauf_Kuehlen")
    uTRuecklauf.edValue2.Value = i_oFacInput.Input.ValueDbl("T_Ruecklauf_Kuehlen")
    ' The stored Integer keys select the matching combo entries.
    uMedium.Values.SelectedValue = CInt(i_oFacInput.Input.Value("Medium"))
    uMediumCooling.Values.SelectedValue = CInt(i_oFacInput.Input.Value("Medium_Kuehlen"))
    uTRaum2.Values.SelectedValue = CInt(i_oFacInput.Input.Value("T_Raumluft_2"))
    uTVorRuecklauf.Values.SelectedValue = CInt(i_oFacInput.Input.Value("T_VorRuecklauf"))
    uMedium2.Values.SelectedValue = CInt(i_oFacInput.Input.Value("Medium_2"))

    ' The unit-specific input receives the whole input collection, not just its own keys.
    DirectCast(uInputUnitMask.CurDevice, IInputUnit).Input = i_oFacInput.Input

  End Sub
#End Region

#End Region

#Region "Output"
  ''' <summary>
  ''' Each grid row shows one result, so a row change re-renders the output pages.
  ''' </summary>
  Private Sub grdOverview_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdOverview.SelectionChanged
    FillOutput()

  End Sub

  Private Sub FillOutput()
    ' Mono raises SelectionChanged while the first row is added, before its cells hold values.
    If (Me.grdOverview.SelectedRows.Count > 0) AndAlso Me.grdOverview.SelectedRows(0).Cells(0).Value IsNot Nothing Then
      ' The first cell holds a 1-based result number; for example, a value of 3 selects
      ' m_oResults(2).
      Dim nType As Integer = CInt(Me.grdOverview.SelectedRows(0).Cells(0).Value) - 1
      Dim tResult As CFCalculate.TResult = m_oResults(nType)

      m_oFacOutput.Clear()

      ' The sub-language comes from cbSubLanguage's selected index cast to ESubLanguage, even
      ' though the combo is hidden.
      m_oFacOutput.FillData(tResult, CType(Me.cbSubLanguage.SelectedIndex, CFRessourcenmanager.ESubLanguage))

      If (m_bDebugMode) Then
        FillDebugData(tResult)

        FillDebug2Data(tResult)

      End If
    End If

    ' Runs with or without a selected row, so project data stays current after every refresh.
    FillProjectData()

  End Sub

  ''' <summary>
  ''' Project data is always rendered with the default sub-language, whatever cbSubLanguage holds.
  ''' </summary>
  Private Sub FillProjectData()
    m_oFacOutput.FillProjectData(m_oFacProjectData, CFRessourcenmanager.ESubLanguage.Default)
  End Sub

  ''' <summary>
  ''' Writes one line per calculated result, giving the key, a tab and the value. The 200-pixel tab
  ''' stop lines up the values in one column. It always returns True.
  ''' </summary>
  Private Function FillDebugData(ByVal i_oResult As CFCalculate.TResult) As Boolean
    Dim sKey As String
    Dim strLine As String

    rtbDebug.Clear()

    rtbDebug.SelectionTabs = New Integer() {200}

    For Each sKey In i_oResult.oResults.Keys
      rtbDebug.Select(rtbDebug.TextLength, 0)

      strLine = String.Format("{0}:{1}{2}{3}", sKey, vbTab, i_oResult.oResults(sKey), vbCrLf)

      rtbDebug.AppendText(strLine)
    Next

    Return (True)
  End Function

  ''' <summary>
  ''' Reports the export files for the result's device family and its Gtyp result value.
  ''' CheckExportFiles returns the report text and records missing files in the dictionary, whose
  ''' keys are then listed as a summary.
  ''' </summary>
  Private Function FillDebug2Data(ByVal i_oResult As CFCalculate.TResult) As Boolean
    Dim tDevice As TDeviceDescription
    Dim eFamily As EFamilies
    Dim strGtyp As String

    rtbDebug2.Clear()

    rtbDebug2.SelectionTabs = New Integer() {200}

    tDevice = CType(i_oResult.oInput.Input.Value("Device"), TDeviceDescription)
    eFamily = tDevice.Family

    strGtyp = i_oResult.oResults.Value("Gtyp").ToString()

    Dim dicMissingFiles As New Dictionary(Of String, String)

    rtbDebug2.AppendText("Export files:" & vbCrLf)
    rtbDebug2.AppendText(CFExportDXFFile.CheckExportFiles(eFamily, strGtyp, dicMissingFiles))

    If (dicMissingFiles.Count > 0) Then
      rtbDebug2.AppendText("Missing files summary:" & vbCrLf)
      For Each strFile As String In dicMissingFiles.Keys
        rtbDebug2.AppendText(strFile & vbCrLf)
      Next
    End If

    Return (True)
  End Function

  ''' <summary>
  ''' Checks the images and export files of every device instead of one result, and always returns
  ''' True.
  ''' </summary>
  Private Function FillDebug2Data() As Boolean
    rtbDebug2.Clear()

    rtbDebug2.SelectionTabs = New Integer() {200}

    rtbDebug2.AppendText("Check Images and Export files of all devices:" & vbCrLf)
    rtbDebug2.AppendText(CFExportDXFFile.CheckAllExportFiles())

    Return (True)
  End Function
#End Region

End Class
