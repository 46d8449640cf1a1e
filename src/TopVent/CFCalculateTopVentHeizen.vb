' Runs the TopVent calculation for units built on one of several data objects, filling a shared
' results dictionary step by step. Each Calculate sets Index2 on the data object and copies every
' input key into m_dicResults. It then builds one sub-calculator per section over that same
' dictionary and data object, and each section reads values stored under keys named in earlier
' calls, so the order of the sections matters. The Device input picks overloads with or without
' Filter and Schalldaempfer, and the MischluftBerechnung flag fixed at construction picks
' overloads that also take outdoor-air values. Small leaf classes fix the data object and the flag
' for each unit family.
Imports Milazo.RenteRa.TopVent.CFCalculateTopVent


Namespace TopVent

  ''' <summary>
  ''' Runs the Heizen chain for units built on CFDataTH or CFDataMH data; the constructors only
  ''' store settings, and all work happens in the overridable Calculate.
  ''' </summary>
  Public Class CFCalculateTopVentHeizen
    Inherits CFCalculateTopVent
    Implements ICalculate

#Region " Konstruktor "

    ''' <summary>
    ''' Stores the register type and MischluftBerechnung flag for Calculate; the data object is
    ''' handed to the base constructor together with a newly created CDictObject.
    ''' </summary>
    Public Sub New(ByVal i_eGeraeteGroesse As CFDataTopVent.EGeraeteGroessen, ByVal i_eRegisterTyp As CFDataTopVent.ERegisterTyp,
                   ByVal i_oData As CFDataTH, ByVal i_bMischluftBerechnung As Boolean)

      MyBase.New(New CDictObject, i_oData)

      MyClass.i = i_eGeraeteGroesse
      m_eRegisterTyp = i_eRegisterTyp
      m_bMischluftBerechnung = i_bMischluftBerechnung

    End Sub

    ''' <summary>
    ''' Same as the CFDataTH overload; only the data type differs, so both families share one
    ''' Calculate.
    ''' </summary>
    Public Sub New(ByVal i_eGeraeteGroesse As CFDataTopVent.EGeraeteGroessen, ByVal i_eRegisterTyp As CFDataTopVent.ERegisterTyp,
                   ByVal i_oData As CFDataMH, ByVal i_bMischluftBerechnung As Boolean)

      MyBase.New(New CDictObject, i_oData)

      MyClass.i = i_eGeraeteGroesse
      m_eRegisterTyp = i_eRegisterTyp
      m_bMischluftBerechnung = i_bMischluftBerechnung

    End Sub

#End Region

