''' <summary>
''' Turns values into text with a fixed number of decimals, chosen either directly as an EFormat or
''' through an EStdFormat quantity whose numeric value is its decimal count. Both paths end in
''' String.Format with an f0 to f3 specifier, which uses the current culture and passes strings
''' through unchanged.
''' </summary>
Public Class CFormatHelper
    ''' <summary>
    ''' Each member's value is its decimal count, so members sharing a value, such as VNenn and
    ''' Flaeche, are equal and can't be told apart once converted.
    ''' </summary>
    Enum EStdFormat
        VNenn = 0
        Flaeche = 0
        Qel = 2
        Strom = 1
        Spannung = 0
        Frequenz = 0
        Abstand = 0
        Gewicht = 0
        KaeltemittelMenge = 1
        Wasserinhalt = 1
        Schall = 0
        T_Zuluft = 1
        T_Aussenluft = 1
        Leistung = 1
        Wassermenge = 0
        Druckverlust = 0
        Ausblashoehe = 1
        RWZ = 0
        Kondensatmenge = 1
        Vorlauf = 0
        Ruecklauf = 0
        Abgaslaenge = 1
        Gasverbrauch = 2
        AbstandGV = 1
        COP = 2
        EER = 2

    End Enum

    Public Enum EFormat
        N
        F0
        F1
        F2
        F3
        E
        DIRECT
    End Enum

    Public Shared Function Format(ByVal i_oValue As Object, ByVal i_eFormat As EStdFormat) As String
        Dim eResultFormat As EFormat

        ' Maps the decimal count to a format; for example, Strom = 1 gives F1, so 12.34 becomes
        ' "12.3". A count outside 0 to 3 leaves the EFormat default, N, which prints the value
        ' unformatted.
        Select Case CInt(i_eFormat)
            Case 0
                eResultFormat = EFormat.F0

            Case 1
                eResultFormat = EFormat.F1

            Case 2
                eResultFormat = EFormat.F2

            Case 3
                eResultFormat = EFormat.F3
        End Select

        Return Format(i_oValue, eResultFormat)

    End Function

    Public Shared Function Format(ByVal i_oValue As Object, ByVal i_eFormat As EFormat) As String
        Dim strRes As String = ""

        Select Case i_eFormat
            Case EFormat.N
                strRes = String.Format("{0}", i_oValue)

            Case EFormat.F0
                strRes = F0(i_oValue)

            Case EFormat.F1
                strRes = F1(i_oValue)

            Case EFormat.F2
                strRes = F2(i_oValue)

            Case EFormat.F3
                strRes = F3(i_oValue)

            ' E yields an empty string whatever the value.
            Case EFormat.E
                strRes = ""

            Case EFormat.DIRECT
                strRes = String.Format("{0}", i_oValue)

        End Select

        Return strRes

    End Function


    Public Shared Function F0(ByVal i_oValue As Object) As String
        Return String.Format("{0:f0}", i_oValue)

    End Function

    Public Shared Function F1(ByVal i_oValue As Object) As String
        Return String.Format("{0:f1}", i_oValue)

    End Function

    Public Shared Function F2(ByVal i_oValue As Object) As String
        Return String.Format("{0:f2}", i_oValue)

    End Function

    Public Shared Function F3(ByVal i_oValue As Object) As String
        Return String.Format("{0:f3}", i_oValue)

    End Function

End Class
