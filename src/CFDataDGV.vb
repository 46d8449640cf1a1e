Option Explicit On
Option Strict On

' Where the figures come from. No catalogue figure for DGV units is in the repository, so every
' value is either taken from a TopVent table of the same size or derived as said here; none of
' them is catalogue data.
' - Gtyp: the type strings of CFDataCommon and CFResourceTextEntries.
' - Nennluftleistung: Speed2 is V_Nenn of the size-6 and size-9 TopVent tables (CFDataTH: 6000,
'   9000 m³/h); Speed1 is their V_min (3100, 5000), as the TV and TW tables give V_min at Speed1.
' - FaktorZusDruckverlust (m³/h per Pa, V_ext = Nennluftleistung - k * dp_Zul): k = 2 for size 6
'   at Speed2, the figure of the example in CFVolumenstromBase; size 9 scaled with the airflow
'   (3). Speed1 by the fan laws (V ~ n, dp ~ n², so dV/dp goes with 1/n = V_Nenn / V): 3.87
'   and 5.4.
' - MaxGeräteabstand, MinGeräteabstand, MaxWandabstand, MinWandabstand: Speed2 are
'   Geraeteabstand_max/_min and Wandabstand_max/_min of CFDataTH (same size and airflow).
'   Speed1 scaled by V / V_Nenn: with the same outlet the throw, and so the spacing, goes with
'   the airflow, the relation of CFBeaufschlagteFlaecheBase.
' - BeaufschlagteFlaeche_Nom: Speed2 as CFDataTH (537, 946); Speed1 = MaxGeräteabstand², the
'   relation every TopVent table shows (= BeaufschlagteFlaeche_Nom * (V / V_Nenn)²).
' - Ausblasdurchmesser: CFDataTH of the same size (0.5, 0.628 m).
' - Schalldruckpegel: Speed2 is Lp_ZUL_Nom of TH type A (51, 54 dB(A)); Speed1 adds
'   50 * log10(V / V_Nenn) as CFSchalldatenBase does.
' - SchalldruckpegelAussen: NIM. A recirculation unit draws no outdoor air, no table gives a
'   figure, and the technical sheet prints this row without a value.
' - ElektrischeLeistungsaufnahme (kW): Pel_Ventilator * (V / V_Nenn)³ + Pel_Steuerung of TH type A
'   (375 / 763 W, 80 W), the relation of CFElektrischeLeistungBase.
' - Stromaufnahme (A): ElektrischeLeistungsaufnahme / (√3 * 400 V * 0.75); 0.75 is the ratio the
'   TopVent tables show between Anschlussleistung and Stromaufnahme_max (1.5 kW, 2.9 A).
'   Spannung and Spannungsfrequenz as the TopVent tables.
' - Gewicht: G_Gesamt of TH type A of the same size (104, 155 kg); no weight of the gas heat
'   exchanger that replaces the coil is known.
' - Nennwärmebelastung: the suffix of the type (/30, /60 = kW heat load). Nennwärmeleistung =
'   0.92 * Nennwärmebelastung, an assumed net efficiency of a non-condensing unit.
' - Gasverbrauch (m³/h): Nennwärmebelastung / 9.45 kWh/m³, the net calorific value of natural
'   gas G20 (15 °C, 1013 mbar).
' - Kondensatmenge: 0. At that efficiency the flue gas leaves at about 176 °C, far above its dew
'   point of about 54 °C, and the flue lengths below keep it above the dew point.
' - MaxLaengeAbgasleitung, MaxLaengeAbgasleitungIsoliert (m): the length over which the flue gas
'   cools to its dew point outdoors (-12 °C, the panel default): 1.675 kg flue gas per kWh (air
'   ratio 1.3), cp 1.1 kJ/(kg K), pipe of 80 mm (/30) or 100 mm (/60) as the flue drawings AZ-80
'   and AZ-100 in CFDataCommon, heat loss 6 W/(m² K) bare and 1.5 W/(m² K) insulated.

''' <summary>
''' Technical data for DGV units, sizes 6 and 9, heat loads 30 and 60 kW, each at fan speeds 1 and
''' 2. A value is found by its key in dicValues and by its column number from oIndexEntries.
''' </summary>
Public Class CFDataDGV
    Inherits CFDataTopVentGas
    Implements IData


#Region " CONSTANTS "

    Public Const NIM As Double = Double.NaN

#End Region