#Region " Methoden "

    ''' <summary>
    ''' Fills m_dicResults in a fixed order: flag and metadata, every input key, generic unit data,
    ''' then Volumenstrom, Beaufschlagte Flaeche, Gewicht, Elektrische Leistung, Schalldaten, Heizen
    ''' register, Ausblashoehe and Leistungsdaten. Later sections read keys named as outputs in
    ''' earlier calls, such as Volumenstrom, Luftvolumenfaktor, T_Zuluft and Heizleistung, so moving
    ''' a section above the one that names its input key changes what it reads.
    ''' </summary>
    Public Overridable Sub Calculate(ByVal i_oInput As CFInput) Implements ICalculate.Calculate

      ' Set first, ahead of every call that is handed m_oData. CInt rounds to the nearest integer
      ' with ties going to the even number, so a Drehzahl of 2.5 gives 2 and 3.5 gives 4; a value
      ' that can't be converted throws.
      m_oData.Index2 = CInt(i_oInput.Input.Value("Drehzahl"))
      ' Device must hold a TDeviceDescription or CType throws; its UnitType, not the constructor
      ' that ran, decides every Select Case below.
      Dim oDeviceDescription = CType(i_oInput.Input.Value("Device"), CCommon.TDeviceDescription)
      Dim eGeraeteTyp = CType(oDeviceDescription.UnitType, CCommon.ETopVentDeviceTypes)

      Add("MischluftBerechnung", m_bMischluftBerechnung)

      AddData("Gtyp")
      AddHinweis("")

      AddDelimiter("Input Data")
      ' Copies every input entry under its own key; the sections below read input values such as
      ' EingabeVolumenstrom, Filter and Medium back through m_dicResults, never directly from
      ' i_oInput.
      For Each sKey In i_oInput.Input.Keys
        m_dicResults.Add(sKey, i_oInput.Input.Item(sKey))
      Next

      AddDelimiter("Generic Data")
      AddData("V_Nenn")
      AddData("BeaufschlagteFlaeche_Nom")
      AddData("Geraeteabstand_min")
      AddData("Geraeteabstand_max")
      AddData("Wandabstand_min")
      AddData("Wandabstand_max")
      AddData("Anschlussleistung")
      AddData("Stromaufnahme_max")
      AddData("Spannung")
      AddData("Frequenz")
      AddData("Wasserinhalt_Register")
      '-------- Volumenstrom ----------------------------------------------------------------------------------------------------------------------------
      AddDelimiter("Berechnung Volumenstrom")
      ' Runs first because Beaufschlagte Flaeche, Ausblashoehe and Leistungsdaten read the
      ' Volumenstrom key, and the power, sound and register sections read Luftvolumenfaktor, the
      ' two key names passed here.
      Dim oVolumenstrom = New CFVolumenstromBase(m_dicResults, m_oData)
      oVolumenstrom.Calculate(m_dicResults.ValueDbl("EingabeVolumenstrom"), m_dicResults.ValueBool("VolumenstromNominalBenutzen"),
                              "Volumenstrom", "Luftvolumenfaktor")

      '-------- Beaufschlagte Fläche --------------------------------------------------------------------------------------------------------------------
      AddDelimiter("Berechnung Beaufschlagte Flaeche")
      Dim oBeaufschlagteFlaeche = New CFBeaufschlagteFlaecheBase(m_dicResults, m_oData)
      ' Takes the Volumenstrom just calculated, not V_Nenn.
      oBeaufschlagteFlaeche.Calculate(m_dicResults.ValueDbl("Volumenstrom"), "BeaufschlagteFlaeche")

      '-------- Gewicht ---------------------------------------------------------------------------------------------------------------------------------
      AddDelimiter("Berechnung Gewicht")
      Dim oGewicht = New CFGewichtBase(m_dicResults, m_oData)
      ' TH, TC and THC take the overload without Filter and Schalldaempfer; every other type, MHC
      ' for example, falls to Case Else and reads both from the results, so Filter must then
      ' convert to EFilter.
      Select Case eGeraeteTyp
        Case CCommon.ETopVentDeviceTypes.TH,
               CCommon.ETopVentDeviceTypes.TC,
               CCommon.ETopVentDeviceTypes.THC
          oGewicht.Calculate("G_Gesamt")
        Case Else
          oGewicht.Calculate(CType(m_dicResults.Value("Filter"), CCommon.EFilter), m_dicResults.ValueBool("Schalldaempfer"), "G_Gesamt")
      End Select

      '-------- Elektrische Leistung --------------------------------------------------------------------------------------------------------------------
      AddDelimiter("Berechnung Elektrische Leistung")
      Dim oElektrischeLeistung As New CFElektrischeLeistungBase(m_dicResults, m_oData)
      ' Same split as for Gewicht: both overloads take dp_Zul and Luftvolumenfaktor, and only
      ' types other than TH, TC and THC add Filter and Schalldaempfer.
      Select Case eGeraeteTyp
        Case CCommon.ETopVentDeviceTypes.TH,
               CCommon.ETopVentDeviceTypes.TC,
               CCommon.ETopVentDeviceTypes.THC
          ' No section in this method names dp_Zul as an output, so it is expected to be in
          ' m_dicResults before this point.
          oElektrischeLeistung.Calculate(m_dicResults.ValueDbl("dp_Zul"), m_dicResults.ValueDbl("Luftvolumenfaktor"), "ElektrischeLeistung")
        Case Else
          oElektrischeLeistung.Calculate(m_dicResults.ValueDbl("dp_Zul"), CType(m_dicResults.Value("Filter"), CCommon.EFilter),
                                          m_dicResults.ValueBool("Schalldaempfer"), m_dicResults.ValueDbl("Luftvolumenfaktor"), "ElektrischeLeistung")
      End Select

      '-------- Schalldaten -----------------------------------------------------------------------------------------------------------------------------
      AddDelimiter("Berechnung Schalldaten")
      Dim oSchalldaten As New CFSchalldatenBase(m_dicResults, m_oData)
      ' Same type split again; the Schalldaten overloads differ only by the Filter and
      ' Schalldaempfer arguments.
      Select Case eGeraeteTyp
        Case CCommon.ETopVentDeviceTypes.TH,
               CCommon.ETopVentDeviceTypes.TC,
               CCommon.ETopVentDeviceTypes.THC
          oSchalldaten.Calculate(m_dicResults.ValueDbl("dp_Zul"), m_dicResults.ValueDbl("Luftvolumenfaktor"), "Schalldruck_Zuluft")
        Case Else
          oSchalldaten.Calculate(m_dicResults.ValueDbl("dp_Zul"), CType(m_dicResults.Value("Filter"), CCommon.EFilter),
                                  m_dicResults.ValueBool("Schalldaempfer"), m_dicResults.ValueDbl("Luftvolumenfaktor"), "Schalldruck_Zuluft")
      End Select

      '-------- Heizen ----------------------------------------------------------------------------------------------------------------------------------
      AddDelimiter("Berechnung Register (Heizen)")
      ' Both branches below name the same four output keys (T_Zuluft, Heizleistung,
      ' Wassermenge_Heizen, Druckverlust_Heizen), so the sections after it read the same keys
      ' whatever the flag.
      Dim oRegisterHeizen = New CFRegisterTopVentHeizen(m_dicResults, m_oData, i, m_eRegisterTyp)
      ' MindestAussenluftMenge and T_Aussenluft_Heizen are read in this method only when the flag
      ' is set.
      If m_bMischluftBerechnung Then
        oRegisterHeizen.Calculate(m_dicResults.ValueDbl("V_Nenn"), m_dicResults.ValueDbl("T_Vorlauf_Heizen"), m_dicResults.ValueDbl("T_Ruecklauf_Heizen"),
                                  CType(m_dicResults.Value("Medium"), CCommon.EMedium), m_dicResults.ValueDbl("T_Abluft_Heizen"),
                                  m_dicResults.ValueDbl("MindestAussenluftMenge"),
                                  m_dicResults.ValueDbl("T_Aussenluft_Heizen"), m_dicResults.ValueDbl("Volumenstrom"),
                                  m_dicResults.ValueDbl("Luftvolumenfaktor"), "T_Zuluft", "Heizleistung", "Wassermenge_Heizen",
                                  "Druckverlust_Heizen")
      Else
        oRegisterHeizen.Calculate(m_dicResults.ValueDbl("V_Nenn"), m_dicResults.ValueDbl("T_Vorlauf_Heizen"), m_dicResults.ValueDbl("T_Ruecklauf_Heizen"),
                                  CType(m_dicResults.Value("Medium"), CCommon.EMedium), m_dicResults.ValueDbl("T_Abluft_Heizen"),
                                  m_dicResults.ValueDbl("Volumenstrom"), m_dicResults.ValueDbl("Luftvolumenfaktor"), "T_Zuluft", "Heizleistung",
                                  "Wassermenge_Heizen", "Druckverlust_Heizen")
      End If

      '-------- Ausblashöhe Heizen ----------------------------------------------------------------------------------------------------------------------
      AddDelimiter("Berechnung Ausblashoehe (Heizen)")

      ' Needs T_Zuluft from the register section above together with T_Raumluft_Heizen, so it
      ' cannot move ahead of the register.
      Dim oAusblashoeheHeizen = New CFAusblashoeheBase(m_dicResults, m_oData)
      oAusblashoeheHeizen.Calculate(m_dicResults.ValueDbl("Volumenstrom"), m_dicResults.ValueDbl("T_Raumluft_Heizen"),
                                    m_dicResults.ValueDbl("T_Zuluft"), "Ausblashoehe")

      '-------- Leistungsdaten Heizen -------------------------------------------------------------------------------------------------------------------
      AddDelimiter("Berechnung Leistungsdaten (Heizen)")
      Dim oLeistungsdatenHeizen As New CFLeistungsdatenHeating(m_dicResults, m_oData)
      ' Only the mixed-air overload names LueftungsWaermebedarf; without the flag just
      ' InstallierteHeizleistung and DeckungTransmission_Heizen are requested, from Heizleistung
      ' alone.
      If m_bMischluftBerechnung Then
        oLeistungsdatenHeizen.Calculate(m_dicResults.ValueDbl("Volumenstrom"), m_dicResults.ValueDbl("T_Aussenluft_Heizen"),
                                        m_dicResults.ValueDbl("T_Raumluft_Heizen"), m_dicResults.ValueDbl("MindestAussenluftMenge"),
                                        m_dicResults.ValueDbl("Heizleistung"), "InstallierteHeizleistung", "LueftungsWaermebedarf",
                                        "DeckungTransmission_Heizen")
      Else
        oLeistungsdatenHeizen.Calculate(m_dicResults.ValueDbl("Heizleistung"), "InstallierteHeizleistung", "DeckungTransmission_Heizen")
      End If

    End Sub

#End Region

  End Class

  ''' <summary>
  ''' Runs the same Heizen chain as CFCalculateTopVentHeizen and then a Kuehlen register and Kuehlen
  ''' Leistungsdaten, for CFDataTC, CFDataTHC, CFDataMC, CFDataMHC and CFDataTP data. The Heizen
  ''' part repeats the other class's steps line for line apart from the extra Wasserinhalt entries,
  ''' so a change to one is not picked up by the other.
  ''' </summary>
  Public Class CFCalculateTopVentKuehlen
    Inherits CFCalculateTopVent
    Implements ICalculate

#Region " Konstruktor "

    ''' <summary>
    ''' Single-register constructor; it does not assign m_eRegisterTyp2.
    ''' </summary>
    Public Sub New(ByVal i_eGeraeteGroesse As CFDataTopVent.EGeraeteGroessen, ByVal i_eRegisterTyp As CFDataTopVent.ERegisterTyp,
                   ByVal i_oData As CFDataTC, ByVal i_bMischluftBerechnung As Boolean)

      MyBase.New(New CDictObject, i_oData)

      MyClass.i = i_eGeraeteGroesse
      m_eRegisterTyp = i_eRegisterTyp
      m_bMischluftBerechnung = i_bMischluftBerechnung

    End Sub

    ''' <summary>
    ''' Two-register constructor: Calculate uses m_eRegisterTyp for the Heizen register and
    ''' m_eRegisterTyp2 for the Kuehlen register when the device type is MHC or THC.
    ''' </summary>
    Public Sub New(ByVal i_eGeraeteGroesse As CFDataTopVent.EGeraeteGroessen, ByVal i_eRegisterTyp As CFDataTopVent.ERegisterTyp, ByVal i_eRegisterTyp2 As CFDataTopVent.ERegisterTyp,
                   ByVal i_oData As CFDataTHC, ByVal i_bMischluftBerechnung As Boolean)

      MyBase.New(New CDictObject, i_oData)

      MyClass.i = i_eGeraeteGroesse
      m_eRegisterTyp = i_eRegisterTyp
      m_eRegisterTyp2 = i_eRegisterTyp2
      m_bMischluftBerechnung = i_bMischluftBerechnung

    End Sub

    ''' <summary>
    ''' Like the CFDataTC overload, for CFDataMC data and without a second register type.
    ''' </summary>
    Public Sub New(ByVal i_eGeraeteGroesse As CFDataTopVent.EGeraeteGroessen, ByVal i_eRegisterTyp As CFDataTopVent.ERegisterTyp,
                   ByVal i_oData As CFDataMC, ByVal i_bMischluftBerechnung As Boolean)

      MyBase.New(New CDictObject, i_oData)

      MyClass.i = i_eGeraeteGroesse
      m_eRegisterTyp = i_eRegisterTyp
      m_bMischluftBerechnung = i_bMischluftBerechnung

    End Sub

    ''' <summary>
    ''' Like the CFDataTHC overload, for CFDataMHC data.
    ''' </summary>
    Public Sub New(ByVal i_eGeraeteGroesse As CFDataTopVent.EGeraeteGroessen, ByVal i_eRegisterTyp As CFDataTopVent.ERegisterTyp, ByVal i_eRegisterTyp2 As CFDataTopVent.ERegisterTyp,
                   ByVal i_oData As CFDataMHC, ByVal i_bMischluftBerechnung As Boolean)

      MyBase.New(New CDictObject, i_oData)

      MyClass.i = i_eGeraeteGroesse
      m_eRegisterTyp = i_eRegisterTyp
      m_eRegisterTyp2 = i_eRegisterTyp2
      m_bMischluftBerechnung = i_bMischluftBerechnung

    End Sub

    ''' <summary>
    ''' Takes no flag: with CFDataTP data Calculate always takes the MischluftBerechnung overloads,
    ''' and no second register type is assigned.
    ''' </summary>
    Public Sub New(ByVal i_eGeraeteGroesse As CFDataTopVent.EGeraeteGroessen, ByVal i_eRegisterTyp As CFDataTopVent.ERegisterTyp,
                   ByVal i_oData As CFDataTP)

      MyBase.New(New CDictObject, i_oData)

      MyClass.i = i_eGeraeteGroesse
      m_eRegisterTyp = i_eRegisterTyp
      m_bMischluftBerechnung = True

    End Sub

