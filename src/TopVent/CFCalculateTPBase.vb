' Runs the complete calculation for one TP unit configuration and records every input, generic
' data value and derived result in the shared results dictionary m_dicResults. The constructor
' builds the CFDataTP data object from the unit type, size and register choices. Calculate then
' copies the inputs, adds the generic data, and runs calculator objects in a fixed chain: air
' volume, blown area, weight, electrical power, sound, heating register, blow height, heating
' performance, cooling register and cooling performance. Each calculator reads earlier results
' back from m_dicResults by key, so the order of the steps matters.
Namespace TopVent
Public Class CFCalculateTPBase
  Inherits CFCalculateTopVentKuehlen

#Region "Member"
  ''' <summary>
  ''' Electrical register type and cooling register type. The constructor always overwrites the
  ''' initial TYP_S and TYP_K values.
  ''' </summary>
  Protected m_eELRegisterTyp As CFDataTopVent.EELRegisterTyp = CFDataTopVent.EELRegisterTyp.TYP_S
  Protected m_eRegisterTypKuehlen As CFDataTopVent.ERegisterTypKuehlen = CFDataTopVent.ERegisterTypKuehlen.TYP_K
#End Region

#Region "TP"
#Region "New"
  ''' <summary>
  ''' Both register settings go into the CFDataTP object and are also kept in fields. Calculate
  ''' hands m_eELRegisterTyp separately to the power, sound and heating calculators.
  ''' </summary>
  Public Sub New(ByVal i_eTPType As CFDataTopVent.ETPTyp,
                 ByVal i_eGeraeteGroesse As CFDataTopVent.EGeraeteGroessen,
                 ByVal i_eRegister As CFDataTopVent.ERegisterTyp,
                 ByVal i_eELRegister As CFDataTopVent.EELRegisterTyp,
                 ByVal i_eRegisterKuehlen As CFDataTopVent.ERegisterTypKuehlen)

    MyBase.New(i_eGeraeteGroesse, i_eRegister, New CFDataTP(i_eTPType, i_eGeraeteGroesse, i_eRegister, i_eELRegister, i_eRegisterKuehlen))
    Me.m_eELRegisterTyp = i_eELRegister
    Me.m_eRegisterTypKuehlen = i_eRegisterKuehlen

  End Sub
#End Region

