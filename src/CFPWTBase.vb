Option Explicit On
Option Strict On

''' <summary>
''' Base of the plate heat exchanger steps: the change of the heat-recovery ratio against the
''' reference 0.75 when air on one side is cooled below its dew point.
''' </summary>
''' <remarks>
''' Based on the effectiveness of a counterflow exchanger, eps = (1 - e) / (1 - Cr * e) with
''' e = exp(-NTU * (1 - Cr)); NTU = 3 gives the reference 0.75 at equal capacity flows (Cr = 1).
''' Where one side condenses, the latent heat (2450 kJ/kg, as CFRegisterCooling) raises its
''' effective heat capacity to cp + r * dx / dT, taken over the temperature range at the reference
''' ratio; the psychrometric relations are those of CFPWTHeating / CFRegisterCooling.
''' </remarks>
Public Class CFPWTBase
    Inherits CFCalculateResults

    Private Const RWZ_REF As Double = 0.75
    Private Const NTU_REF As Double = 3.0
    Private Const P_LUFT As Double = 101000.0
    Private Const R_VERDAMPFUNG As Double = 2450.0

    Public Sub New(ByVal i_dicResults As CDictObject, ByVal i_oData As IData)
        MyBase.New(i_dicResults, i_oData)
    End Sub

    ''' <summary>Humidity ratio [kg/kg] at T [°C] and relative humidity Rh [%].</summary>
    Private Shared Function Feuchte(ByVal T As Double, ByVal Rh As Double) As Double
        Dim pD As Double = Rh / 100 * 610.78 * Math.Exp(T / (T + 238.3) * 17.2964)
        Return 0.622 * pD / (P_LUFT - pD)
    End Function

    Private Shared Function Wirkungsgrad(ByVal Cr As Double) As Double
        ' Equal capacity flows: the limit NTU / (1 + NTU) of the formula.
        If Cr >= 1 Then
            Return NTU_REF / (1 + NTU_REF)
        End If
        Dim e As Double = Math.Exp(-NTU_REF * (1 - Cr))
        Return (1 - e) / (1 - Cr * e)
    End Function

    ''' <summary>
    ''' Cr of the side whose air of temperature T_Ein and humidity x is cooled to T_Aus; 1 without
    ''' condensation.
    ''' </summary>
    Private Shared Function Kapazitaetsverhaeltnis(ByVal T_Ein As Double, ByVal x As Double, ByVal T_Aus As Double) As Double
        Dim dx As Double = x - Feuchte(T_Aus, 100)
        If dx <= 0 Or T_Ein <= T_Aus Then
            Return 1.0
        End If
        Return CConstants.WAERMEKAPAZITAET_LUFT / (CConstants.WAERMEKAPAZITAET_LUFT + R_VERDAMPFUNG * dx / (T_Ein - T_Aus))
    End Function

    ''' <summary>
    ''' Winter: the extract air condenses on the exchanger; its latent heat goes to the supply air,
    ''' which is then the smaller capacity flow, so the ratio rises.
    ''' </summary>
    Public Function Get_dRWZ_Winterfall(ByVal T_Aussenluft As Double, ByVal T_Abluft As Double, ByVal Rh_Abluft As Double) As Double
        Dim T_Fortluft As Double = T_Abluft - RWZ_REF * (T_Abluft - T_Aussenluft)
        Dim Cr As Double = Kapazitaetsverhaeltnis(T_Abluft, Feuchte(T_Abluft, Rh_Abluft), T_Fortluft)
        Return Wirkungsgrad(Cr) - RWZ_REF
    End Function

    ''' <summary>
    ''' Summer: the warm outdoor air condenses; its temperature then falls by eps * Cr of the span
    ''' only, so the ratio on the supply side drops.
    ''' </summary>
    Public Function Get_dRWZ_Sommerfall(ByVal T_Aussenluft As Double, ByVal T_Abluft As Double, ByVal Rh_Aussenluft As Double) As Double
        Dim T_Zuluft As Double = T_Aussenluft - RWZ_REF * (T_Aussenluft - T_Abluft)
        Dim Cr As Double = Kapazitaetsverhaeltnis(T_Aussenluft, Feuchte(T_Aussenluft, Rh_Aussenluft), T_Zuluft)
        Return Wirkungsgrad(Cr) * Cr - RWZ_REF
    End Function

End Class
