' Computes sound pressure levels for air-handling units from nominal levels in the data source and
' records them through Add. Every Calculate overload corrects each nominal level for the
' actual-to-nominal volume factor by adding 50 × log10 of that factor. All but the last overload
' also add a pressure-drop term, first capping the drop at a maximum read from the data and adding
' a notice when the cap applies. Depending on the overload, filter surcharges, silencer insertion
' loss, heating-register drops and up to four air paths are included. Final levels go to
' caller-chosen keys and intermediates to fixed keys.
Option Explicit On

Imports Microsoft.VisualBasic

''' -----------------------------------------------------------------------------
''' Project	 : RenteRa
''' Class	 : CFSchalldatenBase
''' 
''' -----------------------------------------------------------------------------
''' <summary>
''' 	Basisklasse für Schalldatenberechnung
''' </summary>
''' <remarks>
''' </remarks>
''' -----------------------------------------------------------------------------
Public Class CFSchalldatenBase
    Inherits Milazo.RenteRa.CFCalculateResults

#Region " Public "

#Region " Constructor "

    ''' <summary>
    ''' Forwards the results dictionary and data source to the base class, whose inherited
    ''' DataAsDbl, Add and AddHinweis are used by every overload below.
    ''' </summary>
    Public Sub New(ByVal i_dicResults As CDictObject, ByVal i_oData As IData)

        MyBase.New(i_dicResults, i_oData)
    End Sub

#End Region

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' <para>Schalldruckpegel Zuluft (Schalltabellen)</para>
    ''' <para>Lp_ZUL_Real = Lp_ZUL_Nom + 50*log10(V/Vnenn)</para>
    ''' <para>	Lp_ZUL_real .. Realer Schalldruckpegel Zuluft [dB]</para>
    ''' <para>	Lp_ZUL_Nom .. Schalldruckpegel Zuluft Nenndaten [dB]</para>
    ''' <para>	V/Vnenn vorhandenes Volumen/Nennvolumen [-]</para>
    ''' <para>Schalldruck Zuluft (Gesamtanlage)</para>
    ''' <para>Lp_ZUL = Lp_ZUL_real + kpZUL*Δp_ZUL</para>
    ''' <para>	Lp_ZUL .. Schalldruck Zuluft [m/s]</para>
    ''' <para>	kZUL ... Spez. Schalleistungspegel Zuluft (kp für Druck) [1/m]</para>
    ''' <para>	Δp_ZUL .. Anlagendruckverlust Zuluft [Pa]</para>
    ''' </summary>
    ''' <param name="dP_ZUL">[in] Druckverlust Zuluft [Pa]</param>
    ''' <param name="Luftvolumenfaktor">[in] Volumen-Nennvolumen [-]</param>
    ''' <param name="i_strSchalldruck_Zuluft">[in] Name, unter dem Schalldruckpegel Zuluft abgelegt wird</param>
    ''' -----------------------------------------------------------------------------
    Public Sub Calculate(ByVal dP_ZUL As Double, ByVal Luftvolumenfaktor As Double, ByVal i_strSchalldruck_Zuluft As String)

        ' dp_ZUL_Max
        Dim dp_ZUL_Max As Double = Me.DataAsDbl("dp_ZUL_Max_Optionen")

        ' Both sides are rounded to one decimal before comparing, so a 250.04 Pa drop against a
        ' 250 Pa maximum is not capped and is used as is. A 250.2 Pa drop is replaced by 250 Pa,
        ' and a notice is added carrying the maximum formatted with the Strom format.
        Dim dP_ZUL_tmp As Double
        If Math.Round(dP_ZUL, 1) > Math.Round(dp_ZUL_Max, 1) Then
            dP_ZUL_tmp = dp_ZUL_Max
            ' Hinweis, falls dp_ZUL > dp_ZUL_Max
            Me.AddHinweis("HinweisZUL_Max", CFormatHelper.Format(dp_ZUL_Max, CFormatHelper.EStdFormat.Strom))
        Else
            dP_ZUL_tmp = dP_ZUL
        End If

        ' Lp_ZUL_Nom
        Dim lp_ZUL_Nom As Double = Me.DataAsDbl("Lp_ZUL_Nom")

        ' Lp_ZUL_Real
        Dim Lp_ZUL_Real As Double = lp_ZUL_Nom + 50 * Math.Log10(Luftvolumenfaktor)

        ' kZUL
        Dim kp_ZUL As Double = Me.DataAsDbl("kp_ZUL")

        ' Lp_ZUL
        Dim Lp_ZUL As Double = Lp_ZUL_Real + kp_ZUL * dP_ZUL_tmp

        ' Ergebnis: Lp_ZUL
        Me.Add(i_strSchalldruck_Zuluft, Lp_ZUL)

        ' Worked example: a nominal 50 dB at factor 0.8 gives 50 + 50 × log10(0.8) ≈ 45.2 dB, and
        ' kp_ZUL 0.02 with 200 Pa raises it to 49.2 dB. A factor of 0 makes Math.Log10 return
        ' negative infinity, and a negative factor gives NaN.
        Me.Add("Lp_ZUL_Nom", lp_ZUL_Nom)
        Me.Add("Lp_ZUL_Real", Lp_ZUL_Real)
        Me.Add("kZUL", kp_ZUL)

    End Sub

    ''' <summary>
    ''' Extends the basic supply level: real level + filter flag × Lf_Filter - silencer flag × ED_SD
    ''' + kp_ZUL × capped drop.
    ''' </summary>
    Public Sub Calculate(ByVal dP_ZUL As Double, ByVal Filter As CCommon.EFilter, ByVal Schalldaempfer As Boolean, ByVal Luftvolumenfaktor As Double, ByVal i_strSchalldruck_Zuluft As String)

        Dim dp_ZUL_Max As Double = Me.DataAsDbl("dp_ZUL_Max_Optionen")

        Dim dP_ZUL_tmp As Double
        ' This is the same cap-and-notice step as in the basic overload.
        If Math.Round(dP_ZUL, 1) > Math.Round(dp_ZUL_Max, 1) Then
            dP_ZUL_tmp = dp_ZUL_Max
            Me.AddHinweis("HinweisZUL_Max", CFormatHelper.Format(dp_ZUL_Max, CFormatHelper.EStdFormat.Strom))
        Else
            dP_ZUL_tmp = dP_ZUL
        End If

        ' Filterklasse
        Dim FilterFlag_ZUL As Integer
        ' Every filter choice other than None counts as fitted and gets the single surcharge
        ' Lf_Filter, whatever its type.
        Select Case Filter
            Case CCommon.EFilter.None
                FilterFlag_ZUL = 0
            Case Else
                FilterFlag_ZUL = 1
        End Select

        ' Filterzuschlag
        Dim Lf_ZUL As Double = Me.DataAsDbl("Lf_Filter")

        ' Flag Schalldämpfer
        Dim SchalldaempferFlag_ZUL As Integer = IIf(Schalldaempfer, 1, 0)

        ' Einfügedämmung ohne SD
        Dim ED_SD As Double = Me.DataAsDbl("ED_SD")

        ' Schalldruckpegel Zuluft (Nominal) [dB]
        Dim Lp_ZUL_Nom As Double = Me.DataAsDbl("Lp_ZUL_Nom")

        ' Schalldruckpegel Zuluft (Real) [dB]
        Dim Lp_ZUL_Real As Double = Lp_ZUL_Nom + 50 * Math.Log10(Luftvolumenfaktor)

        'kZUL
        Dim kp_ZUL As Double = Me.DataAsDbl("kp_ZUL")

        ' Schalldruck Zuluft [dB(A)]
        Dim Lp_ZUL As Double
        ' e.g. a 45 dB real level, 2 dB filter surcharge, 5 dB silencer loss, kp_ZUL 0.02 and 200
        ' Pa give 45 + 2 - 5 + 4 = 46 dB(A).
        Lp_ZUL = Lp_ZUL_Real + FilterFlag_ZUL * Lf_ZUL - SchalldaempferFlag_ZUL * ED_SD + kp_ZUL * dP_ZUL_tmp

        ' Ergebnis: Lp_ZUL
        Me.Add(i_strSchalldruck_Zuluft, Lp_ZUL)

        ' Intermediate keys match those of the basic overload, with the filter and silencer flags
        ' added.
        Me.Add("Lp_ZUL_Nom", Lp_ZUL_Nom)
        Me.Add("Lp_ZUL_Real", Lp_ZUL_Real)
        Me.Add("kZUL", kp_ZUL)
        Me.Add("FilterFlag(Schall)", FilterFlag_ZUL)
        Me.Add("Lf", Lf_ZUL)
        Me.Add("SchalldaempferFlag(Schall)", SchalldaempferFlag_ZUL)
        Me.Add("ED_SD", ED_SD)
    End Sub

    ''' <summary>
    ''' In the TopVent variant, register pressure drops are added to the capped duct drop, and the
    ''' filter surcharge depends on the filter type.
    ''' </summary>
    Public Sub Calculate(ByVal i_eRegister As CFDataTopVent.ERegisterTyp, _
                          ByVal i_eELRegister As CFDataTopVent.EELRegisterTyp, _
                          ByVal dP_ZUL As Double, _
                          ByVal Filter As CCommon.EFilter, _
                          ByVal Schalldaempfer As Boolean, _
                          ByVal Luftvolumenfaktor As Double, _
                          ByVal i_strSchalldruck_Zuluft As String)

        Dim dp_ZUL_Max As Double = Me.DataAsDbl("dp_ZUL_Max_Optionen")
        Dim dp_Register_Heizen_Wert As Double = 0
        Dim dp_Elektroregister_Wert As Double = 0
        ' Each register drop is read only when that register type is selected; otherwise it stays
        ' 0 and adds nothing.
        If (i_eRegister <> CFDataTopVent.ERegisterTyp.NONE) Then
            dp_Register_Heizen_Wert = Me.DataAsDbl("dp_Register_Heizen")
        End If
        If (i_eELRegister <> CFDataTopVent.EELRegisterTyp.NONE) Then
            dp_Elektroregister_Wert = Me.DataAsDbl("dp_Elektroregister")
        End If

        Dim dP_ZUL_tmp As Double
        If Math.Round(dP_ZUL, 1) > Math.Round(dp_ZUL_Max, 1) Then
            dP_ZUL_tmp = dp_ZUL_Max
            Me.AddHinweis("HinweisZUL_Max", CFormatHelper.Format(dp_ZUL_Max, CFormatHelper.EStdFormat.Strom))
        Else
            dP_ZUL_tmp = dP_ZUL
        End If

        ' Filterklasse
        Dim FilterFlag_ZUL As Integer
        Select Case Filter
            Case CCommon.EFilter.None
                FilterFlag_ZUL = 0
            Case Else
                FilterFlag_ZUL = 1
        End Select

        ' Filterzuschlag
        Dim Lf_ZUL As Double
        ' Filter and FlatFilter read different surcharges. None, and any filter value without a
        ' case, leave Lf_ZUL at 0, so the product is 0 for None whatever the flag.
        Select Case Filter
            Case CCommon.EFilter.None
                Lf_ZUL = 0
            Case CCommon.EFilter.Filter
                Lf_ZUL = Me.DataAsDbl("Lf_Filter_FK")
            Case CCommon.EFilter.FlatFilter
                Lf_ZUL = Me.DataAsDbl("Lf_Filter_FFK")
        End Select

        ' Flag Schalldämpfer
        Dim SchalldaempferFlag_ZUL As Integer = IIf(Schalldaempfer, 1, 0)

        ' Einfügedämmung ohne SD
        Dim ED_SD As Double = Me.DataAsDbl("ED_SD")

        ' Schalldruckpegel Zuluft (Nominal) [dB]
        Dim Lp_ZUL_Nom As Double = Me.DataAsDbl("Lp_ZUL_Nom")

        ' Schalldruckpegel Zuluft (Real) [dB]
        Dim Lp_ZUL_Real As Double = Lp_ZUL_Nom + 50 * Math.Log10(Luftvolumenfaktor)

        ' kZUL
        Dim kp_ZUL As Double = Me.DataAsDbl("kp_ZUL")

        ' Druckverlust in ZUL-Kanal [Pa]
        Dim dP_ZUL_Druckverlust As Double = dP_ZUL_tmp + dp_Register_Heizen_Wert + dp_Elektroregister_Wert

        ' Schalldruck Zuluft [dB(A)]
        Dim Lp_ZUL As Double
        ' Register drops are added after the cap, so the pressure term can exceed kp_ZUL ×
        ' dp_ZUL_Max; e.g. a drop capped at 250 Pa plus 30 Pa and 20 Pa register drops gives 300
        ' Pa.
        Lp_ZUL = Lp_ZUL_Real + FilterFlag_ZUL * Lf_ZUL - SchalldaempferFlag_ZUL * ED_SD + kp_ZUL * dP_ZUL_Druckverlust

        ' Ergebnis: Lp_ZUL
        Me.Add(i_strSchalldruck_Zuluft, Lp_ZUL)

        ' The register drops used are stored, including 0 when no register is fitted.
        Me.Add("dp_Register_Heizen(Schall)", dp_Register_Heizen_Wert)
        Me.Add("dp_Elektroregister(Schall)", dp_Elektroregister_Wert)

        Me.Add("Lp_ZUL_Nom", Lp_ZUL_Nom)
        Me.Add("Lp_ZUL_Real", Lp_ZUL_Real)
        Me.Add("kZUL", kp_ZUL)
        ' The stored Druckverlust is the summed drop used in the pressure term, not the input
        ' dP_ZUL.
        Me.Add("Druckverlust", dP_ZUL_Druckverlust)
        Me.Add("FilterFlag(Schall)", FilterFlag_ZUL)
        Me.Add("Lf", Lf_ZUL)
        Me.Add("SchalldaempferFlag(Schall)", SchalldaempferFlag_ZUL)
        Me.Add("ED_SD", ED_SD)
    End Sub

    ''' <summary>
    ''' Four-path variant for AUL, ZUL, FOL and ABL. The ZUL-side and FOL-side drops are capped
    ''' separately against their own maxima, each with its own notice.
    ''' </summary>
    Public Sub Calculate(ByVal dP_ZUL As Double, ByVal dP_FOL As Double, ByVal SchalldaempferAussen As Boolean, ByVal SchalldaempferInnen As Boolean, ByVal Luftvolumenfaktor As Double, ByVal i_strSchalldruck_Aussenluft As String, ByVal i_strSchalldruck_Fortluft As String, ByVal i_strSchalldruck_Abluft As String, ByVal i_strSchalldruck_Zuluft As String)

        Dim dp_ZUL_Max As Double = Me.DataAsDbl("dp_ZUL_Max_Optionen")

        Dim dP_ZUL_tmp As Double
        If Math.Round(dP_ZUL, 1) > Math.Round(dp_ZUL_Max, 1) Then
            dP_ZUL_tmp = dp_ZUL_Max
            Me.AddHinweis("HinweisZUL_Max", CFormatHelper.Format(dp_ZUL_Max, CFormatHelper.EStdFormat.Strom))
        Else
            dP_ZUL_tmp = dP_ZUL
        End If

        ' The FOL-side drop gets its own cap from dp_FOL_Max_Optionen, independent of the ZUL cap
        ' above.
        Dim dp_FOL_Max As Double = Me.DataAsDbl("dp_FOL_Max_Optionen")

        Dim dP_FOL_tmp As Double
        If Math.Round(dP_FOL, 1) > Math.Round(dp_FOL_Max, 1) Then
            dP_FOL_tmp = dp_FOL_Max
            Me.AddHinweis("HinweisFOL_Max", CFormatHelper.Format(dp_FOL_Max, CFormatHelper.EStdFormat.Strom))
        Else
            dP_FOL_tmp = dP_FOL
        End If

        Dim Lp_AUL_Nom As Double = Me.DataAsDbl("Lp_AUL_Nom")
        Dim Lp_FOL_Nom As Double = Me.DataAsDbl("Lp_FOL_Nom")
        Dim Lp_ZUL_Nom As Double = Me.DataAsDbl("Lp_ZUL_Nom")
        Dim Lp_ABL_Nom As Double = Me.DataAsDbl("Lp_ABL_Nom")

        ' All four nominal levels get the same volume-factor correction, e.g. -4.85 dB each at a
        ' factor of 0.8.
        Dim Lp_AUL_Real As Double = Lp_AUL_Nom + 50 * Math.Log10(Luftvolumenfaktor)
        Dim Lp_FOL_Real As Double = Lp_FOL_Nom + 50 * Math.Log10(Luftvolumenfaktor)
        Dim Lp_ZUL_Real As Double = Lp_ZUL_Nom + 50 * Math.Log10(Luftvolumenfaktor)
        Dim Lp_ABL_Real As Double = Lp_ABL_Nom + 50 * Math.Log10(Luftvolumenfaktor)

        Dim kp_ZUL As Double = Me.DataAsDbl("kp_ZUL")
        Dim kp_FOL As Double = Me.DataAsDbl("kp_FOL")

        Dim ED_SD_AUL As Double = Me.DataAsDbl("ED_SD_AUL")
        Dim ED_SD_FOL As Double = Me.DataAsDbl("ED_SD_FOL")
        Dim ED_SD_ZUL As Double = Me.DataAsDbl("ED_SD_ZUL")
        Dim ED_SD_ABL As Double = Me.DataAsDbl("ED_SD_ABL")

        ' Flag Schalldämpfer
        Dim SD_AUL_Flag As Integer = IIf(SchalldaempferAussen, 1, 0)
        ' The outside silencer switch sets both the AUL and FOL flags, and the inside switch sets
        ' both ZUL and ABL.
        Dim SD_FOL_Flag As Integer = IIf(SchalldaempferAussen, 1, 0)
        Dim SD_ZUL_Flag As Integer = IIf(SchalldaempferInnen, 1, 0)
        Dim SD_ABL_Flag As Integer = IIf(SchalldaempferInnen, 1, 0)

        ' AUL and ZUL use the ZUL coefficient and capped ZUL drop, while FOL and ABL use the FOL
        ' coefficient and capped FOL drop. A fitted silencer subtracts that path's own insertion
        ' loss.
        Dim Lp_AUL As Double = Lp_AUL_Real - SD_AUL_Flag * ED_SD_AUL + kp_ZUL * dP_ZUL_tmp
        Dim Lp_ZUL As Double = Lp_ZUL_Real - SD_ZUL_Flag * ED_SD_ZUL + kp_ZUL * dP_ZUL_tmp
        Dim Lp_FOL As Double = Lp_FOL_Real - SD_FOL_Flag * ED_SD_FOL + kp_FOL * dP_FOL_tmp
        Dim Lp_ABL As Double = Lp_ABL_Real - SD_ABL_Flag * ED_SD_ABL + kp_FOL * dP_FOL_tmp

        ' The four levels go to caller-chosen keys; everything after them uses fixed keys.
        Me.Add(i_strSchalldruck_Aussenluft, Lp_AUL)
        Me.Add(i_strSchalldruck_Fortluft, Lp_FOL)
        Me.Add(i_strSchalldruck_Abluft, Lp_ABL)
        Me.Add(i_strSchalldruck_Zuluft, Lp_ZUL)

        Me.Add("Lp_AUL_Nom", Lp_AUL_Nom)
        Me.Add("Lp_FOL_Nom", Lp_FOL_Nom)
        Me.Add("Lp_ZUL_Nom", Lp_ZUL_Nom)
        Me.Add("Lp_ABL_Nom", Lp_ABL_Nom)
        Me.Add("Lp_AUL_Real", Lp_AUL_Real)
        Me.Add("Lp_FOL_Real", Lp_FOL_Real)
        Me.Add("Lp_ZUL_Real", Lp_ZUL_Real)
        Me.Add("Lp_ABL_Real", Lp_ABL_Real)
        Me.Add("kZUL", kp_ZUL)
        Me.Add("kFOL", kp_FOL)
        Me.Add("ED_SD_AUL", ED_SD_AUL)
        Me.Add("ED_SD_FOL", ED_SD_FOL)
        Me.Add("ED_SD_ZUL", ED_SD_ZUL)
        Me.Add("ED_SD_ABL", ED_SD_ABL)
        ' Flags are stored as 0 or 1 per path, so the silencer assignment applied to each path
        ' shows in the results.
        Me.Add("SD_AUL(Schall)", SD_AUL_Flag)
        Me.Add("SD_FOL(Schall)", SD_FOL_Flag)
        Me.Add("SD_ZUL(Schall)", SD_ZUL_Flag)
        Me.Add("SD_ABL(Schall)", SD_ABL_Flag)

    End Sub

    ''' <summary>
    ''' RoofVent variant of the four-path calculation, in which register drops are added to both the
    ''' capped ZUL drop and the capped FOL drop.
    ''' </summary>
    Public Sub Calculate(ByVal i_eRegister As CFDataRoofVent.ERegisterTyp, _
                      ByVal i_eELRegister As CFDataRoofVent.EELRegisterTyp, _
                      ByVal dP_ZUL As Double, ByVal dP_FOL As Double, _
                      ByVal SchalldaempferAussen As Boolean, ByVal SchalldaempferInnen As Boolean, _
                      ByVal Luftvolumenfaktor As Double, _
                      ByVal i_strSchalldruck_Aussenluft As String, ByVal i_strSchalldruck_Fortluft As String, _
                      ByVal i_strSchalldruck_Abluft As String, ByVal i_strSchalldruck_Zuluft As String)

        Dim dp_ZUL_Max As Double = Me.DataAsDbl("dp_ZUL_Max_Optionen")
        Dim dp_Register_Heizen_Wert As Double = 0
        Dim dp_Elektroregister_Wert As Double = 0
        ' As in the TopVent variant, register drops are read only when a register is selected,
        ' here checked against the RoofVent enum types.
        If (i_eRegister <> CFDataRoofVent.ERegisterTyp.NONE) Then
            dp_Register_Heizen_Wert = Me.DataAsDbl("dp_Register_Heizen")
        End If
        If (i_eELRegister <> CFDataRoofVent.EELRegisterTyp.NONE) Then
            dp_Elektroregister_Wert = Me.DataAsDbl("dp_Elektroregister")
        End If

        Dim dP_ZUL_tmp As Double
        If Math.Round(dP_ZUL, 1) > Math.Round(dp_ZUL_Max, 1) Then
            dP_ZUL_tmp = dp_ZUL_Max
            Me.AddHinweis("HinweisZUL_Max", CFormatHelper.Format(dp_ZUL_Max, CFormatHelper.EStdFormat.Strom))
        Else
            dP_ZUL_tmp = dP_ZUL
        End If

        Dim dp_FOL_Max As Double = Me.DataAsDbl("dp_FOL_Max_Optionen")

        Dim dP_FOL_tmp As Double
        If Math.Round(dP_FOL, 1) > Math.Round(dp_FOL_Max, 1) Then
            dP_FOL_tmp = dp_FOL_Max
            Me.AddHinweis("HinweisFOL_Max", CFormatHelper.Format(dp_FOL_Max, CFormatHelper.EStdFormat.Strom))
        Else
            dP_FOL_tmp = dP_FOL
        End If

        Dim Lp_AUL_Nom As Double = Me.DataAsDbl("Lp_AUL_Nom")
        Dim Lp_FOL_Nom As Double = Me.DataAsDbl("Lp_FOL_Nom")
        Dim Lp_ZUL_Nom As Double = Me.DataAsDbl("Lp_ZUL_Nom")
        Dim Lp_ABL_Nom As Double = Me.DataAsDbl("Lp_ABL_Nom")

        Dim Lp_AUL_Real As Double = Lp_AUL_Nom + 50 * Math.Log10(Luftvolumenfaktor)
        Dim Lp_FOL_Real As Double = Lp_FOL_Nom + 50 * Math.Log10(Luftvolumenfaktor)
        Dim Lp_ZUL_Real As Double = Lp_ZUL_Nom + 50 * Math.Log10(Luftvolumenfaktor)
        Dim Lp_ABL_Real As Double = Lp_ABL_Nom + 50 * Math.Log10(Luftvolumenfaktor)

        Dim kp_ZUL As Double = Me.DataAsDbl("kp_ZUL")
        Dim kp_FOL As Double = Me.DataAsDbl("kp_FOL")

        Dim ED_SD_AUL As Double = Me.DataAsDbl("ED_SD_AUL")
        Dim ED_SD_FOL As Double = Me.DataAsDbl("ED_SD_FOL")
        Dim ED_SD_ZUL As Double = Me.DataAsDbl("ED_SD_ZUL")
        Dim ED_SD_ABL As Double = Me.DataAsDbl("ED_SD_ABL")

        ' Flag Schalldämpfer
        Dim SD_AUL_Flag As Integer = IIf(SchalldaempferAussen, 1, 0)
        Dim SD_FOL_Flag As Integer = IIf(SchalldaempferAussen, 1, 0)
        Dim SD_ZUL_Flag As Integer = IIf(SchalldaempferInnen, 1, 0)
        Dim SD_ABL_Flag As Integer = IIf(SchalldaempferInnen, 1, 0)

        ' Druckverlust in ZUL-Kanal [Pa]
        Dim dP_ZUL_Gesamt As Double = dP_ZUL_tmp + dp_Register_Heizen_Wert + dp_Elektroregister_Wert
        ' Druckverlust in ABL-Kanal [Pa]
        Dim dP_ABL As Double = dP_FOL_tmp + dp_Register_Heizen_Wert + dp_Elektroregister_Wert

        ' Register drops enter both sides: with 200 Pa on ZUL, 150 Pa on FOL and a 30 Pa register
        ' drop, the ZUL-side pressure term uses 230 Pa and the FOL side 180 Pa.
        Dim Lp_AUL As Double = Lp_AUL_Real - SD_AUL_Flag * ED_SD_AUL + kp_ZUL * dP_ZUL_Gesamt
        Dim Lp_ZUL As Double = Lp_ZUL_Real - SD_ZUL_Flag * ED_SD_ZUL + kp_ZUL * dP_ZUL_Gesamt
        ' FOL and ABL share kp_FOL and the FOL-side total, so a register drop raises all four
        ' levels.
        Dim Lp_FOL As Double = Lp_FOL_Real - SD_FOL_Flag * ED_SD_FOL + kp_FOL * dP_ABL
        Dim Lp_ABL As Double = Lp_ABL_Real - SD_ABL_Flag * ED_SD_ABL + kp_FOL * dP_ABL

        Me.Add(i_strSchalldruck_Aussenluft, Lp_AUL)
        Me.Add(i_strSchalldruck_Fortluft, Lp_FOL)
        Me.Add(i_strSchalldruck_Abluft, Lp_ABL)
        Me.Add(i_strSchalldruck_Zuluft, Lp_ZUL)

        Me.Add("Lp_AUL_Nom", Lp_AUL_Nom)
        Me.Add("Lp_FOL_Nom", Lp_FOL_Nom)
        Me.Add("Lp_ZUL_Nom", Lp_ZUL_Nom)
        Me.Add("Lp_ABL_Nom", Lp_ABL_Nom)
        Me.Add("Lp_AUL_Real", Lp_AUL_Real)
        Me.Add("Lp_FOL_Real", Lp_FOL_Real)
        Me.Add("Lp_ZUL_Real", Lp_ZUL_Real)
        Me.Add("Lp_ABL_Real", Lp_ABL_Real)
        Me.Add("kZUL", kp_ZUL)
        Me.Add("kFOL", kp_FOL)
        Me.Add("ED_SD_AUL", ED_SD_AUL)
        Me.Add("ED_SD_FOL", ED_SD_FOL)
        Me.Add("ED_SD_ZUL", ED_SD_ZUL)
        Me.Add("ED_SD_ABL", ED_SD_ABL)
        Me.Add("SD_AUL(Schall)", SD_AUL_Flag)
        Me.Add("SD_FOL(Schall)", SD_FOL_Flag)
        Me.Add("SD_ZUL(Schall)", SD_ZUL_Flag)
        Me.Add("SD_ABL(Schall)", SD_ABL_Flag)
        ' The summed drops are stored so that each pressure term can be traced from the results.
        Me.Add("dp_ZUL_total(Schall)", dP_ZUL_Gesamt)
        Me.Add("dp_FOL_total(Schall)", dP_ABL)

    End Sub

    ''' <summary>
    ''' Source-air outlet variant: it stores two capped-drop levels and one level read straight from
    ''' the data.
    ''' </summary>
    Public Sub Calculate(ByVal dP_ZUL As Double, ByVal Luftvolumenfaktor As Double, ByVal i_strSchalldruck_Aussenluft As String, ByVal i_strSchalldruck_Zuluft As String, ByVal i_strSchalldruck_Quellluftauslass As String)

        Dim dp_ZUL_Max As Double = Me.DataAsDbl("dp_ZUL_Max_Optionen")

        Dim dP_ZUL_tmp As Double
        If Math.Round(dP_ZUL, 1) > Math.Round(dp_ZUL_Max, 1) Then
            dP_ZUL_tmp = dp_ZUL_Max
            ' Hinweis, falls dp_ZUL > dp_ZUL_Max
            Me.AddHinweis("HinweisZUL_Max", CFormatHelper.Format(dp_ZUL_Max, CFormatHelper.EStdFormat.Strom))
        Else
            dP_ZUL_tmp = dP_ZUL
        End If

        Dim Lp_AUL_Nom As Double = Me.DataAsDbl("Lp_AUL_Nom")
        Dim Lp_ZUL_Nom As Double = Me.DataAsDbl("Lp_ZUL_Nom")

        ' Only the AUL and ZUL nominal levels are read and corrected here.
        Dim Lp_AUL_Real As Double = Lp_AUL_Nom + 50 * Math.Log10(Luftvolumenfaktor)
        Dim Lp_ZUL_Real As Double = Lp_ZUL_Nom + 50 * Math.Log10(Luftvolumenfaktor)

        Dim Lp_ZUL_Option_Nom As Double = Me.DataAsDbl("Lp_ZUL_Option_Nom")

        Dim kp_ZUL As Double = Me.DataAsDbl("kp_ZUL")

        ' The level stored under the Aussenluft key is built from the AUL real level, and the one
        ' under the Zuluft key from the ZUL real level. Both get the same kp_ZUL pressure term.
        Dim Lp_ZUL As Double = Lp_AUL_Real + kp_ZUL * dP_ZUL_tmp
        Dim Lp_ZUL_Quellluftauslass As Double = Lp_ZUL_Real + kp_ZUL * dP_ZUL_tmp
        Me.Add(i_strSchalldruck_Aussenluft, Lp_ZUL)
        Me.Add(i_strSchalldruck_Zuluft, Lp_ZUL_Quellluftauslass)
        ' The outlet key receives Lp_ZUL_Option_Nom straight from the data, with no volume-factor
        ' or pressure correction.
        Me.Add(i_strSchalldruck_Quellluftauslass, Lp_ZUL_Option_Nom)
        Me.Add("Lp_AUL_Nom", Lp_AUL_Nom)
        Me.Add("Lp_ZUL_Nom", Lp_ZUL_Nom)
        Me.Add("Lp_AUL_Real", Lp_AUL_Real)
        Me.Add("Lp_ZUL_Real", Lp_ZUL_Real)
        Me.Add("kZUL", kp_ZUL)
    End Sub

    ''' <summary>
    ''' Simplest variant: it reads Schalldruckpegel_Nom instead of Lp_ZUL_Nom and applies only the
    ''' volume-factor correction, with no pressure term, cap or notice. A factor of 1 returns the
    ''' nominal level unchanged.
    ''' </summary>
    Public Sub Calculate(ByVal Luftvolumenfaktor As Double, ByVal i_strSchalldruck_Zuluft As String)
        Dim lp_ZUL_Nom As Double = Me.DataAsDbl("Schalldruckpegel_Nom")
        Dim Lp_ZUL_Real As Double = lp_ZUL_Nom + 50 * Math.Log10(Luftvolumenfaktor)
        Dim Lp_ZUL As Double = Lp_ZUL_Real
        Me.Add(i_strSchalldruck_Zuluft, Lp_ZUL)
        Me.Add("Lp_ZUL_Nom", lp_ZUL_Nom)
        Me.Add("Lp_ZUL_Real", Lp_ZUL_Real)
    End Sub

#End Region

End Class