#Region "Calculate"
  ''' <summary>
  ''' Fills m_dicResults in a single pass, and each step reads keys written by earlier ones. For
  ''' example, 'Volumenstrom' and 'Luftvolumenfaktor' from the air-volume step feed seven of the
  ''' nine steps after it.
  ''' </summary>
  Public Overrides Sub Calculate(ByVal i_oInput As CFInput)
    With i_oInput
      ' The speed setting is stored as Index2 before any AddData call below reads m_oData. CInt
      ' rounds half to even, so an input of 2.5 gives 2 and 3.5 gives 4.
      m_oData.Index2 = CInt(.Input.Value("Drehzahl"))
      Dim oDevice As CCommon.TDeviceDescription = CType(.Input.Value("Device"), CCommon.TDeviceDescription)
      Dim eUnitType As CCommon.ETopVentDeviceTypes
      eUnitType = oDevice.UnitType

      ' The mixed-air flag and the 'Gtyp' data are recorded ahead of the input section.
      Me.Add("MischluftBerechnung", Me.m_bMischluftBerechnung)
      Me.AddData("Gtyp")
      Me.AddHinweis("")

      Me.AddDelimiter("Input Data")
      ' Every input key is copied as given, so later steps read inputs through m_dicResults the
      ' same way as computed values. The cast requires .Input to be a Dictionary(Of String,
      ' Object) at run time.
      For Each sKey As String In .Input.Keys
        Me.m_dicResults.Add(sKey, CType(.Input, Dictionary(Of String, Object))(sKey))
      Next

      Me.AddDelimiter("Generic Data")
      ' 'V_Nenn' added here is passed later to both the heating and the cooling register
      ' calculations, so it must stay ahead of them.
      Me.AddData("V_Nenn")
      Me.AddData("BeaufschlagteFlaeche_Nom")
      Me.AddData("Geraeteabstand_min")
      Me.AddData("Geraeteabstand_max")
      Me.AddData("Wandabstand_min")
      Me.AddData("Wandabstand_max")
      Me.AddData("Anschlussleistung")
      Me.AddData("Stromaufnahme_max")
      Me.AddData("Spannung")
      Me.AddData("Frequenz")
      Me.AddData("Registerinhalt_Verdampfer")
      Me.AddData("Schalldruckpegel_WP")
      Me.AddData("Anschlussleistung_WP")
      Me.AddData("Stromaufnahme_max_WP")
      Me.AddData("Anlaufstrom_WP")
      Me.AddData("Text_Anzahl_WP")
      Me.AddData("G_WP")
      Me.AddData("G_Kaeltemittel")

      ' Sets the two supplementary-register flags by unit type. TP_K_M gets neither, TP_R_SK gets
      ' the electric one with its power and current data, and TP_AK gets the water one with its
      ' water content. Any other TPType adds no flags at all. The cast expects m_oData to be the
      ' CFDataTP built in the constructor.
      Select Case (CType(Me.m_oData, CFDataTP)).TPType
        Case CFDataTopVent.ETPTyp.TP_K_M
          Me.m_dicResults.Add("ZusRegister_Wasser", False)
          Me.m_dicResults.Add("ZusRegister_EL", False)
        Case CFDataTopVent.ETPTyp.TP_R_SK
          Me.m_dicResults.Add("ZusRegister_Wasser", False)
          Me.m_dicResults.Add("ZusRegister_EL", True)
          Me.AddData("Anschlussleistung_Elektroregister")
          Me.AddData("Stromaufnahme_max_Elektroregister")
        Case CFDataTopVent.ETPTyp.TP_AK
          Me.m_dicResults.Add("ZusRegister_Wasser", True)
          Me.m_dicResults.Add("ZusRegister_EL", False)
          Me.AddData("Wasserinhalt_Register_Heizen")
      End Select

      Me.AddDelimiter("Berechnung Volumenstrom")
      Dim oCFVolumenstrom As New CFVolumenstromBase(Me.m_dicResults, Me.m_oData)
      ' Takes the entered flow and the use-nominal flag. Results go under 'Volumenstrom' and
      ' 'Luftvolumenfaktor', which later steps read back, so these key names must match.
      oCFVolumenstrom.Calculate(Me.m_dicResults.ValueDbl("EingabeVolumenstrom"),
                                Me.m_dicResults.ValueBool("VolumenstromNominalBenutzen"),
                                "Volumenstrom",
                                "Luftvolumenfaktor")

      Me.AddDelimiter("Berechnung Beaufschlagte Flaeche")
      Dim oCFAreaEnabled As New CFBeaufschlagteFlaecheBase(Me.m_dicResults, Me.m_oData)
      ' Needs 'Volumenstrom' from the step above and stores its result as 'BeaufschlagteFlaeche'.
      oCFAreaEnabled.Calculate(Me.m_dicResults.ValueDbl("Volumenstrom"), "BeaufschlagteFlaeche")

      Me.AddDelimiter("Berechnung Gewicht")
      Dim oCFGewicht As New CFGewichtBase(Me.m_dicResults, Me.m_oData)
      ' Weight is computed from the filter and silencer options and stored as 'G_Gesamt'.
      oCFGewicht.Calculate(CType(Me.m_dicResults.Value("Filter"), CCommon.EFilter), Me.m_dicResults.ValueBool("Schalldaempfer"), "G_Gesamt")

      Me.AddDelimiter("Berechnung Elektrische Leistung")
      Dim oCFElLeistung As New CFElektrischeLeistungBase(Me.m_dicResults, Me.m_oData)
      ' The electrical power step and the sound step below take the same six inputs, including
      ' both register types and 'Luftvolumenfaktor'. They differ only in the key their result is
      ' stored under.
      oCFElLeistung.Calculate(Me.m_eRegisterTyp,
                              Me.m_eELRegisterTyp,
                              Me.m_dicResults.ValueDbl("dp_Zul"),
                              CType(Me.m_dicResults.Value("Filter"), CCommon.EFilter),
                              Me.m_dicResults.ValueBool("Schalldaempfer"),
                              Me.m_dicResults.ValueDbl("Luftvolumenfaktor"),
                              "ElektrischeLeistung")

      Me.AddDelimiter("Berechnung Schalldaten")
      Dim oCFSchalldaten As New CFSchalldatenBase(Me.m_dicResults, Me.m_oData)
      oCFSchalldaten.Calculate(Me.m_eRegisterTyp,
                                Me.m_eELRegisterTyp,
                                Me.m_dicResults.ValueDbl("dp_Zul"),
                                CType(Me.m_dicResults.Value("Filter"), CCommon.EFilter),
                                Me.m_dicResults.ValueBool("Schalldaempfer"),
                                Me.m_dicResults.ValueDbl("Luftvolumenfaktor"),
                                "Schalldruck_Zuluft")

      Me.AddDelimiter("Berechnung Register (Heizen)")

      ' The heating register receives the field i and the register type in its constructor, and
      ' both register types in Calculate. It writes 'T_Zuluft', the water, electric, gas and
      ' heat-pump heating outputs, water amount, pressure drop, heat-pump power and 'COP'. The
      ' next two steps read these keys.
      Dim oCFRegisterTopVentHeizen As New CFRegisterTopVentHeizen(Me.m_dicResults, Me.m_oData, Me.i, Me.m_eRegisterTyp)
      oCFRegisterTopVentHeizen.Calculate(Me.m_eRegisterTyp, m_eELRegisterTyp,
                                           Me.m_dicResults.ValueDbl("V_Nenn"),
                                           Me.m_dicResults.ValueDbl("ZusRegister_T_Vorlauf_Heizen"),
                                           Me.m_dicResults.ValueDbl("ZusRegister_T_Ruecklauf_Heizen"),
                                           CType(Me.m_dicResults.Value("ZusRegister_Medium"), CCommon.EMedium),
                                           Me.m_dicResults.ValueDbl("T_Abluft_Heizen"),
                                           Me.m_dicResults.ValueDbl("T_Aussenluft_Heizen"),
                                           Me.m_dicResults.ValueDbl("Volumenstrom"),
                                           Me.m_dicResults.ValueDbl("Luftvolumenfaktor"),
                                           "T_Zuluft",
                                           "Heizleistung_Wasser",
                                           "Wassermenge_Heizen",
                                           "Druckverlust_Heizen",
                                           "Heizleistung_EL",
                                           "Heizleistung_Gas",
                                           "Heizleistung_WP",
                                           "ElektrischeLeistung_Heizen_WP",
                                           "COP")

      Me.AddDelimiter("Berechnung Ausblashoehe (Heizen)")
      Dim oDpAusblasshoehe As New CFAusblashoeheBase(Me.m_dicResults, Me.m_oData)
      ' Uses 'T_Zuluft' from the heating register, so it must run after that step.
      oDpAusblasshoehe.Calculate(Me.m_dicResults.ValueDbl("Volumenstrom"),
                                  Me.m_dicResults.ValueDbl("T_Raumluft_Heizen"),
                                  Me.m_dicResults.ValueDbl("T_Zuluft"),
                                  "Ausblashoehe")

      Me.AddDelimiter("Berechnung Leistungsdaten (Heizen)")
      Dim oCFLeistungsdatenHeizen As New CFLeistungsdatenHeating(Me.m_dicResults, Me.m_oData)
      ' Receives the four heating outputs written by the register step and stores its results as
      ' 'Heizleistung', 'InstallierteHeizleistung' and 'DeckungTransmission_Heizen'.
      oCFLeistungsdatenHeizen.Calculate(Me.m_dicResults.ValueDbl("Volumenstrom"),
                                          Me.m_dicResults.ValueDbl("T_Aussenluft_Heizen"),
                                          Me.m_dicResults.ValueDbl("T_Raumluft_Heizen"),
                                          Me.m_dicResults.ValueDbl("Heizleistung_Wasser"),
                                          Me.m_dicResults.ValueDbl("Heizleistung_EL"),
                                          Me.m_dicResults.ValueDbl("Heizleistung_Gas"),
                                          Me.m_dicResults.ValueDbl("Heizleistung_WP"),
                                          "Heizleistung",
                                          "InstallierteHeizleistung",
                                          "DeckungTransmission_Heizen")

      Me.AddDelimiter("Berechnung Register (Kuehlen)")
      Dim oCFRegisterTopVentKuehlen As New CFRegisterTopVentKuehlen(Me.m_dicResults, Me.m_oData, Me.i, Me.m_eRegisterTyp)
      ' Takes 'V_Nenn' and the room, exhaust and outdoor cooling conditions, not 'Volumenstrom'.
      ' Its sensible and latent outputs feed the final step.
      oCFRegisterTopVentKuehlen.Calculate(Me.m_dicResults.ValueDbl("V_Nenn"),
                                            Me.m_dicResults.ValueDbl("T_Raumluft_Kuehlen"),
                                            Me.m_dicResults.ValueDbl("Rh_Raumluft_Kuehlen"),
                                            Me.m_dicResults.ValueDbl("T_Abluft_Kuehlen"),
                                            Me.m_dicResults.ValueDbl("T_Aussenluft_Kuehlen"),
                                            "T_Zuluft_Kuehlen",
                                            "Rh_Zuluft_Kuehlen_Nom",
                                            "Kuehlleistung",
                                            "Kuehlleistung_sensibel",
                                            "Kuehlleistung_latent",
                                            "Kondensatmenge",
                                            "ElektrischeLeistung_Kuehlen_WP",
                                            "EER")

      Me.AddDelimiter("Berechnung Leistungsdaten (Kuehlen)")
      Dim oCFLeistungsdatenKuehlen As New CFLeistungsdatenCooling(Me.m_dicResults, Me.m_oData)
      ' Reads 'Kuehlleistung_sensibel' and 'Kuehlleistung_latent' written by the cooling register,
      ' so it cannot move ahead of that step.
      oCFLeistungsdatenKuehlen.Calculate(Me.m_dicResults.ValueDbl("Volumenstrom"),
                                           Me.m_dicResults.ValueDbl("T_Aussenluft_Kuehlen"),
                                           Me.m_dicResults.ValueDbl("T_Raumluft_Kuehlen"),
                                           Me.m_dicResults.ValueDbl("Kuehlleistung_sensibel"),
                                           Me.m_dicResults.ValueDbl("Kuehlleistung_latent"),
                                           "InstallierteKaelteleistung",
                                           "DeckungTransmission_Kuehlen")
    End With
  End Sub
#End Region

#End Region
End Class
End Namespace
