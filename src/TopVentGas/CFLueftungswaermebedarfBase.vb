Option Explicit On
Option Strict On

Namespace TopVentGas
    ''' <summary>
    ''' Ventilation heat demand [kW] of the gas units: the heat that brings the air the unit takes in
    ''' to room temperature. Q, the unit's heat output, is not part of the demand.
    ''' </summary>
    Public Class CFLueftungswaermebedarfBase
        Inherits Milazo.RenteRa.CFCalculateResults

        Public Sub New(ByVal i_dicResults As CDictObject, ByVal i_oData As IData)
            MyBase.New(i_dicResults, i_oData)
        End Sub

        ''' <summary>
        ''' Recirculation: the unit draws no outdoor air (outdoor share 0), so the demand is 0.
        ''' </summary>
        Public Sub Calculate(ByVal V As Double, ByVal T_Raum As Double, ByVal T_Abluft As Double, ByVal Q As Double, ByVal i_strLueftungswaermebedarf As String)
            Calculate(V, 0, T_Raum, T_Abluft, Q, i_strLueftungswaermebedarf)
        End Sub

        ''' <summary>
        ''' Mixed air with the outdoor share x in %, as CFLeistungsdatenHeating.
        ''' </summary>
        Public Sub Calculate(ByVal V As Double, ByVal x As Double, ByVal T_Raum As Double, ByVal T_Aussen As Double, ByVal Q As Double, ByVal i_strLueftungswaermebedarf As String)
            Add(i_strLueftungswaermebedarf, V / 3600 * (x / 100) * CConstants.DICHTE_LUFT * CConstants.WAERMEKAPAZITAET_LUFT * (T_Raum - T_Aussen))
        End Sub
    End Class
End Namespace