#End Region

#Region " Methoden "

    ''' <summary>
    ''' Same order as the Heizen class, with the Kuehlen sections appended after the Heizen
    ''' Leistungsdaten; even for TC and MC data the Heizen register still runs.
    ''' </summary>
    Public Overridable Sub Calculate(ByVal i_oInput As CFInput) Implements ICalculate.Calculate

      ' As in the Heizen class, Index2 is set before anything receives m_oData.
      m_oData.Index2 = CInt(i_oInput.Input.Value("Drehzahl"))
      Dim oDeviceDescription = CType(i_oInput.Input.Value("Device"), CCommon.TDeviceDescription)
      Dim eGeraeteTyp = CType(oDeviceDescription.UnitType, CCommon.ETopVentDeviceTypes)

      Add("MischluftBerechnung", m_bMischluftBerechnung)

      AddData("Gtyp")
      AddHinweis("")

      AddDelimiter("Input Data")
      For Each sKey In i_oInput.Input.Keys
        m_dicResults.Add(sKey, i_oInput.Input.Item(sKey))
      Next

      AddDelimiter("Generic Data")
      AddData("V_Nenn")
      AddData("BeaufschlagteFlaeche_Nom")
      AddData("Geraeteabstand_min")
      AddData("Geraeteabstand_max")
      AddData("Wandabstand_min")
      AddData("Wandabstand_max")
      AddData("Anschlussleistung")
      AddData("Stromaufnahme_max")
      AddData("Spannung")
      AddData("Frequenz")
      AddData("Wasserinhalt_Register")
      ' Only MHC and THC get the two separate Wasserinhalt entries for Heizen and Kuehlen, in
      ' addition to Wasserinhalt_Register.
      Select Case eGeraeteTyp
        Case CCommon.ETopVentDeviceTypes.MHC,
               CCommon.ETopVentDeviceTypes.THC
          AddData("Wasserinhalt_Register_Heizen")
          AddData("Wasserinhalt_Register_Kuehlen")
      End Select

      '-------- Volumenstrom ----------------------------------------------------------------------------------------------------------------------------
      AddDelimiter("Berechnung Volumenstrom")
      Dim oVolumenstrom = New CFVolumenstromBase(m_dicResults, m_oData)
      oVolumenstrom.Calculate(m_dicResults.ValueDbl("EingabeVolumenstrom"), m_dicResults.ValueBool("VolumenstromNominalBenutzen"),
                              "Volumenstrom", "Luftvolumenfaktor")

      '-------- Beaufschlagte Fläche --------------------------------------------------------------------------------------------------------------------
      AddDelimiter("Berechnung Beaufschlagte Flaeche")
      Dim oBeaufschlagteFlaeche = New CFBeaufschlagteFlaecheBase(m_dicResults, m_oData)
      oBeaufschlagteFlaeche.Calculate(m_dicResults.ValueDbl("Volumenstrom"), "BeaufschlagteFlaeche")

      '-------- Gewicht ---------------------------------------------------------------------------------------------------------------------------------
      AddDelimiter("Berechnung Gewicht")
      Dim oGewicht = New CFGewichtBase(m_dicResults, m_oData)
      Select Case eGeraeteTyp
        Case CCommon.ETopVentDeviceTypes.TH,
               CCommon.ETopVentDeviceTypes.TC,
               CCommon.ETopVentDeviceTypes.THC
          oGewicht.Calculate("G_Gesamt")
        Case Else
          oGewicht.Calculate(CType(m_dicResults.Value("Filter"), CCommon.EFilter), m_dicResults.ValueBool("Schalldaempfer"), "G_Gesamt")
      End Select

      '-------- Elektrische Leistung --------------------------------------------------------------------------------------------------------------------
      AddDelimiter("Berechnung Elektrische Leistung")
      Dim oElektrischeLeistung As New CFElektrischeLeistungBase(m_dicResults, m_oData)
      Select Case eGeraeteTyp
        Case CCommon.ETopVentDeviceTypes.TH,
               CCommon.ETopVentDeviceTypes.TC,
               CCommon.ETopVentDeviceTypes.THC
          oElektrischeLeistung.Calculate(m_dicResults.ValueDbl("dp_Zul"), m_dicResults.ValueDbl("Luftvolumenfaktor"), "ElektrischeLeistung")
        Case Else
          oElektrischeLeistung.Calculate(m_dicResults.ValueDbl("dp_Zul"), CType(m_dicResults.Value("Filter"), CCommon.EFilter),
                                          m_dicResults.ValueBool("Schalldaempfer"), m_dicResults.ValueDbl("Luftvolumenfaktor"), "ElektrischeLeistung")
      End Select

      '-------- Schalldaten -----------------------------------------------------------------------------------------------------------------------------
      AddDelimiter("Berechnung Schalldaten")
      Dim oSchalldaten As New CFSchalldatenBase(m_dicResults, m_oData)
      Select Case eGeraeteTyp
        Case CCommon.ETopVentDeviceTypes.TH,
               CCommon.ETopVentDeviceTypes.TC,
               CCommon.ETopVentDeviceTypes.THC
          oSchalldaten.Calculate(m_dicResults.ValueDbl("dp_Zul"), m_dicResults.ValueDbl("Luftvolumenfaktor"), "Schalldruck_Zuluft")
        Case Else
          oSchalldaten.Calculate(m_dicResults.ValueDbl("dp_Zul"), CType(m_dicResults.Value("Filter"), CCommon.EFilter),
                                  m_dicResults.ValueBool("Schalldaempfer"), m_dicResults.ValueDbl("Luftvolumenfaktor"), "Schalldruck_Zuluft")
      End Select

      '-------- Heizen ----------------------------------------------------------------------------------------------------------------------------------
      AddDelimiter("Berechnung Register (Heizen)")
      ' The Heizen register always uses m_eRegisterTyp, also for MHC and THC, whose second type
      ' goes to the Kuehlen register.
      Dim oRegisterHeizen = New CFRegisterTopVentHeizen(m_dicResults, m_oData, i, m_eRegisterTyp)
      If m_bMischluftBerechnung Then
        oRegisterHeizen.Calculate(m_dicResults.ValueDbl("V_Nenn"), m_dicResults.ValueDbl("T_Vorlauf_Heizen"), m_dicResults.ValueDbl("T_Ruecklauf_Heizen"),
                                  CType(m_dicResults.Value("Medium"), CCommon.EMedium), m_dicResults.ValueDbl("T_Abluft_Heizen"),
                                  m_dicResults.ValueDbl("MindestAussenluftMenge"),
                                  m_dicResults.ValueDbl("T_Aussenluft_Heizen"), m_dicResults.ValueDbl("Volumenstrom"),
                                  m_dicResults.ValueDbl("Luftvolumenfaktor"), "T_Zuluft", "Heizleistung", "Wassermenge_Heizen",
                                  "Druckverlust_Heizen")
      Else
        oRegisterHeizen.Calculate(m_dicResults.ValueDbl("V_Nenn"), m_dicResults.ValueDbl("T_Vorlauf_Heizen"), m_dicResults.ValueDbl("T_Ruecklauf_Heizen"),
                                  CType(m_dicResults.Value("Medium"), CCommon.EMedium), m_dicResults.ValueDbl("T_Abluft_Heizen"),
                                  m_dicResults.ValueDbl("Volumenstrom"), m_dicResults.ValueDbl("Luftvolumenfaktor"), "T_Zuluft", "Heizleistung",
                                  "Wassermenge_Heizen", "Druckverlust_Heizen")
      End If

      '-------- Ausblashöhe Heizen ----------------------------------------------------------------------------------------------------------------------
      AddDelimiter("Berechnung Ausblashoehe (Heizen)")

      Dim oAusblashoeheHeizen = New CFAusblashoeheBase(m_dicResults, m_oData)
      oAusblashoeheHeizen.Calculate(m_dicResults.ValueDbl("Volumenstrom"), m_dicResults.ValueDbl("T_Raumluft_Heizen"),
                                    m_dicResults.ValueDbl("T_Zuluft"), "Ausblashoehe")

      '-------- Leistungsdaten Heizen -------------------------------------------------------------------------------------------------------------------
      AddDelimiter("Berechnung Leistungsdaten (Heizen)")
      Dim oLeistungsdatenHeizen As New CFLeistungsdatenHeating(m_dicResults, m_oData)
      If m_bMischluftBerechnung Then
        oLeistungsdatenHeizen.Calculate(m_dicResults.ValueDbl("Volumenstrom"), m_dicResults.ValueDbl("T_Aussenluft_Heizen"),
                                        m_dicResults.ValueDbl("T_Raumluft_Heizen"), m_dicResults.ValueDbl("MindestAussenluftMenge"),
                                        m_dicResults.ValueDbl("Heizleistung"), "InstallierteHeizleistung", "LueftungsWaermebedarf",
                                        "DeckungTransmission_Heizen")
      Else
        oLeistungsdatenHeizen.Calculate(m_dicResults.ValueDbl("Heizleistung"), "InstallierteHeizleistung", "DeckungTransmission_Heizen")
      End If

      '-------- Kühlen ----------------------------------------------------------------------------------------------------------------------------------
      m_dicResults.Add("T_Register_Kuehlen", m_dicResults.ValueDbl("T_Raumluft_Kuehlen"))
      ' Together with the line above, seeds the three Register_Kuehlen keys before the Kuehlen
      ' register runs: T and Rh are copied from the Raumluft Kuehlen values, and x is set to the
      ' constant 1.
      m_dicResults.Add("x_Register_Kuehlen", 1)
      m_dicResults.Add("Rh_Register_Kuehlen", m_dicResults.ValueDbl("Rh_Raumluft_Kuehlen"))

      AddDelimiter("Berechnung Register (Kuehlen)")
      Dim oRegisterKuehlen As CFRegisterTopVentKuehlen
      ' MHC and THC use the second register type, every other type uses m_eRegisterTyp; the choice
      ' follows the Device input, not which constructor ran, and m_eRegisterTyp2 is assigned only
      ' by the THC and MHC constructors.
      Select Case eGeraeteTyp
        Case CCommon.ETopVentDeviceTypes.MHC,
                CCommon.ETopVentDeviceTypes.THC
          oRegisterKuehlen = New CFRegisterTopVentKuehlen(m_dicResults, m_oData, i, m_eRegisterTyp2)
        Case Else
          oRegisterKuehlen = New CFRegisterTopVentKuehlen(m_dicResults, m_oData, i, m_eRegisterTyp)
      End Select
      ' The mixed-air overload adds MindestAussenluftMenge, T_Aussenluft_Kuehlen and
      ' Rh_Aussenluft_Kuehlen; both overloads name the same eight output keys, including
      ' Kuehlleistung_sensibel and Kuehlleistung_latent read next.
      If m_bMischluftBerechnung Then
        oRegisterKuehlen.Calculate(m_dicResults.ValueDbl("V_Nenn"), m_dicResults.ValueDbl("T_Vorlauf_Kuehlen"), m_dicResults.ValueDbl("T_Ruecklauf_Kuehlen"),
                                   CType(m_dicResults.Value("Medium"), CCommon.EMedium),
                                   m_dicResults.ValueDbl("T_Raumluft_Kuehlen"), m_dicResults.ValueDbl("Rh_Raumluft_Kuehlen"),
                                   m_dicResults.ValueDbl("T_Abluft_Kuehlen"),
                                   m_dicResults.ValueDbl("MindestAussenluftMenge"), m_dicResults.ValueDbl("T_Aussenluft_Kuehlen"),
                                   m_dicResults.ValueDbl("Rh_Aussenluft_Kuehlen"), m_dicResults.ValueDbl("Volumenstrom"),
                                   m_dicResults.ValueDbl("Luftvolumenfaktor"), "T_Zuluft_Kuehlen", "Rh_Zuluft_Kuehlen_Nom",
                                   "Kuehlleistung", "Kuehlleistung_sensibel", "Kuehlleistung_latent", "Kondensatmenge",
                                   "Wassermenge_Kuehlen", "Druckverlust_Kuehlen")
      Else
        oRegisterKuehlen.Calculate(m_dicResults.ValueDbl("V_Nenn"), m_dicResults.ValueDbl("T_Vorlauf_Kuehlen"), m_dicResults.ValueDbl("T_Ruecklauf_Kuehlen"),
                                   CType(m_dicResults.Value("Medium"), CCommon.EMedium),
                                   m_dicResults.ValueDbl("T_Raumluft_Kuehlen"), m_dicResults.ValueDbl("Rh_Raumluft_Kuehlen"),
                                   m_dicResults.ValueDbl("T_Abluft_Kuehlen"), m_dicResults.ValueDbl("Volumenstrom"),
                                   m_dicResults.ValueDbl("Luftvolumenfaktor"), "T_Zuluft_Kuehlen", "Rh_Zuluft_Kuehlen_Nom", "Kuehlleistung",
                                   "Kuehlleistung_sensibel", "Kuehlleistung_latent", "Kondensatmenge",
                                   "Wassermenge_Kuehlen", "Druckverlust_Kuehlen")
      End If

      '-------- Leistungsdaten ------------------------------------------------------------------------------------------------------------------------
      AddDelimiter("Berechnung Leistungsdaten (Kuehlen)")
      Dim oLeistungsdatenKuehlen As New CFLeistungsdatenCooling(m_dicResults, m_oData)
      ' Unlike the Heizen Leistungsdaten, the non-mixed overload still takes Volumenstrom and both
      ' temperatures, so T_Aussenluft_Kuehlen is read either way; only the mixed overload names
      ' LueftungsKaeltebedarf_sensibel.
      If m_bMischluftBerechnung Then
        oLeistungsdatenKuehlen.Calculate(m_dicResults.ValueDbl("Volumenstrom"), m_dicResults.ValueDbl("T_Aussenluft_Kuehlen"),
                                         m_dicResults.ValueDbl("T_Raumluft_Kuehlen"),
                                         m_dicResults.ValueDbl("MindestAussenluftMenge"), m_dicResults.ValueDbl("Kuehlleistung_sensibel"),
                                         m_dicResults.ValueDbl("Kuehlleistung_latent"),
                                         "InstallierteKaelteleistung", "LueftungsKaeltebedarf_sensibel", "DeckungTransmission_Kuehlen")
      Else
        oLeistungsdatenKuehlen.Calculate(m_dicResults.ValueDbl("Volumenstrom"), m_dicResults.ValueDbl("T_Aussenluft_Kuehlen"),
                                         m_dicResults.ValueDbl("T_Raumluft_Kuehlen"),
                                         m_dicResults.ValueDbl("Kuehlleistung_sensibel"), m_dicResults.ValueDbl("Kuehlleistung_latent"),
                                         "InstallierteKaelteleistung", "DeckungTransmission_Kuehlen")
      End If

    End Sub

