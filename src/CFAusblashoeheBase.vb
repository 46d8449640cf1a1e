Option Explicit On
Option Strict On

''' -----------------------------------------------------------------------------
''' Project	 : RenteRa
''' Class	 : CFAusblashoeheBase
''' 
''' -----------------------------------------------------------------------------
''' <summary>
''' 	Basisklasse zur Berechnung der Ausblashöhe des
''' </summary>
''' <remarks>
''' </remarks>
Public Class CFAusblashoeheBase
    Inherits Milazo.RenteRa.CFCalculateResults

#Region " Public "

#Region " Constructor "

    Public Sub New(ByVal i_dicResults As CDictObject, ByVal i_oData As IData)
        MyBase.New(i_dicResults, i_oData)
    End Sub

#End Region

    ''' -----------------------------------------------------------------------------
    ''' <summary>	
    ''' <para>Ausblashöhe [m]</para>
    ''' <para>Formel: (Aerodata+)</para>
    ''' <para>Δρ = V*Δθ/(θ+273.15) (VDI 3803) </para>
    ''' <para>	Δρ .. Dichteänderung</para>
    ''' <para>	V .. Volumenstrom [m³/s]</para>
    ''' <para>	Δθ .. Temperaturdifferenz (Abluft, Raumtemperatur) [°C]</para>
    ''' <para>	θ .. Raumtemperatur [°C]</para>
    ''' <para>Ha = 0.0000184*V/(D³*Δθ)</para>
    ''' <para>	Ha .. Ausblashöhe [m]</para>
    ''' <para>	D .. Ausblasdurchmesser [m]</para>
    ''' </summary>
    ''' <param name="V">[in] </param>
    ''' <param name="T_Raum_Heizen">[in] </param>
    ''' <param name="T_Zuluft_Heizen">[in] </param>
    ''' <param name="i_strAusblashoehe">[in] </param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Overridable Sub Calculate(ByVal V As Double, ByVal T_Raum_Heizen As Double, ByVal T_Zuluft_Heizen As Double, _
                                     ByVal i_strAusblashoehe As String)

        ' Ausblasdurchmesser
        Dim Ausblasdurchmesser As Double = Me.DataAsDbl("Ausblasdurchmesser")
        Dim Ha As Double
        Dim Ha_tmp As Double = Ausblasdurchmesser

        ' Auslegungs-Ausblashöhe Heizen
        Dim Ha_Heizen As Double
        ' Wenn die Zulufttemperatur grösser als die Raumtemperatur, wird die Ausblashöhe berechnet.
        If (Math.Round(T_Zuluft_Heizen, 1) > Math.Round(T_Raum_Heizen, 1)) Then
            ' Rounding is monotonic, so the rounded comparison above guarantees dTheta is greater
            ' than 0.
            Dim dTheta As Double = (T_Zuluft_Heizen - T_Raum_Heizen)

            ' Example: V 10000, room 20 °C, supply 40 °C and diameter 1 m give
            ' 18.4e-5*10000*sqrt(293.16/20) = 7.04.
            Dim Ha_Formel As Double = 18.4 * (10 ^ (-5)) * V * Math.Sqrt((273.16 + T_Raum_Heizen) / ((Ha_tmp ^ 3) * (dTheta)))

            ' One metre is added to the formula value, and the result is capped at 25 m with a
            ' hint.
            Ha_Heizen = Ha_Formel + 1
            If (Ha_Heizen > 25) Then
                Ha = 25
                Me.AddHinweis("HinweisAusblasMax")
            Else
                Ha = Ha_Heizen
            End If
        Else
            ' Without a supply surplus over room temperature the height is NaN, and a hint is
            ' issued instead of a number.
            Ha_Heizen = Double.NaN
            Ha = Ha_Heizen
            Me.AddHinweis("HinweisAusblasZuluft")
        End If

        ' Ergebnis: Ha
        Me.Add(i_strAusblashoehe, Ha)
        Me.Add("Ausblasdurchmesser", Ausblasdurchmesser)
        ' HH keeps the uncapped height, so it can exceed the 25 m stored as the result.
        Me.Add("HH", Ha_Heizen)
    End Sub

#End Region

End Class
