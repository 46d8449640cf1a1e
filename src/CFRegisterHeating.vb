' Derived classes supply the coefficients for supply-air heating registers by overriding the
' GetValue functions. A linear coefficient model gives the nominal outlet temperature at the
' nominal fan flow. The output is then scaled by the air volume factor to the power 0.65 and
' spread over the actual flow as a temperature rise. The water flow follows from the supply/return
' spread, and the pressure drop is quadratic in that flow. The two register-type overloads chain a
' water register, a zero gas entry, an electric register capped at 24 °C and a heat pump stage
' from CFRegisterWP, each heating the air left by the previous one.
Option Explicit On
Option Strict On

Public MustInherit Class CFRegisterHeating
  Inherits CFRegisterBase

#Region "Konstanten"
  '26.02.2013, Problem 1266, Obergrenze 60 Grad
  Private Const LIMIT_MAX_T_ZUL As Double = 60.0
#End Region

#Region "Konstruktor"
  Public Sub New(ByVal i_dicResults As CDictObject, ByVal i_oData As IData)
    MyBase.New(i_dicResults, i_oData)
  End Sub

#End Region

#Region "Methoden"
  ''' <summary>
  ''' Every default coefficient source returns 0 for any key. GetValueZuluftTemperatur is queried
  ''' with kT, kV, kS and k by the external-source and RoofVent overloads.
  ''' </summary>
  Protected Overridable Function GetValueZuluftTemperatur(ByVal i_strKey As String) As Double
    Return 0.0
  End Function

  Protected Overridable Function GetValueKondensatMenge(ByVal i_strKey As String) As Double
    Return 0.0
  End Function

  ''' <summary>
  ''' This is queried only with "kP", for the pressure-drop coefficient of the external-source and
  ''' RoofVent overloads.
  ''' </summary>
  Protected Overridable Function GetValueDruckverlustWasser(ByVal i_strKey As String) As Double
    Return 0.0
  End Function
  ''' <summary>
  ''' Unlike the other sources, this receives V_Nenn. It is queried with kTH, kVH, kSH, kH and kPH
  ''' by the mixing and TopVent overloads.
  ''' </summary>
  Protected Overridable Function GetValueHeizen(ByVal i_strKey As String, ByVal i_dblVNenn As Double) As Double
    Return 0.0
  End Function

  ''' <summary>
  ''' Berechnung des Heizregisters beim Kühlen und Abluftbetrieb über WRG
  ''' </summary>
  ''' <param name="V_Nenn">Volumenstrom Nennlüfter [m³/h]</param>
  ''' <param name="T_Vorlauf">Vorlauftemperatur [°C]</param>
  ''' <param name="T_Ruecklauf">Rücklauftemperatur [°C]</param>
  ''' <param name="Medium_Heizen">Medium Heizen</param>
  ''' <param name="T_Abluft_Heizen">Ablufttemperatur Heizen[°C]</param>
  ''' <param name="Volumenstrom">Volumenstrom [m³/h]</param>
  ''' <param name="Luftvolumenfaktor">Luftvolumenfaktor</param>
  ''' <param name="i_strT_Zuluft">Schlüssel für Zuluft-Temperatur</param>
  ''' <param name="i_strHeizleistung">Schlüssel für Heizleistung</param>
  ''' <param name="i_strWassermenge_Heizen">Schlüssel für Wassermenge Heizen</param>
  ''' <param name="i_strDruckverlust_Heizen">Key für Druckverlust Heizen</param>
  Public Overridable Overloads Sub Calculate(ByVal V_Nenn As Double, ByVal T_Vorlauf As Double, ByVal T_Ruecklauf As Double, ByVal Medium_Heizen As CCommon.EMedium, ByVal T_Abluft_Heizen As Double, ByVal Volumenstrom As Double, ByVal Luftvolumenfaktor As Double, ByVal i_strT_Zuluft As String, ByVal i_strHeizleistung As String, ByVal i_strWassermenge_Heizen As String, ByVal i_strDruckverlust_Heizen As String)

    ' Delegates with Aussenluftanteil 0 and T_Aussen_Heizen 0, so the register inlet temperature
    ' is the exhaust temperature alone.
    Calculate(V_Nenn, T_Vorlauf, T_Ruecklauf, Medium_Heizen, T_Abluft_Heizen, 0, 0, Volumenstrom, Luftvolumenfaktor, i_strT_Zuluft, i_strHeizleistung, i_strWassermenge_Heizen, i_strDruckverlust_Heizen)

  End Sub

  ''' <summary>
  ''' Berechnung des Heizregisters beim Kühlen und Abluftbetrieb über WRG
  ''' </summary>
  ''' <param name="V_Nenn">Volumenstrom Nennlüfter [m³/h]</param>
  ''' <param name="T_Vorlauf">Vorlauftemperatur [°C]</param>
  ''' <param name="T_Ruecklauf">Rücklauftemperatur [°C]</param>
  ''' <param name="Medium_Heizen">Medium Heizen</param>
  ''' <param name="T_Abluft_Heizen">Ablufttemperatur Heizen[°C]</param>
  ''' <param name="Aussenluftanteil">Außenluftanteil in [%] </param>
  ''' <param name="T_Aussen_Heizen">Lufttemperatur außen für die Berechnung der Zulufttemperatur beim Heizen über das Luftheizregister. Wenn die Option 'Außenluftanteil' vorhanden ist, wird die Temperatur berechnet. Sonst ist es die WPT_Heizen_Aussentemperatur welche direkt übergeben wird.</param>
  ''' <param name="Volumenstrom">Volumenstrom [m³/h]</param>
  ''' <param name="Luftvolumenfaktor">Luftvolumenfaktor</param>
  ''' <param name="i_strT_Zuluft">Schlüssel für Zuluft-Temperatur</param>
  ''' <param name="i_strHeizleistung">Schlüssel für Heizleistung</param>
  ''' <param name="i_strWassermenge_Heizen">Schlüssel für Wassermenge Heizen</param>
  ''' <param name="i_strDruckverlust_Heizen">Key für Druckverlust Heizen</param>
  Public Overridable Overloads Sub Calculate(ByVal V_Nenn As Double, ByVal T_Vorlauf As Double, ByVal T_Ruecklauf As Double, ByVal Medium_Heizen As CCommon.EMedium, ByVal T_Abluft_Heizen As Double, ByVal Aussenluftanteil As Double, ByVal T_Aussen_Heizen As Double, ByVal Volumenstrom As Double, ByVal Luftvolumenfaktor As Double, ByVal i_strT_Zuluft As String, ByVal i_strHeizleistung As String, ByVal i_strWassermenge_Heizen As String, ByVal i_strDruckverlust_Heizen As String)

    ' This exponent scales output with the air volume factor; a factor of 0.8 gives 0.8^0.65 ≈
    ' 0.865, so about 86.5 percent of nominal output.
    Dim yn_Heizen As Double = 0.65

    Dim kTH As Double = GetValueHeizen("kTH", V_Nenn)
    Dim kVH As Double = GetValueHeizen("kVH", V_Nenn)
    Dim kSH As Double = GetValueHeizen("kSH", V_Nenn)
    ' The glycol coefficient is a fixed constant rather than a derived-class value. It acts only
    ' through yF_Heizen, which is 0 for water and so drops out.
    Dim kM_MediumH As Double = CConstants.KMH_ETHYLENGLYKOL
    Dim kH As Double = GetValueHeizen("kH", V_Nenn)

    Dim yF_Heizen As Double
    ' Maps the medium to its glycol fraction; any medium not listed is treated like water.
    Select Case Medium_Heizen
      Case CCommon.EMedium.Water
        yF_Heizen = 0.0
      Case CCommon.EMedium.EthyleneGlycol20
        yF_Heizen = 0.2
      Case CCommon.EMedium.EthyleneGlycol30
        yF_Heizen = 0.3
      Case CCommon.EMedium.EthyleneGlycol40
        yF_Heizen = 0.4
      Case Else
        yF_Heizen = 0.0
    End Select

    Dim T_In_Register_Heizen As Double
    ' Mixes exhaust and outdoor air by the outdoor share in percent. Exhaust 20, outdoor −10 and
    ' share 30 give 20 × 0.7 + (−10) × 0.3 = 11.
    T_In_Register_Heizen = T_Abluft_Heizen * (1 - Aussenluftanteil / 100) + T_Aussen_Heizen * (Aussenluftanteil / 100)


    Dim T_Zuluft_Heizen_Nom As Double
    ' The nominal outlet is a linear sum of inlet temperature, supply temperature, supply/return
    ' spread, glycol fraction and a constant, all weighted by the coefficients fetched above.
    T_Zuluft_Heizen_Nom = kTH * T_In_Register_Heizen + kVH * T_Vorlauf + kSH * (T_Vorlauf - T_Ruecklauf) + kM_MediumH * yF_Heizen + kH

    Dim Heizleistung_Nom As Double
    ' Nominal output uses V_Nenn in m³/h divided by 3600, times air density and heat capacity,
    ' times the nominal temperature rise over the inlet.
    Heizleistung_Nom = V_Nenn / 3600 * CConstants.DICHTE_LUFT * CConstants.WAERMEKAPAZITAET_LUFT * (T_Zuluft_Heizen_Nom - T_In_Register_Heizen)

    Dim Heizleistung As Double
    Heizleistung = Heizleistung_Nom * Math.Pow(Luftvolumenfaktor, yn_Heizen)

    Dim dT_Register_Heizen As Double
    ' The scaled output is spread over the actual Volumenstrom rather than V_Nenn, so a lower flow
    ' gives a larger rise. A zero flow makes the Double division yield infinity.
    dT_Register_Heizen = Heizleistung / (Volumenstrom / 3600 * CConstants.DICHTE_LUFT * CConstants.WAERMEKAPAZITAET_LUFT)

    Dim T_Zuluft_Heizen As Double = T_In_Register_Heizen + dT_Register_Heizen
    ' Both sides are rounded to one decimal, so 60.04 does not add the hint and 60.06 does.
    ' Exceeding the limit only adds a hint; the stored temperature is not clamped.
    If Math.Round(T_Zuluft_Heizen, 1) > Math.Round(LIMIT_MAX_T_ZUL, 1) Then
      AddHinweis("HinweisZuluft_Heizen", CFormatHelper.Format(LIMIT_MAX_T_ZUL, CFormatHelper.EStdFormat.Strom))
    End If

    Dim kF_EthylenH = CConstants.KFH_ETHYLENGLYKOL
    ' The water-side heat capacity is reduced in proportion to the glycol fraction, so glycol
    ' needs more flow for the same output.
    Dim WaermekapazitaetH = CConstants.WAERMEKAPAZITAET_WASSER * (1 - kF_EthylenH * yF_Heizen)
    ' Water flow equals output / (capacity × (supply − return)) × 3600. The supply temperature
    ' must exceed the return temperature for a positive, finite flow.
    Dim Wassermenge_Heizen As Double = Heizleistung / (WaermekapazitaetH * (T_Vorlauf - T_Ruecklauf)) * 3600.0

    Dim kPH As Double = GetValueHeizen("kPH", V_Nenn)
    ' The pressure drop is quadratic in water flow, so doubling the flow quadruples it.
    Dim Druckverlust_Heizen As Double = kPH * Wassermenge_Heizen * Wassermenge_Heizen

    Add(i_strT_Zuluft, T_Zuluft_Heizen)
    Add(i_strHeizleistung, Heizleistung)
    Add(i_strWassermenge_Heizen, Wassermenge_Heizen)
    Add(i_strDruckverlust_Heizen, Druckverlust_Heizen)
    ' The exponent and every coefficient go under fixed key names that the other overloads also
    ' use for their corresponding values.
    Add("yH_Register_Heizen", yn_Heizen)

    Add("kTH", kTH)
    Add("kVH", kVH)
    Add("kSH", kSH)
    Add("kM_MediumH", kM_MediumH)
    Add("kH", kH)
    Add("yFH", yF_Heizen)

    Add("T_In_Register_Heizen", T_In_Register_Heizen)
    Add("T_Zuluft_Heizen_Nom", T_Zuluft_Heizen_Nom)
    Add("Heizleistung_Nom", Heizleistung_Nom)
    Add("dT_Register_Heizen", dT_Register_Heizen)

    Add("kF_EthylenH", kF_EthylenH)
    Add("WaermekapazitaetH", WaermekapazitaetH)
    Add("kPH", kPH)

  End Sub

  ''' <summary>
  ''' Heizregister- und Elektro-Register im Zuluftbetrieb
  ''' </summary>
  ''' <param name="i_eRegister">Heizregister TopVent</param>
  ''' <param name="i_eELRegister">Elektro-Register TopVent</param>
  Public Overridable Overloads Sub Calculate(ByVal i_eRegister As CFDataTopVent.ERegisterTyp,
                                             ByVal i_eELRegister As CFDataTopVent.EELRegisterTyp,
                                             ByVal V_Nenn As Double,
                                             ByVal T_Vorlauf As Double,
                                             ByVal T_Ruecklauf As Double,
                                             ByVal Medium_Heizen As CCommon.EMedium,
                                             ByVal T_Abluft_Heizen As Double,
                                             ByVal T_Aussen_Heizen As Double,
                                             ByVal Volumenstrom As Double,
                                             ByVal Luftvolumenfaktor As Double,
                                             ByVal i_strT_Zuluft As String,
                                             ByVal i_strHeizleistung_Wasser As String,
                                             ByVal i_strWassermenge_Heizen As String,
                                             ByVal i_strDruckverlust_Heizen As String,
                                             ByVal i_strHeizleistung_EL As String,
                                             ByVal i_strHeizleistung_Gas As String,
                                             ByVal i_strHeizleistung_WP As String,
                                             ByVal i_strElektrischeLeistungHeizen_WP As String,
                                             ByVal i_strCOP As String)

    ' 1. ####################################################################
    ' Heizregister Wasser
    Dim T_In_Register_WaermeRegister_Heizen As Double = T_Abluft_Heizen
    ' T_Zuluft_Heizen carries the air temperature from stage to stage. It starts at the exhaust
    ' temperature and stays there when no water register is fitted.
    Dim T_Zuluft_Heizen As Double = T_In_Register_WaermeRegister_Heizen
    Dim dT_Register_Heizen As Double

    ' Prüfung, ob Heizregister Wasser vorhanden
    If i_eRegister = CFDataTopVent.ERegisterTyp.NONE Then
      ' Without a water register the output is 0, while water flow and pressure drop are stored as
      ' NaN instead of 0.
      Add(i_strHeizleistung_Wasser, 0.0)
      Add(i_strWassermenge_Heizen, Double.NaN)
      Add(i_strDruckverlust_Heizen, Double.NaN)
    Else
      ' Berechnung Heizleistung Heizregister im nicht adiabaten Zuluftbetrieb
      Dim kTH As Double
      ' Coefficients come from GetValueHeizen with V_Nenn as in the mixing overload. The inlet
      ' here is the exhaust temperature with no outdoor share.
      kTH = GetValueHeizen("kTH", V_Nenn)
      Dim kVH As Double
      kVH = GetValueHeizen("kVH", V_Nenn)
      Dim kSH As Double
      kSH = GetValueHeizen("kSH", V_Nenn)
      Dim kM_MediumH As Double
      kM_MediumH = CConstants.KMH_ETHYLENGLYKOL
      Dim kH As Double
      kH = GetValueHeizen("kH", V_Nenn)

      ' 2. ####################################################################
      ' yF_Heizen
      Dim yF_Heizen As Double
      Select Case Medium_Heizen
        Case CCommon.EMedium.Water
          yF_Heizen = 0.0
        Case CCommon.EMedium.EthyleneGlycol20
          yF_Heizen = 0.2
        Case CCommon.EMedium.EthyleneGlycol30
          yF_Heizen = 0.3
        Case CCommon.EMedium.EthyleneGlycol40
          yF_Heizen = 0.4
        Case Else
          yF_Heizen = 0.0
      End Select

      Dim T_Zuluft_Heizen_Wasser_Nom As Double
      T_Zuluft_Heizen_Wasser_Nom = kTH * T_In_Register_WaermeRegister_Heizen + kVH * T_Vorlauf +
          kSH * (T_Vorlauf - T_Ruecklauf) + kM_MediumH * yF_Heizen + kH

      Dim Heizleistung_Wasser_Nom = V_Nenn / 3600 * CConstants.DICHTE_LUFT * CConstants.WAERMEKAPAZITAET_LUFT *
                                    (T_Zuluft_Heizen_Wasser_Nom - T_In_Register_WaermeRegister_Heizen)
      ' The same 0.65 exponent as the other overloads scales the nominal output to the air volume
      ' factor.
      Dim Heizleistung_Wasser = Heizleistung_Wasser_Nom *
                                Math.Pow(Luftvolumenfaktor, 0.65)

      ' 6. ####################################################################
      ' Wassermenge Heizen
      dT_Register_Heizen = Heizleistung_Wasser / (Volumenstrom / 3600 * CConstants.DICHTE_LUFT *
                                                  CConstants.WAERMEKAPAZITAET_LUFT)
      ' The water register's outlet becomes the inlet for the electric register and then the heat
      ' pump.
      T_Zuluft_Heizen = T_In_Register_WaermeRegister_Heizen + dT_Register_Heizen

      Dim kF_EthylenH = CConstants.KFH_ETHYLENGLYKOL
      Dim WaermekapazitaetH = CConstants.WAERMEKAPAZITAET_WASSER * (1.0 - kF_EthylenH * yF_Heizen)
      Dim Wassermenge_Heizen As Double = Heizleistung_Wasser /
                (WaermekapazitaetH * (T_Vorlauf - T_Ruecklauf)) *
      3600.0

      ' 7. ####################################################################
      ' Druckverlust
      Dim kPH As Double
      kPH = GetValueHeizen("kPH", V_Nenn)
      Dim Druckverlust_Heizen As Double = kPH * Wassermenge_Heizen * Wassermenge_Heizen

      Add(i_strHeizleistung_Wasser, Heizleistung_Wasser)
      Add(i_strWassermenge_Heizen, Wassermenge_Heizen)
      Add(i_strDruckverlust_Heizen, Druckverlust_Heizen)

      Add("kTH", kTH)
      Add("kVH", kVH)
      Add("kSH", kSH)
      Add("kM_MediumH", kM_MediumH)
      Add("kH", kH)
      Add("yFH", yF_Heizen)

      Add("T_In_Register_Heizen", T_In_Register_WaermeRegister_Heizen)
      Add("T_Zuluft_Heizen_Wasser_Nom", T_Zuluft_Heizen_Wasser_Nom)
      Add("Heizleistung_Wasser_Nom", Heizleistung_Wasser_Nom)

      Add("kF_EthylenH", kF_EthylenH)
      Add("WaermekapazitaetH", WaermekapazitaetH)
      Add("kPH", kPH)
    End If

    ' 3. ####################################################################
    ' Gasregister
    Add(i_strHeizleistung_Gas, 0.0)

    ' 4. ####################################################################
    ' Elektroregister
    Dim Heizleistung_EL As Double

    ' Prüfung, ob dieses Heizregister vorhanden
    If i_eELRegister = CFDataTopVent.EELRegisterTyp.NONE Then
      ' Without an electric register the stage temperature passes on unchanged to the heat pump.
      Add(i_strHeizleistung_EL, 0.0)
    Else
      ' Heizleistung zur Verfügung gestelltes Elektroregister
      Dim Heizleistung_EL_anschluss As Double = DataAsDbl("Anschlussleistung_Elektroregister")

      ' Berechnung der Heizleistung des Elektroregisters
      Heizleistung_EL = Heizleistung_EL_anschluss * Math.Pow(Luftvolumenfaktor, 0.65)

      ' The electric output is converted into a rise over the actual flow and added to whatever
      ' temperature the water register left.
      dT_Register_Heizen = Heizleistung_EL / (Volumenstrom / 3600 * CConstants.DICHTE_LUFT *
                                              CConstants.WAERMEKAPAZITAET_LUFT)
      ' Abgleich Zulufttemperatur vor dem Register mit dem WPT Zulufttemperatur
      T_Zuluft_Heizen += dT_Register_Heizen

      ' zulässige Austrittstemp. auf 24 Grad begrenzen
      Dim zulaessige_T_aus = 24.0
      ' Limit of 24 °C. If exceeded, the output is recomputed as the heat needed from the
      ' electric register inlet up to 24, and the outlet is set to exactly 24.
      If T_Zuluft_Heizen > zulaessige_T_aus Then
        ' Example: air entering at 18 °C with a 9 K rise would reach 27. The output is recomputed
        ' for 24 − 18 = 6 K at the actual flow, and the stage outlet is set to 24.
        Heizleistung_EL = CConstants.DICHTE_LUFT * (Volumenstrom / 3600) * CConstants.WAERMEKAPAZITAET_LUFT *
                          (zulaessige_T_aus - (T_Zuluft_Heizen - dT_Register_Heizen))
        T_Zuluft_Heizen = zulaessige_T_aus
      End If

      ' Stores the electric output after any capping.
      Add(i_strHeizleistung_EL, Heizleistung_EL)

    End If

    ' 5. ####################################################################
    ' Heizregister-WP
    Dim T_FK_Aussen_Heizen = T_Aussen_Heizen

    ' Berechnung der aktuellen Heizleistung bei T_FK_Aussen
    Dim y_Heizen As Double = 0.65
    ' The heat pump stage runs whether or not the water or electric registers exist. It is built
    ' on this object's results dictionary and data.
    Dim WP_Heizregister As New CFRegisterWP(m_dicResults, m_oData)
    ' Per-unit heat pump output depends on the outdoor temperature and on the air temperature
    ' entering this stage, and is multiplied by the unit count Anzahl_WP.
    Dim HeizLeistung_WP_nom As Double = WP_Heizregister.Heizleistung(T_FK_Aussen_Heizen, T_Zuluft_Heizen) *
                                        DataAsDbl("Anzahl_WP")
    Dim HeizLeistung_WP As Double = HeizLeistung_WP_nom * Math.Pow(Luftvolumenfaktor, y_Heizen)

    Dim dT_Register_WP_Heizen As Double = HeizLeistung_WP /
                                 (Volumenstrom / 3600 * CConstants.DICHTE_LUFT * CConstants.WAERMEKAPAZITAET_LUFT)
    ' The stored supply temperature is the heat pump outlet, so the 24 °C cap applies only to the
    ' electric stage and not to this value.
    Dim T_Zuluft_WP_Heizen As Double = T_Zuluft_Heizen + dT_Register_WP_Heizen

    ' The 60 °C hint is checked on this final outlet only.
    If Math.Round(T_Zuluft_WP_Heizen, 1) > Math.Round(LIMIT_MAX_T_ZUL, 1) Then
      AddHinweis("HinweisZuluft_Heizen", CFormatHelper.Format(LIMIT_MAX_T_ZUL, CFormatHelper.EStdFormat.Strom))
    End If

    Add(i_strT_Zuluft, T_Zuluft_WP_Heizen)

    Add(i_strHeizleistung_WP, HeizLeistung_WP)

    ' Electrical input uses the same unit count and volume-factor scaling as the heat output, so
    ' both factors cancel in the COP.
    Dim ElektrischeLeistungHeizen_nom As Double = WP_Heizregister.LeistungsaufnahmeHeizen(T_FK_Aussen_Heizen, T_Zuluft_Heizen) *
                                                  DataAsDbl("Anzahl_WP")
    Dim ElektrischeLeistungHeizen As Double = ElektrischeLeistungHeizen_nom *
                                              Math.Pow(Luftvolumenfaktor, y_Heizen)

    ' The COP therefore equals the ratio of per-unit nominal heat output to per-unit nominal input
    ' at the same two temperatures.
    Dim COP As Double = HeizLeistung_WP / ElektrischeLeistungHeizen

    Add(i_strElektrischeLeistungHeizen_WP, ElektrischeLeistungHeizen)
    Add(i_strCOP, COP)

    Add("yH_Register_Heizen", y_Heizen)

    ' Stores the temperature entering the heat pump stage, after the water and electric stages.
    Add("T_In_Register_WP_Heizen", T_Zuluft_Heizen)
    Add("dT_Register_Heizen", dT_Register_Heizen)
    Add("T_FK_Aussen_Heizen", T_FK_Aussen_Heizen)
    Add("HeizLeistung_WP_nom", HeizLeistung_WP_nom)
    Add("dT_Register_WP_Heizen", dT_Register_WP_Heizen)

  End Sub


  ''' <summary>
  ''' Berechnung des Heizregisters beim Heizen über externe Wärmequelle
  ''' </summary>
  ''' <param name="V_Nenn">Volumenstrom Nennlüfter [m³/h]</param>
  ''' <param name="T_ZuluftPWT_Heizen">Zuluft-Temperatur beim Heizen [°C]</param>
  ''' <param name="T_Vorlauf">Vorlauftemperatur [°C]</param>
  ''' <param name="T_Ruecklauf">Rücklauftemperatur [°C]</param>
  ''' <param name="T_Raum_Heizen">Raumtemperatur beim Heizen [°C]</param>
  ''' <param name="Medium_Heizen">Medium Heizen</param>
  ''' <param name="Volumenstrom">Volumenstrom [m³/h]</param>
  ''' <param name="Luftvolumenfaktor">Luftvolumenfaktor</param>
  ''' <param name="i_strT_Zuluft">Schlüssel für Zuluft-Temperatur</param>
  ''' <param name="i_strHeizleistung">Schlüssel für Heizleistung</param>
  ''' <param name="i_strWassermenge_Heizen">Schlüssel für Wassermenge Heizen</param>
  ''' <param name="i_strDruckverlust_Heizen">Key für Druckverlust Heizen</param>
  Public Overridable Overloads Sub Calculate(ByVal V_Nenn As Double, ByVal T_ZuluftPWT_Heizen As Double, ByVal T_Vorlauf As Double, ByVal T_Ruecklauf As Double, ByVal T_Raum_Heizen As Double, ByVal Medium_Heizen As CCommon.EMedium, ByVal Volumenstrom As Double, ByVal Luftvolumenfaktor As Double, ByVal i_strT_Zuluft As String, ByVal i_strHeizleistung As String, ByVal i_strWassermenge_Heizen As String, ByVal i_strDruckverlust_Heizen As String)

    ' Berechnung aktuelle Heizleistung
    Dim yn_Heizen As Double = 0.65

    ' Coefficients come from GetValueZuluftTemperatur without V_Nenn. The inlet is the
    ' heat-exchanger supply temperature T_ZuluftPWT_Heizen, with no mixing.
    Dim kT As Double = GetValueZuluftTemperatur("kT")
    Dim kV As Double = GetValueZuluftTemperatur("kV")
    Dim kS As Double = GetValueZuluftTemperatur("kS")
    Dim kM_Medium As Double = CConstants.KMH_ETHYLENGLYKOL
    Dim k As Double = GetValueZuluftTemperatur("k")

    Dim yF_Heizen As Double
    Select Case Medium_Heizen
      Case CCommon.EMedium.Water
        yF_Heizen = 0.0
      Case CCommon.EMedium.EthyleneGlycol20
        yF_Heizen = 0.2
      Case CCommon.EMedium.EthyleneGlycol30
        yF_Heizen = 0.3
      Case CCommon.EMedium.EthyleneGlycol40
        yF_Heizen = 0.4
      Case Else
        yF_Heizen = 0.0
    End Select

    Dim T_Zuluft_Heizen_Nom As Double
    T_Zuluft_Heizen_Nom = kT * T_ZuluftPWT_Heizen + kV * T_Vorlauf + kS * (T_Vorlauf - T_Ruecklauf) + kM_Medium * yF_Heizen + k

    Dim Heizleistung_Nom As Double
    ' The nominal rise is measured from the heat-exchanger supply temperature, and the result is
    ' scaled and spread over the actual flow as in the other overloads.
    Heizleistung_Nom = V_Nenn / 3600 * CConstants.DICHTE_LUFT * CConstants.WAERMEKAPAZITAET_LUFT * (T_Zuluft_Heizen_Nom - T_ZuluftPWT_Heizen)

    Dim Heizleistung As Double
    Heizleistung = Heizleistung_Nom * Math.Pow(Luftvolumenfaktor, yn_Heizen)

    Dim dT_Register_Heizen As Double
    dT_Register_Heizen = Heizleistung / (Volumenstrom / 3600 * CConstants.DICHTE_LUFT * CConstants.WAERMEKAPAZITAET_LUFT)

    Dim T_Zuluft_Heizen As Double = T_ZuluftPWT_Heizen + dT_Register_Heizen
    If Math.Round(T_Zuluft_Heizen, 1) > Math.Round(LIMIT_MAX_T_ZUL, 1) Then
      AddHinweis("HinweisZuluft_Heizen", CFormatHelper.Format(LIMIT_MAX_T_ZUL, CFormatHelper.EStdFormat.Strom))
    End If

    ' Berechnung Wassermenge_Heizen
    Dim kF_EthylenH = CConstants.KFH_ETHYLENGLYKOL
    Dim WaermekapazitaetH = CConstants.WAERMEKAPAZITAET_WASSER * (1 - kF_EthylenH * yF_Heizen)
    Dim Wassermenge_Heizen As Double = Heizleistung / (WaermekapazitaetH * (T_Vorlauf - T_Ruecklauf)) * 3600.0
    ' Berechnung Druckverlust_Heizen
    Dim kPH As Double = GetValueDruckverlustWasser("kP")
    Dim Druckverlust_Heizen As Double = kPH * Wassermenge_Heizen * Wassermenge_Heizen

    Add(i_strT_Zuluft, T_Zuluft_Heizen)
    Add(i_strHeizleistung, Heizleistung)
    Add(i_strWassermenge_Heizen, Wassermenge_Heizen)
    Add(i_strDruckverlust_Heizen, Druckverlust_Heizen)
    Add("yH_Register_Heizen", yn_Heizen)

    ' kT, kV, kS and k are stored under the H-suffixed names, so results match the key names of
    ' the other overloads.
    Add("kTH", kT)
    Add("kVH", kV)
    Add("kSH", kS)
    Add("kM_MediumH", kM_Medium)
    Add("kH", k)
    Add("yFH", yF_Heizen)

    Add("T_Zuluft_Heizen_Nom", T_Zuluft_Heizen_Nom)
    Add("Heizleistung_Nom", Heizleistung_Nom)
    Add("dT_Register_Heizen", dT_Register_Heizen)

    Add("kF_EthylenH", kF_EthylenH)
    Add("WaermekapazitaetH", WaermekapazitaetH)
    Add("kPH", kPH)

  End Sub

  ''' <summary>
  ''' RoofVent Heizregister- und Elektro-Register im Zuluftbetrieb
  ''' </summary>
  Public Overridable Overloads Sub Calculate(ByVal i_eRegister As CFDataRoofVent.ERegisterTyp,
                                             ByVal i_eELRegister As CFDataRoofVent.EELRegisterTyp,
                                             ByVal V_Nenn As Double,
                                             ByVal T_ZuluftPWT_Heizen As Double,
                                             ByVal T_Vorlauf As Double,
                                             ByVal T_Ruecklauf As Double,
                                             ByVal T_Raum_Heizen As Double,
                                             ByVal T_Aussen_Heizen As Double,
                                             ByVal RH_Aussen_Heizen As Double,
                                             ByVal Medium_Heizen As CCommon.EMedium,
                                             ByVal Volumenstrom As Double,
                                             ByVal Luftvolumenfaktor As Double,
                                             ByVal i_strT_Zuluft As String,
                                             ByVal i_strHeizleistung_Wasser As String,
                                             ByVal i_strWassermenge_Heizen As String,
                                             ByVal i_strDruckverlust_Heizen As String,
                                             ByVal i_strHeizleistung_EL As String,
                                             ByVal i_strHeizleistung_Gas As String,
                                             ByVal i_strHeizleistung_WP As String,
                                             ByVal i_strElektrischeLeistungHeizen_WP As String,
                                             ByVal i_strCOP As String)

    ' 1. ####################################################################
    ' Berechnung der Heizleistung
    Dim T_In_Register_WaermeRegister_Heizen As Double = T_ZuluftPWT_Heizen
    ' The stage temperature starts at the heat-exchanger supply temperature instead of the exhaust
    ' temperature used by the TopVent overload.
    Dim T_Zuluft_Heizen As Double = T_In_Register_WaermeRegister_Heizen
    Dim dT_Register_Heizen As Double

    ' Prüfung, ob Heizregister Wasser vorhanden
    If i_eRegister = CFDataRoofVent.ERegisterTyp.NONE Then
      ' Uses the same convention as the TopVent overload: zero output, with NaN for water flow and
      ' pressure drop.
      Add(i_strHeizleistung_Wasser, 0.0)
      Add(i_strWassermenge_Heizen, Double.NaN)
      Add(i_strDruckverlust_Heizen, Double.NaN)
    Else
      ' Berechnung Heizleistung Heizregister im nicht adiabaten Zuluftbetrieb
      Dim kT As Double = GetValueZuluftTemperatur("kT")
      Dim kV As Double = GetValueZuluftTemperatur("kV")
      Dim kS As Double = GetValueZuluftTemperatur("kS")
      Dim kM_Medium As Double = CConstants.KMH_ETHYLENGLYKOL
      Dim k As Double = GetValueZuluftTemperatur("k")
      Dim yF_Heizen As Double
      Select Case Medium_Heizen
        Case CCommon.EMedium.Water
          yF_Heizen = 0.0
        Case CCommon.EMedium.EthyleneGlycol20
          yF_Heizen = 0.2
        Case CCommon.EMedium.EthyleneGlycol30
          yF_Heizen = 0.3
        Case CCommon.EMedium.EthyleneGlycol40
          yF_Heizen = 0.4
        Case Else
          yF_Heizen = 0.0
      End Select

      ' Coefficients and the pressure-drop factor come from the same sources as the
      ' external-source overload, not from GetValueHeizen.
      Dim T_Zuluft_Heizen_Wasser_Nom = kT * T_In_Register_WaermeRegister_Heizen + kV * T_Vorlauf + kS * (T_Vorlauf - T_Ruecklauf) + kM_Medium * yF_Heizen + k
      Dim Heizleistung_Wasser_Nom = V_Nenn / 3600 * CConstants.DICHTE_LUFT * CConstants.WAERMEKAPAZITAET_LUFT * (T_Zuluft_Heizen_Wasser_Nom - T_In_Register_WaermeRegister_Heizen)
      Dim Heizleistung_Wasser = Heizleistung_Wasser_Nom * Math.Pow(Luftvolumenfaktor, 0.65)

      ' The water register's rise over the actual flow sets the temperature the electric register
      ' starts from.
      dT_Register_Heizen = Heizleistung_Wasser / (Volumenstrom / 3600 * CConstants.DICHTE_LUFT * CConstants.WAERMEKAPAZITAET_LUFT)
      T_Zuluft_Heizen = T_In_Register_WaermeRegister_Heizen + dT_Register_Heizen

      Dim kF_EthylenH = CConstants.KFH_ETHYLENGLYKOL
      Dim WaermekapazitaetH = CConstants.WAERMEKAPAZITAET_WASSER * (1 - kF_EthylenH * yF_Heizen)
      Dim Wassermenge_Heizen As Double = Heizleistung_Wasser /
              (WaermekapazitaetH * (T_Vorlauf - T_Ruecklauf)) * 3600.0

      Dim kPH As Double = GetValueDruckverlustWasser("kP")
      Dim Druckverlust_Heizen = kPH * Wassermenge_Heizen * Wassermenge_Heizen

      Add(i_strHeizleistung_Wasser, Heizleistung_Wasser)
      Add(i_strWassermenge_Heizen, Wassermenge_Heizen)
      Add(i_strDruckverlust_Heizen, Druckverlust_Heizen)

      Add("kTH", kT)
      Add("kVH", kV)
      Add("kSH", kS)
      Add("kM_MediumH", kM_Medium)
      Add("kH", k)
      Add("yFH", yF_Heizen)

      Add("T_Zuluft_Heizen_Wasser_Nom", T_Zuluft_Heizen_Wasser_Nom)
      Add("Heizleistung_Wasser_Nom", Heizleistung_Wasser_Nom)

      Add("kF_EthylenH", kF_EthylenH)
      Add("WaermekapazitaetH", WaermekapazitaetH)
      Add("kPH", kPH)
    End If

    ' 2. ####################################################################
    ' Gasregister
    Add(i_strHeizleistung_Gas, 0.0)

    ' 3. ####################################################################
    ' Elektroregister
    Dim Heizleistung_EL As Double

    ' Prüfung, ob dieses Heizregister vorhanden
    If i_eELRegister = CFDataRoofVent.EELRegisterTyp.NONE Then
      Add(i_strHeizleistung_EL, 0.0)
    Else
      ' Heizleistung zur Verfügung gestelltes Elektroregister
      Dim Heizleistung_EL_anschluss As Double = DataAsDbl("Anschlussleistung_Elektroregister")

      ' Berechnung der Heizleistung des Elektroregisters
      Heizleistung_EL = Heizleistung_EL_anschluss * Math.Pow(Luftvolumenfaktor, 0.65)

      ' The electric stage follows the same conversion and 24 °C cap as the TopVent overload.
      dT_Register_Heizen = Heizleistung_EL / (Volumenstrom / 3600 * CConstants.DICHTE_LUFT * CConstants.WAERMEKAPAZITAET_LUFT)
      ' Abgleich Zulufttemperatur vor dem Register mit dem WPT Zulufttemperatur
      T_Zuluft_Heizen += dT_Register_Heizen

      ' zulässige Austrittstemp. auf 24 Grad begrenzen
      Dim zulaessige_T_aus = 24.0
      ' Here the recomputed output runs from the electric register inlet up to
      ' 24 °C.
      If T_Zuluft_Heizen > zulaessige_T_aus Then
        ' Example: air entering at 20 °C with an 8 K rise would reach 28. The output then covers
        ' only 4 K at the actual flow, and the outlet becomes 24.
        Heizleistung_EL = CConstants.DICHTE_LUFT * (Volumenstrom / 3600) * CConstants.WAERMEKAPAZITAET_LUFT * _
                          (zulaessige_T_aus - (T_Zuluft_Heizen - dT_Register_Heizen))
        T_Zuluft_Heizen = zulaessige_T_aus
      End If

      Add(i_strHeizleistung_EL, Heizleistung_EL)

    End If

    ' 4. ####################################################################
    ' Heizregister_WP
    Dim T_FK_Aussen_Heizen = T_Aussen_Heizen

    ' Berechnung der aktuellen Heizleistung bei T_FK_Aussen
    Dim y_Heizen As Double = 0.65
    ' The heat pump stage runs in every case, starting from the temperature left by the water and
    ' electric stages.
    Dim WP_Heizregister As New CFRegisterWP(m_dicResults, m_oData)
    Dim HeizLeistung_WP_nom As Double = WP_Heizregister.Heizleistung(T_FK_Aussen_Heizen, T_Zuluft_Heizen) *
                                        DataAsDbl("Anzahl_WP")
    Dim HeizLeistung_WP As Double = HeizLeistung_WP_nom * Math.Pow(Luftvolumenfaktor, y_Heizen)

    Dim dT_Register_WP_Heizen As Double = HeizLeistung_WP /
                                        (Volumenstrom / 3600 * CConstants.DICHTE_LUFT * CConstants.WAERMEKAPAZITAET_LUFT)
    ' This outlet is stored as the supply temperature and is the value checked against the 60 °C
    ' hint.
    Dim T_Zuluft_WP_Heizen As Double = T_Zuluft_Heizen + dT_Register_WP_Heizen

    If Math.Round(T_Zuluft_WP_Heizen, 1) > Math.Round(LIMIT_MAX_T_ZUL, 1) Then
      AddHinweis("HinweisZuluft_Heizen", CFormatHelper.Format(LIMIT_MAX_T_ZUL, CFormatHelper.EStdFormat.Strom))
    End If

    Add(i_strT_Zuluft, T_Zuluft_WP_Heizen)

    Add(i_strHeizleistung_WP, HeizLeistung_WP)

    Dim ElektrischeLeistungHeizen_nom As Double = WP_Heizregister.LeistungsaufnahmeHeizen(T_FK_Aussen_Heizen,
                                                                                          T_Zuluft_Heizen) *
                                                  DataAsDbl("Anzahl_WP")
    Dim ElektrischeLeistungHeizen As Double = ElektrischeLeistungHeizen_nom * Math.Pow(Luftvolumenfaktor, y_Heizen)

    ' The unit count and volume-factor scaling cancel here, as in the TopVent overload.
    Dim COP As Double = HeizLeistung_WP / ElektrischeLeistungHeizen

    Add(i_strElektrischeLeistungHeizen_WP, ElektrischeLeistungHeizen)
    Add(i_strCOP, COP)

    Add("yH_Register_Heizen", y_Heizen)

    ' Stores the heat pump inlet temperature, that is, the outlet of the electric or water stage.
    Add("T_In_Register_WP_Heizen", T_Zuluft_Heizen)
    Add("dT_Register_Heizen", dT_Register_Heizen)
    Add("T_FK_Aussen_Heizen", T_FK_Aussen_Heizen)
    Add("HeizLeistung_WP_nom", HeizLeistung_WP_nom)
    Add("dT_Register_WP_Heizen", dT_Register_WP_Heizen)

  End Sub

#End Region

End Class
