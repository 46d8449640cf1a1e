' Holds coefficient tables for roof-vent register calculations as shared dictionaries of double
' arrays, keyed by coefficient name. A shared constructor fills all three tables once, before any
' instance is created or any shared member is read, so instances built through the pass-through
' constructor see complete data. Every array in every table has exactly 22 entries, so the same
' position can be read from each key and table. IndexEntry bundles such an integer with an
' EGeraeteGroessen, an ERueckwaermzahl and an ERegisterTyp value from CFDataRoofVent.
Imports Milazo.RenteRa.CFDataRoofVent
Public Class CFRegisterBaseRoofVent : Inherits CFRegisterBase
#Region "Privates"
#Region "Voeman PLT Pumpe"
    ''' <summary>
    ''' Temperatur-Pumpenkennfeld Dictionary
    ''' kT Steigung
    ''' kF Y-Achseabschnitt
    ''' kV Gradzahl (hoch2)
    ''' kS Gradzahl (hoch1)
    ''' Medium Druck
    ''' k Temperaturkennlinie für die Berechnung
    ''' </summary>
    Public Shared dicZuluftTemperatur As CDictDblArray
    ''' <summary>
    ''' Dictionary für die Master Slave Pumpe im Kondensatbetrieb
    ''' kTKm Steigung
    ''' kFKm Y-Achseabschnitt
    ''' kVKm Gradzahl (hoch2)
    ''' kSKm Gradzahl (hoch1)
    ''' mediumKm Druck
    ''' kKm Temperaturkennlinie für die Berechnung
    ''' MaxKondensatMenge max. Kondensatmenge
    ''' </summary>
    Public Shared dicKondensatMenge As CDictDblArray
#End Region

#Region "Sonstiges"
    ''' <summary>
    ''' Dictionary zur Wasserkennfeld bei Mittletemperaturspreizung 55/45°C (bei 200 and160 60/40°C)
    ''' kP Druckverlust
    ''' </summary>
    Public Shared dicDruckverlustWasser As CDictDblArray
#End Region

#End Region

#Region "Constructor"
    ''' <summary>
    ''' Konstruktor
    ''' </summary>
    ''' <param name="i_dicResults">Dictionary um Berechnungsergebnisse abzulegen</param>
    ''' <param name="i_oData">Zugriffsobjekt auf Daten</param>
    Public Sub New(ByVal i_dicResults As CDictObject, ByVal i_oData As IData)
        ' Both arguments go unchanged to CFRegisterBase; this class adds no instance fields, so
        ' all per-instance state lives in the base.
        MyBase.New(i_dicResults, i_oData)
    End Sub
#End Region

#Region "Structures"
    ''' <summary>
    ''' As a value type, assigning or passing an entry copies all four fields, and the fields stay
    ''' public and writable after construction.
    ''' </summary>
    Public Structure IndexEntry
        Public nIndex As Integer
        Public eGeraeteGroesse As CFDataRoofVent.EGeraeteGroessen
        Public eRWZahl As CFDataRoofVent.ERueckwaermzahl
        Public eRegisterTyp As CFDataRoofVent.ERegisterTyp

        ''' <summary>
        ''' Sets every field straight from its argument with no checks, so any integer is accepted,
        ''' including negative ones or ones beyond 21.
        ''' </summary>
        Public Sub New(ByVal i_nIndex As Integer, ByVal i_eGeraeteGroesse As CFDataRoofVent.EGeraeteGroessen, ByVal i_eRWZahl As CFDataRoofVent.ERueckwaermzahl, ByVal i_eRegisterTyp As CFDataRoofVent.ERegisterTyp)
            nIndex = i_nIndex
            eGeraeteGroesse = i_eGeraeteGroesse
            eRWZahl = i_eRWZahl
            eRegisterTyp = i_eRegisterTyp
        End Sub
    End Structure
