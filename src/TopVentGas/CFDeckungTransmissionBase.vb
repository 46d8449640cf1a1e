Option Explicit On
Option Strict On

Namespace TopVentGas
    ''' <summary>
    ''' Part of the heat output left to cover the transmission losses, as CFLeistungsdatenHeating.
    ''' </summary>
    Public Class CFDeckungTransmissionBase
        Inherits Milazo.RenteRa.CFCalculateResults

        Public Sub New(ByVal i_dicResults As CDictObject, ByVal i_oData As IData)
            MyBase.New(i_dicResults, i_oData)
        End Sub

        Public Sub Calculate(ByVal Q As Double, ByVal Lueftungswaermebedarf As Double, ByVal i_strDeckungTransmission As String)
            Add(i_strDeckungTransmission, Q - Lueftungswaermebedarf)
        End Sub
    End Class
End Namespace