#End Region

  End Class

  ''' <summary>
  ''' TH units: CFDataTH data with MischluftBerechnung off.
  ''' </summary>
  Public Class CFCalculateTH_Base
    Inherits CFCalculateTopVentHeizen

#Region " Konstruktor "

    Public Sub New(ByVal i_eGeraeteGroesse As CFDataTopVent.EGeraeteGroessen, ByVal i_eRegisterTyp As CFDataTopVent.ERegisterTyp)

      ' The data object is built from the same size and register type passed to the base, so
      ' Calculate and the data agree on both.
      MyBase.New(i_eGeraeteGroesse, i_eRegisterTyp,
                 New CFDataTH(i_eGeraeteGroesse, i_eRegisterTyp), False)

    End Sub

#End Region

  End Class

  ''' <summary>
  ''' THC units: two register types, CFDataTHC data and MischluftBerechnung off; deriving from the
  ''' Kuehlen class runs both registers.
  ''' </summary>
  Public Class CFCalculateTHC_Base
    Inherits CFCalculateTopVentKuehlen

#Region " Konstruktor "

    Public Sub New(ByVal i_eGeraeteGroesse As CFDataTopVent.EGeraeteGroessen, ByVal i_eRegisterTyp As CFDataTopVent.ERegisterTyp,
                   ByVal i_eRegisterTyp2 As CFDataTopVent.ERegisterTyp)

      MyBase.New(i_eGeraeteGroesse, i_eRegisterTyp, i_eRegisterTyp2,
                 New CFDataTHC(i_eGeraeteGroesse, i_eRegisterTyp, i_eRegisterTyp2), False)

    End Sub

#End Region

  End Class

  ''' <summary>
  ''' TC units: CFDataTC data with the flag off; the Heizen sections of Calculate run as well.
  ''' </summary>
  Public Class CFCalculateTC_Base
    Inherits CFCalculateTopVentKuehlen

