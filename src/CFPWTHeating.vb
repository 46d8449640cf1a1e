' Computes the supply temperature, effective heat-recovery ratio and recovered heating power of a
' plate heat exchanger when heating. Both Calculate overloads start from the nominal ratio and
' apply a winter correction from the inherited Get_dRWZ_Winterfall. They then add a part-load
' correction and cap the sum at 1. The longer overload also checks the exhaust side for frost and,
' when protection is on, lowers the ratio so the exhaust leaves at 5 °C. Final values go to
' caller-chosen keys and intermediates to fixed PWT_ keys.
Option Explicit On
Option Strict On

Imports Microsoft.VisualBasic

''' -----------------------------------------------------------------------------
''' Project	 : RenteRa
''' Class	 : CFPWTHeating
''' 
''' -----------------------------------------------------------------------------
''' <summary>
'''     Berechnung der Daten für den Platten-Wärmeübertrager auf der Seite Heizen
''' </summary>
''' <remarks>
''' </remarks>
Public Class CFPWTHeating
    Inherits Milazo.RenteRa.CFPWTBase

    Public Sub New(ByVal i_dicResults As CDictObject, ByVal i_oData As IData)
        MyBase.New(i_dicResults, i_oData)
    End Sub

    '
    '   Modul: Whins and Cos
    '
    Public Sub Calculate(ByVal V_Nenn As Double, _
                         ByVal RWZ_Nom As Double, _
                         ByVal T_Aussenluft_Heizen As Double, _
                         ByVal T_Abluft_Heizen As Double, _
                         ByVal Rh_Abluft_Heizen As Double, _
                         ByVal Volumenstrom As Double, _
                         ByVal Luftvolumenfaktor As Double, _
                         ByVal Vereisungsschutz As Boolean, _
                         ByVal T_Raumluft As Double, _
                         ByVal i_strT_ZuluftPWT_Heizen As String, _
                         ByVal i_strRWZ_Heizen_Nom As String, _
                         ByVal i_strRWZ_Heizen As String, _
                         ByVal i_strWRG_Leistung_Heizen As String)

        ' Reduzierter Rückwärmezahl bei Winterfall
        Dim RWZ_Heizen_ref As Double = 0.75
        ' The table correction is referenced to a ratio of 0.75 and scaled by RWZ_Nom/0.75; e.g. a
        ' correction of -0.04 with RWZ_Nom 0.6 becomes -0.032, giving 0.568.
        Dim dRWZ_Winterfall As Double = Me.Get_dRWZ_Winterfall(T_Aussenluft_Heizen, _
                                                               T_Abluft_Heizen, _
                                                               Rh_Abluft_Heizen)
        Dim dRWZ_Heizen As Double = dRWZ_Winterfall * (RWZ_Nom / RWZ_Heizen_ref)
        Dim RWZ_Heizen_Korr As Double = RWZ_Nom + dRWZ_Heizen

        ' Teillast Volumenstrom
        Dim kRWZ_Heizen As Double = 0.0006670000000000001 ' 1/m³/h
        ' Running below nominal flow raises the ratio: 5000 m³/h nominal and 4000 m³/h actual give
        ' 0.000667 × 1000 / 100 ≈ 0.0067. Above nominal flow the term turns negative.
        Dim dRWZ_Heizen_Korr As Double = kRWZ_Heizen * (V_Nenn - Volumenstrom) / 100

        ' Rückwärmezahl
        Dim RWZ_Heizen As Double = RWZ_Heizen_Korr + dRWZ_Heizen_Korr
        ' Only the upper bound is enforced; a low ratio passes through unchanged.
        If RWZ_Heizen > 1 Then
            RWZ_Heizen = 1 ' RWZ maximal 100%, Weiterlaufmodus ausgeschlossen
            Me.AddHinweis("HinweisRWZ")
        End If

        ' Fortlufttemperatur mit PWT
        Dim T_ABL As Double = T_Abluft_Heizen
        Dim T_AUL As Double = T_Aussenluft_Heizen
        Dim RWZ_ABL As Double = RWZ_Heizen
        ' Exhaust leaving temperature: e.g. 20 °C exhaust, -10 °C outdoor and a ratio of 0.8 give
        ' 20 - 0.8 × 30 = -4 °C.
        Dim T_FOL As Double = T_ABL - RWZ_ABL * (T_ABL - T_AUL)

        ' Temperatur - und Vereisungssicherung
        ' x < 4 g/kg = trocken   x>6 g/kg = feucht (dazwischen: nur eines von beiden gilt)
        Dim p As Double = 101000
        Dim T As Double = T_Abluft_Heizen
        ' Saturation vapour pressure in Pa from a Magnus-type fit, about 2330 Pa at 20 °C. With 40
        ' % humidity and the fixed 101000 Pa, the moisture content x comes to about 5.8 g/kg.
        Dim ps As Double = 610.78 * Math.Exp((T / (T + 238.3)) * 17.2964)
        Dim phi As Double = Rh_Abluft_Heizen / 100
        Dim x_Abluft As Double = 0.622 * (phi * ps) / (p - phi * ps) * 1000
        Dim RWZ_Vereisung As Double = Double.NaN
        Dim T_FOL_Vereisung As Double = Double.NaN

        ' Frost handling runs only when the exhaust would leave at or below 0 °C and holds more
        ' than 4 g/kg of moisture.
        If ((T_FOL <= 0) And (x_Abluft > 4)) Then
            If (Vereisungsschutz = True) Then
                ' Protection fixes the exhaust leaving temperature at 5 °C and solves the ratio
                ' back from it; continuing the example, (20 - 5) / 30 = 0.5, which gives 5 °C
                ' supply air. This ratio replaces the capped one without a further cap, and
                ' PWT_RWZ_ABL and PWT_T_FOL keep the pre-protection figures.
                T_FOL_Vereisung = 5 ' °C   (evt. konstant)
                RWZ_Vereisung = (T_ABL - T_FOL_Vereisung) / (T_ABL - T_AUL) ' reduzierte Rückwärmezahl
                RWZ_Heizen = RWZ_Vereisung
            Else
                ' Without protection the ratio stays as computed and only a notice is added.
                Me.AddHinweis("HinweisVereisung")
            End If
        End If

        ' Zuluft
        Dim T_Zuluft_PWT_Heizen As Double = T_Aussenluft_Heizen + RWZ_Heizen * (T_Abluft_Heizen - T_Aussenluft_Heizen)

        ' WRG-Leistung Heizen [W]:
        Dim WRG_Leistung_Heizen As Double = Volumenstrom / 3600 * CConstants.DICHTE_LUFT * CConstants.WAERMEKAPAZITAET_LUFT * (T_Zuluft_PWT_Heizen - T_Aussenluft_Heizen)

        ' Results
        Me.Add(i_strT_ZuluftPWT_Heizen, T_Zuluft_PWT_Heizen)
        ' Ratios are stored as percent, so 0.8 is written as 80; the PWT_ diagnostics keep
        ' fractions.
        Me.Add(i_strRWZ_Heizen_Nom, RWZ_Nom * 100)
        Me.Add(i_strRWZ_Heizen, RWZ_Heizen * 100)
        Me.Add(i_strWRG_Leistung_Heizen, WRG_Leistung_Heizen)

        Me.Add("PWT_RWZ_ref_Heizen", RWZ_Heizen_ref)
        Me.Add("PWT_kRWZ_Heizen", kRWZ_Heizen)
        Me.Add("PWT_dRWZ_Heizen_korr", dRWZ_Heizen_Korr)
        Me.Add("PWT_RWZ_Heizen_korr", RWZ_Heizen_Korr)
        Me.Add("PWT_dRWZ_H_Tabelle", dRWZ_Winterfall)
        Me.Add("PWT_dRWZ_H", dRWZ_Heizen)

        Me.Add("PWT_T_ABL", T_ABL)
        Me.Add("PWT_T_AUL", T_AUL)
        Me.Add("PWT_RWZ_ABL", RWZ_ABL)
        Me.Add("PWT_T_FOL", T_FOL)
        Me.Add("PWT_p", p)
        Me.Add("PWT_T", T)
        Me.Add("PWT_ps", ps)
        Me.Add("PWT_phi", phi)
        Me.Add("PWT_x_Abluft", x_Abluft)
        Me.Add("PWT_RWZ_VS", RWZ_Vereisung)
        Me.Add("PWT_T_FOL_VS", T_FOL_Vereisung)
    End Sub

    ''' <summary>
    ''' Runs the same ratio chain without the frost check, so the capped ratio goes straight into
    ''' the supply temperature, and only the correction diagnostics are stored.
    ''' </summary>
    Public Sub Calculate(ByVal V_Nenn As Double, _
                         ByVal RWZ_Nom As Double, _
                         ByVal T_Aussenluft_Heizen As Double, _
                         ByVal T_Abluft_Heizen As Double, _
                         ByVal Rh_Abluft_Heizen As Double, _
                         ByVal Volumenstrom As Double, _
                         ByVal Luftvolumenfaktor As Double, _
                         ByVal T_Raumluft As Double, _
                         ByVal i_strT_ZuluftPWT_Heizen As String, _
                         ByVal i_strRWZ_Heizen_Nom As String, _
                         ByVal i_strRWZ_Heizen As String, _
                         ByVal i_strWRG_Leistung_Heizen As String)

        ' Reduzierter Rückwärmezahl bei Winterfall
        Dim RWZ_Heizen_ref As Double = 0.75
        Dim dRWZ_Winterfall As Double = Me.Get_dRWZ_Winterfall(T_Aussenluft_Heizen, _
                                                               T_Abluft_Heizen, _
                                                               Rh_Abluft_Heizen)
        Dim dRWZ_Heizen As Double = dRWZ_Winterfall * (RWZ_Nom / RWZ_Heizen_ref)
        Dim RWZ_Heizen_Korr As Double = RWZ_Nom + dRWZ_Heizen

        ' Teillast Volumenstrom
        Dim kRWZ_Heizen As Double = 0.0006670000000000001 ' 1/m³/h
        Dim dRWZ_Heizen_Korr As Double = kRWZ_Heizen * (V_Nenn - Volumenstrom) / 100

        ' Rückwärmezahl
        Dim RWZ_Heizen As Double = RWZ_Heizen_Korr + dRWZ_Heizen_Korr
        If RWZ_Heizen > 1 Then
            RWZ_Heizen = 1 ' RWZ maximal 100%, Weiterlaufmodus ausgeschlossen
            Me.AddHinweis("HinweisRWZ")
        End If

        ' Zulufttemperatur mit PWT
        Dim T_Zuluft_PWT_Heizen As Double = T_Aussenluft_Heizen + RWZ_Heizen * (T_Abluft_Heizen - T_Aussenluft_Heizen)

        ' WRG-Leistung Heizen [W]:
        Dim WRG_Leistung_Heizen As Double = Volumenstrom / 3600 * CConstants.DICHTE_LUFT * CConstants.WAERMEKAPAZITAET_LUFT * (T_Zuluft_PWT_Heizen - T_Aussenluft_Heizen)

        ' Results
        Me.Add(i_strT_ZuluftPWT_Heizen, T_Zuluft_PWT_Heizen)
        Me.Add(i_strRWZ_Heizen_Nom, RWZ_Nom * 100)
        Me.Add(i_strRWZ_Heizen, RWZ_Heizen * 100)
        Me.Add(i_strWRG_Leistung_Heizen, WRG_Leistung_Heizen)

        Me.Add("PWT_RWZ_ref_Heizen", RWZ_Heizen_ref)
        Me.Add("PWT_kRWZ_Heizen", kRWZ_Heizen)
        Me.Add("PWT_dRWZ_Heizen_korr", dRWZ_Heizen_Korr)
        Me.Add("PWT_RWZ_Heizen_korr", RWZ_Heizen_Korr)
        Me.Add("PWT_dRWZ_H_Tabelle", dRWZ_Winterfall)
        Me.Add("PWT_dRWZ_H", dRWZ_Heizen)
    End Sub

End Class
