' Computes the supply-air state after the plate heat exchanger in cooling mode. A corrected
' recovery ratio moves the outdoor temperature toward the exhaust temperature. The outdoor
' moisture content is carried over unchanged to give the relative humidity at the new temperature,
' and the recovered cooling power follows from the temperature drop at the actual flow. Results
' are passed to Add under caller-supplied keys, and intermediates under fixed keys.
Option Explicit On
Option Strict On

Public Class CFPWTCooling
  Inherits CFPWTBase

#Region "Konstruktor"
  Public Sub New(ByVal i_dicResults As CDictObject, ByVal i_oData As IData)
    MyBase.New(i_dicResults, i_oData)
  End Sub
#End Region

#Region "Methoden"
  ''' <summary>
  ''' Berechnet die Zuluft-Temperatur beim Kühlen
  ''' </summary>
  ''' <param name="V_Nenn">Volumenstrom Nennlüfter</param>
  ''' <param name="RWZ_Nom">Rückwärmzahl</param>
  ''' <param name="T_Aussenluft_Kuehlen">Aussenlufttemperatur beim Kühlen</param>
  ''' <param name="Rh_Aussenluft_Kuehlen">Relative Feuchte der Aussenluft beim Kühlen</param>
  ''' <param name="T_Abluft_Kuehlen">Ablufttemperatur beim Kühlen</param>
  ''' <param name="Volumenstrom">Volumenstrom</param>
  ''' <param name="Luftvolumenfaktor">Luftvolumenfaktor</param>
  ''' <param name="i_strT_ZuluftPWT_Kuehlen">Key für Zuluft-Temperatur beim Kühlen</param>
  ''' <param name="i_strx_ZuluftPWT_Kuehlen">Key für Absolut-Feuchte</param>
  ''' <param name="i_strRh_ZuluftPWT_Kuehlen">Key für Relative Feuchte beim Kühlen</param>
  ''' <param name="i_strRWZ_Kuehlen">Key für Rückwärmzahl</param>
  ''' <param name="i_strWRG_Leistung_Kuehlen">Key für WRG-Leistung</param>
  Public Overloads Sub Calculate(ByVal V_Nenn As Double, ByVal RWZ_Nom As Double, ByVal T_Aussenluft_Kuehlen As Double, ByVal Rh_Aussenluft_Kuehlen As Double, ByVal T_Abluft_Kuehlen As Double, ByVal Volumenstrom As Double, ByVal Luftvolumenfaktor As Double, ByVal i_strT_ZuluftPWT_Kuehlen As String, ByVal i_strx_ZuluftPWT_Kuehlen As String, ByVal i_strRh_ZuluftPWT_Kuehlen As String, ByVal i_strRWZ_Kuehlen As String, ByVal i_strWRG_Leistung_Kuehlen As String)

    Dim RWZ_ref_Kuehlen As Double = 0.75
    Dim dRWZ_K_Tabelle As Double = Get_dRWZ_Sommerfall(T_Aussenluft_Kuehlen, T_Abluft_Kuehlen, Rh_Aussenluft_Kuehlen)
    ' The value from Get_dRWZ_Sommerfall is scaled by the nominal ratio relative to 0.75, so a
    ' nominal ratio of 0.75 uses it unchanged and 0.6 uses 80 percent of it.
    Dim dRWZ_K As Double = dRWZ_K_Tabelle * (RWZ_Nom / RWZ_ref_Kuehlen)
    Dim RWZ_Kuehlen_korr As Double = RWZ_Nom + dRWZ_K
    Dim kRWZ_Kuehlen As Double = 0.0006670000000000001
    ' This grows as the actual flow falls below V_Nenn and turns negative above it; V_Nenn 5000
    ' and Volumenstrom 4000 give 0.000667 × 1000 / 100 = 0.00667.
    Dim dRWZ_Kuehlen_korr As Double = kRWZ_Kuehlen * (V_Nenn - Volumenstrom) / 100.0
    Dim dRWZ As Double
    ' With exhaust air at least as warm as outdoor air, the ratio is zero, so the supply
    ' temperature equals the outdoor temperature and the power is zero.
    If T_Abluft_Kuehlen >= T_Aussenluft_Kuehlen Then
      dRWZ = 0.0
    Else
      dRWZ = RWZ_Kuehlen_korr + dRWZ_Kuehlen_korr
    End If
    ' Example: outdoor 32, exhaust 26 and ratio 0.725 give 32 + 0.725 × (26 − 32) = 27.65.
    Dim T_ZuluftPWT As Double = T_Aussenluft_Kuehlen + dRWZ * (T_Abluft_Kuehlen - T_Aussenluft_Kuehlen)

    'Feuchtigkeitsgehalt im kondensatfreien Bereich
    Dim p As Double = 101000.0
    Dim T1 As Double = T_Aussenluft_Kuehlen
    Dim ps_T1 As Double = 610.78 * Math.Exp(T1 / (T1 + 238.3) * 17.2964)
    Dim phi As Double = Rh_Aussenluft_Kuehlen / 100.0
    Dim x As Double = 0.622 * (phi * ps_T1) / (p - phi * ps_T1)

    'Relative Feuchte nach WRG
    Dim T2 As Double = T_ZuluftPWT
    Dim ps_T2 As Double = 610.78 * Math.Exp(T2 / (T2 + 238.3) * 17.2964)
    ' This solves the moisture formula above for relative humidity at T2 with x held fixed, so the
    ' same x at a lower temperature gives a higher Rh.
    Dim Rh = (p / ps_T2) * (x / (0.622 + x)) * 100

    'WRG Leistung
    Dim WRG_Leistung_Kuehlen As Double = Volumenstrom / 3600.0 * CConstants.DICHTE_LUFT * CConstants.WAERMEKAPAZITAET_LUFT * (T_Aussenluft_Kuehlen - T_ZuluftPWT)

    Add(i_strT_ZuluftPWT_Kuehlen, T_ZuluftPWT)
    Add(i_strx_ZuluftPWT_Kuehlen, x)
    Add(i_strRh_ZuluftPWT_Kuehlen, Rh)
    ' The applied ratio is stored in percent, for example 0.725 as 72.5.
    Add(i_strRWZ_Kuehlen, dRWZ * 100.0)
    Add(i_strWRG_Leistung_Kuehlen, WRG_Leistung_Kuehlen)

    Add("RWZ_ref_Kuehlen", RWZ_ref_Kuehlen)
    Add("kRWZ_Kuehlen", kRWZ_Kuehlen)
    Add("dRWZ_Kuehlen_korr", dRWZ_Kuehlen_korr)
    Add("RWZ_Kuehlen_korr", RWZ_Kuehlen_korr)
    Add("dRWZ_K_Tabelle", dRWZ_K_Tabelle)
    Add("dRWZ_K", dRWZ_K)

    Add("p", p)
    Add("T1", T1)
    Add("ps1", ps_T1)
    Add("phi", phi)
    Add("x", x)
    Add("T2", T2)
    Add("ps2", ps_T2)

  End Sub

#End Region

End Class