#Region " Konstruktor "

    Public Sub New(ByVal i_eGeraeteGroesse As CFDataTopVent.EGeraeteGroessen, ByVal i_eRegisterTyp As CFDataTopVent.ERegisterTyp)

      MyBase.New(i_eGeraeteGroesse, i_eRegisterTyp,
                 New CFDataTC(i_eGeraeteGroesse, i_eRegisterTyp), False)

    End Sub

#End Region

  End Class

  ''' <summary>
  ''' MHC units: like THC but with CFDataMHC data and MischluftBerechnung on.
  ''' </summary>
  Public Class CFCalculateMHC_Base
    Inherits CFCalculateTopVentKuehlen

#Region " Konstruktor "

    Public Sub New(ByVal i_eGeraeteGroesse As CFDataTopVent.EGeraeteGroessen, ByVal i_eRegisterTyp As CFDataTopVent.ERegisterTyp,
                   ByVal i_eRegisterTyp2 As CFDataTopVent.ERegisterTyp)

      MyBase.New(i_eGeraeteGroesse, i_eRegisterTyp, i_eRegisterTyp2,
                 New CFDataMHC(i_eGeraeteGroesse, i_eRegisterTyp, i_eRegisterTyp2), True)

    End Sub

#End Region

  End Class

  ''' <summary>
  ''' MH units: CFDataMH data with MischluftBerechnung on, so Calculate reads MindestAussenluftMenge
  ''' and T_Aussenluft_Heizen.
  ''' </summary>
  Public Class CFCalculateMH_Base
    Inherits CFCalculateTopVentHeizen

#Region " Konstruktor "

    Public Sub New(ByVal i_eGeraeteGroesse As CFDataTopVent.EGeraeteGroessen, ByVal i_eRegisterTyp As CFDataTopVent.ERegisterTyp)

      MyBase.New(i_eGeraeteGroesse, i_eRegisterTyp,
                 New CFDataMH(i_eGeraeteGroesse, i_eRegisterTyp), True)

    End Sub

#End Region

  End Class

  ''' <summary>
  ''' MC units: CFDataMC data with MischluftBerechnung on, so both register sections take their
  ''' mixed-air overloads.
  ''' </summary>
  Public Class CFCalculateMC_Base
    Inherits CFCalculateTopVentKuehlen

#Region " Konstruktor "

    Public Sub New(ByVal i_eGeraeteGroesse As CFDataTopVent.EGeraeteGroessen, ByVal i_eRegisterTyp As CFDataTopVent.ERegisterTyp)

      MyBase.New(i_eGeraeteGroesse, i_eRegisterTyp,
                 New CFDataMC(i_eGeraeteGroesse, i_eRegisterTyp), True)

    End Sub

#End Region

  End Class

End Namespace
