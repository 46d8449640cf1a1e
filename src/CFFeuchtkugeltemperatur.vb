Option Explicit On
Option Strict On

''' <summary>
''' Wet-bulb temperature, with the psychrometric relations of CFRegisterCooling: saturation pressure
''' by the Magnus formula, total pressure 101000 Pa, x = 0.622 * pD / (p - pD), evaporation heat
''' 2450 kJ/kg. The wet-bulb temperature is where air saturated by evaporation reaches the same
''' enthalpy: cp * (T - T_FK) = (x_s(T_FK) - x) * r.
''' </summary>
Public Class CFFeuchtkugeltemperatur

    Private Const P_LUFT As Double = 101000.0
    Private Const R_VERDAMPFUNG As Double = 2450.0

    Private Shared Function Saettigungsfeuchte(ByVal T As Double) As Double
        Dim ps As Double = 610.78 * Math.Exp(T / (T + 238.3) * 17.2964)
        Return 0.622 * ps / (P_LUFT - ps)
    End Function

    ''' <summary>
    ''' relHumidity_percent in %, temperature_C in °C. Found by halving the interval below the dry
    ''' temperature.
    ''' </summary>
    Public Shared Function Calculate(ByVal relHumidity_percent As Double, ByVal temperature_C As Double) As Double
        Dim ps As Double = 610.78 * Math.Exp(temperature_C / (temperature_C + 238.3) * 17.2964)
        Dim pD As Double = relHumidity_percent / 100 * ps
        Dim x As Double = 0.622 * pD / (P_LUFT - pD)

        Dim dblLow As Double = temperature_C - 60
        Dim dblHigh As Double = temperature_C
        For i As Integer = 1 To 60
            Dim dblMid As Double = (dblLow + dblHigh) / 2
            ' Positive while the wet-bulb temperature lies above dblMid.
            Dim dblRest As Double = CConstants.WAERMEKAPAZITAET_LUFT * (temperature_C - dblMid) - (Saettigungsfeuchte(dblMid) - x) * R_VERDAMPFUNG
            If dblRest > 0 Then
                dblLow = dblMid
            Else
                dblHigh = dblMid
            End If
        Next
        Return (dblLow + dblHigh) / 2
    End Function

End Class