#Region " MEMBER VARIABLES "

    ''' <summary>
    ''' Each array has one column per IndexEntry, in nIndex order: Speed1 and Speed2 of DGV-6/30,
    ''' DGV-6/60 and DGV-9/60. Whole numbers come back boxed as Integer and decimals as Double.
    ''' </summary>
    Public Shared dicValues As New Dictionary(Of String, Object()) From { _
        {"Gtyp", New Object() {"DGV-6/30", "DGV-6/30", "DGV-6/60", "DGV-6/60", "DGV-9/60", "DGV-9/60"}}, _
        {"Nennluftleistung", New Object() {3100, 6000, 3100, 6000, 5000, 9000}}, _
        {"FaktorZusDruckverlust", New Object() {3.87, 2, 3.87, 2, 5.4, 3}}, _
        {"BeaufschlagteFlaeche_Nom", New Object() {143, 537, 143, 537, 292, 946}}, _
        {"Ausblasdurchmesser", New Object() {0.5, 0.5, 0.5, 0.5, 0.628, 0.628}}, _
        {"Schalldruckpegel", New Object() {36.7, 51, 36.7, 51, 41.2, 54}}, _
        {"SchalldruckpegelAussen", New Object() {NIM, NIM, NIM, NIM, NIM, NIM}}, _
        {"ElektrischeLeistungsaufnahme", New Object() {0.132, 0.455, 0.132, 0.455, 0.211, 0.843}}, _
        {"Stromaufnahme", New Object() {0.25, 0.88, 0.25, 0.88, 0.41, 1.62}}, _
        {"Spannung", New Object() {"3x400", "3x400", "3x400", "3x400", "3x400", "3x400"}}, _
        {"Spannungsfrequenz", New Object() {50, 50, 50, 50, 50, 50}}, _
        {"Gewicht", New Object() {104, 104, 104, 104, 155, 155}}, _
        {"MaxWandabstand", New Object() {5.99, 11.587, 5.99, 11.587, 8.54, 15.3805}}, _
        {"MinWandabstand", New Object() {2.98, 5.76, 2.98, 5.76, 3.97, 7.14}}, _
        {"MaxGeräteabstand", New Object() {11.97, 23.174, 11.97, 23.174, 17.09, 30.761}}, _
        {"MinGeräteabstand", New Object() {5.95, 11.52, 5.95, 11.52, 7.93, 14.28}}, _
        {"MaxLaengeAbgasleitung", New Object() {10.7, 10.7, 17.1, 17.1, 17.1, 17.1}}, _
        {"MaxLaengeAbgasleitungIsoliert", New Object() {42.7, 42.7, 68.3, 68.3, 68.3, 68.3}}, _
        {"Nennwärmebelastung", New Object() {30, 30, 60, 60, 60, 60}}, _
        {"Nennwärmeleistung", New Object() {27.6, 27.6, 55.2, 55.2, 55.2, 55.2}}, _
        {"Gasverbrauch", New Object() {3.17, 3.17, 6.35, 6.35, 6.35, 6.35}}, _
        {"Kondensatmenge", New Object() {0, 0, 0, 0, 0, 0}}}

#End Region

    ''' <summary>
    ''' The register type is the heat load of the type name (TYP_30 = "/30"). Both fan speeds the
    ''' input panel offers have a column; Speed1and2 is split into the two by CFCalculate.
    ''' </summary>
    Private Shared oIndexEntries As IndexEntry() = {New IndexEntry(0, EGeraeteGroessen.GROESSE_6, ERegisterTyp.TYP_30, CCommon.EFanSpeed.Speed1), _
                                                    New IndexEntry(1, EGeraeteGroessen.GROESSE_6, ERegisterTyp.TYP_30, CCommon.EFanSpeed.Speed2), _
                                                    New IndexEntry(2, EGeraeteGroessen.GROESSE_6, ERegisterTyp.TYP_60, CCommon.EFanSpeed.Speed1), _
                                                    New IndexEntry(3, EGeraeteGroessen.GROESSE_6, ERegisterTyp.TYP_60, CCommon.EFanSpeed.Speed2), _
                                                    New IndexEntry(4, EGeraeteGroessen.GROESSE_9, ERegisterTyp.TYP_60, CCommon.EFanSpeed.Speed1), _
                                                    New IndexEntry(5, EGeraeteGroessen.GROESSE_9, ERegisterTyp.TYP_60, CCommon.EFanSpeed.Speed2)}

#Region " CTOR "

    Public Sub New(ByVal i_nGeraeteGroesse As CFDataTopVentGas.EGeraeteGroessen, _
                   ByVal i_nRegisterTyp As CFDataTopVentGas.ERegisterTyp)
        MyBase.New(i_nGeraeteGroesse, i_nRegisterTyp)
    End Sub

#End Region

#Region " PUBLIC PROPERTIES "

    ''' <summary>
    ''' The fan speed. The calculators set it from Drehzahl before the first Value call.
    ''' </summary>
    Public Property Index2() As Integer Implements IData.Index2
        Get
            Return m_eFanSpeed
        End Get
        Set(ByVal Value As Integer)
            m_eFanSpeed = CType(Value, CCommon.EFanSpeed)
        End Set
    End Property

#End Region


#Region " PUBLIC METHODES "

    Public Overridable Overloads Function Value(ByVal i_strValue As String) As Object Implements IData.Value
        Dim nIndex As Integer
        Try
            nIndex = GetIndex(Me.m_eGeraeteGroesse, Me.m_eRegisterTyp, Me.m_eFanSpeed)
            Return CFDataDGV.dicValues(i_strValue)(nIndex)
        Catch ex As Exception
            ' An unknown key, or index -1 from an unmatched lookup, ends here as a plain Exception
            ' that carries the key, the index and the original message.
            Throw New Exception(String.Format("Value('{0}'), Index:'{1}', Exc:{2}", i_strValue, nIndex, ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' CDbl runs outside the handler in Value, so Gtyp or Spannung throws InvalidCastException
    ''' unwrapped.
    ''' </summary>
    Public Function ValueDbl(ByVal i_strValue As String) As Double Implements IData.ValueDbl
        Return CDbl(Value(i_strValue))
    End Function

    Private Shared Function GetIndex(ByVal i_eGeraeteGroesse As CFDataTopVentGas.EGeraeteGroessen, _
                                    ByVal i_eRegisterTyp As CFDataTopVentGas.ERegisterTyp, _
                                    ByVal i_eFanSpeed As CCommon.EFanSpeed) As Integer

        For Each oEntry As IndexEntry In oIndexEntries
            If (oEntry.eGeraeteGroesse = i_eGeraeteGroesse And _
                oEntry.eRegisterTyp = i_eRegisterTyp And _
                oEntry.eFanSpeed = i_eFanSpeed) Then
                Return oEntry.nIndex
            End If
        Next
        ' Returned when no entry matches; indexing with it in Value then throws.
        Return -1

    End Function


#End Region

End Class