#End Region

    Shared Sub New()
        ' Each table is assembled in a local and only then assigned to its shared field, so a
        ' field never points at a partly filled dictionary.
        Dim dicZuluftTemperatur_ As CDictDblArray
        Dim dicKondensatMenge_ As CDictDblArray
        Dim dicDruckverlustWasser_ As CDictDblArray

        dicZuluftTemperatur_ = New CDictDblArray
        ' At positions where kF is 0 (0-3, 7-9, 13-15, 18-19), kS is negative and all
        ' dicKondensatMenge coefficients except MaxKondensatMenge are 0. At the other positions kS
        ' is positive and kF is non-zero. Example: position 4 gives kT 0.625, kF 0.054, kV 0.375,
        ' kS 0.366666667 and k -5.
        dicZuluftTemperatur_.Add("kT", {0.67, 0.54, 0.26, 0.14, 0.625, 0.358333333, 0.2, 0.52, 0.25, 0.13, 0.616666667, _
                            0.333333333, 0.183333333, 0.68, 0.55, 0.29, 0.641666667, 0.391666667, 0.53, 0.28, 0.625, 0.375})
        dicZuluftTemperatur_.Add("kF", {0, 0, 0, 0, 0.054, 0.051666667, 0.041666667, 0, 0, 0, 0.05, 0.051666667, _
                            0.04, 0, 0, 0, 0.052, 0.054545455, 0, 0, 0.052, 0.052727273})
        dicZuluftTemperatur_.Add("kV", {0.4075, 0.52, 0.7975, 0.92, 0.375, 0.666666667, 0.833333333, 0.53, 0.8125, 0.925, 0.391666667, _
                            0.683333333, 0.841666667, 0.3575, 0.5075, 0.775, 0.366666667, 0.625, 0.52, 0.7875, 0.383333333, 0.583333333})
        dicZuluftTemperatur_.Add("kS", {-0.29333, -0.366666667, -0.453333333, -0.426666667, 0.366666667, 0.55, 0.583333333, -0.366666667, -0.46, -0.42, 0.383333333, _
                            0.566666667, 0.583333333, -0.253333, -0.353333333, -0.446666667, 0.333333333, 0.533333333, _
                            -0.36, -0.453333333, 0.35, 0.533333333})
        ' Unlike the other keys, medium starts as 22 zeros: New Double(21) sets the upper bound to
        ' 21, which gives the same length as the coefficient arrays.
        dicZuluftTemperatur_.Add("medium", New Double(21) {})
        dicZuluftTemperatur_.Add("k", {-1.5, -2, -2, -2, -5, -4.6, -3.8, -2, -2, -2, -4.8, -4.6, -3.8, -1.5, -1.5, -1.8, -4.7, -5.2, _
                            -1.4, -1.8, -4.7, -4.6})
        dicZuluftTemperatur = dicZuluftTemperatur_
        dicKondensatMenge_ = New CDictDblArray
        dicKondensatMenge_.Add("kTKm", {0, 0, 0, 0, 3.508333333, 5.925, 7.075, 0, 0, 0, 3.416666667, _
                            5.733333333, 6.791666667, 0, 0, 0, 2.35, 3.883333333, 0, 0, 2.283333333, 3.75})
        dicKondensatMenge_.Add("kFKm", {0, 0, 0, 0, 1.116, 1.74, 2.078333333, 0, 0, 0, 1.086, _
                            1.689166667, 1.993333333, 0, 0, 0, 0.75, 1.198181818, 0, 0, 0.73, 1.154545455})
        dicKondensatMenge_.Add("kVKm", {0, 0, 0, 0, -2.533333333, -3.958333333, -4.466666667, 0, 0, 0, -2.466666667, _
                             -3.816666667, -4.266666667, 0, 0, 0, -1.458333333, -2.625, 0, 0, -1.641666667, -2.233333333})
        dicKondensatMenge_.Add("kSKm", {0, 0, 0, 0, -2.4, -3.25, -3.15, 0, 0, 0, -2.416666667, _
                              -3.1, -2.966666667, 0, 0, 0, -1.6, -2.166666667, 0, 0, -1.633333333, -2.066666667})
        ' As with medium, mediumKm is a zero-filled array of 22 entries.
        dicKondensatMenge_.Add("mediumKm", New Double(21) {})
        dicKondensatMenge_.Add("kKm", {0, 0, 0, 0, -116.5, -191, -225, 0, 0, 0, -112, -180, _
                           -216, 0, 0, 0, -80, -126, 0, 0, -76, -125})
        ' The first 13 positions hold 150 and the last 9 hold 90.
        dicKondensatMenge_.Add("MaxKondensatMenge", {150, 150, 150, 150, 150, 150, 150, _
                          150, 150, 150, 150, 150, _
                          150, 90, 90, 90, 90, 90, 90, 90, 90, 90})

        dicKondensatMenge = dicKondensatMenge_
        dicDruckverlustWasser_ = New CDictDblArray
        ' There is one kP value per position, all between 0.00000037 and 0.0000038, in the same
        ' 22-position layout as the other tables.
        dicDruckverlustWasser_.Add("kP", {0.0000011, 0.0000011, 0.00000058, 0.00000037, 0.0000014, 0.00000071, _
                                    0.00000044, 0.0000011, 0.00000059, 0.00000037, 0.0000013, 0.00000067, _
                                    0.00000044, 0.0000032, 0.0000032, 0.0000014, 0.0000037, 0.0000016, _
                                    0.0000032, 0.0000014, 0.0000038, 0.0000017})
        dicDruckverlustWasser = dicDruckverlustWasser_
    End Sub
End Class
