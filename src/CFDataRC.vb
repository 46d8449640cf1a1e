' Where the figures come from. No catalogue figures for the RC units are in the repository, so each
' key group is taken from a sibling table or derived, as stated here:
' - Casing, fans, heat recovery (V_Nenn, V_min, RWZ_Nom, Ausblasdurchmesser, BeaufschlagteFlaeche_Nom,
'   Geraeteabstand_*, Wandabstand_*, dp_FOL_Max_Optionen, Pel_FOL_Nom, ke, Pel_reg, dp_SD_*, Lp_*_Nom,
'   kp_ZUL, kp_FOL, ED_SD_*, G_SD_aussen, G_SD_innen): CFDataRP, table K_M, column of the same size
'   (RP-6-K, RP-9-K), which has the same casing, fans and plate heat exchanger.
' - Electrical connection (Anschlussleistung, Stromaufnahme_max, Spannung, Frequenz): the same RP
'   columns, ventilation part only (the heat pump has its own _WP rows there).
' - Wasserinhalt_Register: the TopVent table with the same coil; CFDataCommon gives RC the coil
'   drawings of TC: RC-6-C = TC-6-C (HG-6C), RC-9-C = TC-9-C (HG-9C), RC-9-D = TC-9-D (HG-9D).
' - Supply side and weight (dp_ZUL_Max_Optionen, Pel_ZUL_Nom, G_Gesamt): as CFDataRH with the same
'   coil (RC-6-C = RH-6C, RC-9-C = RH-9C, RC-9-D = RH-9D): the RP-K figures of the same size stand
'   for a coil B (RP-K carries one coil, its refrigerant coil, in the supply air).
'   Heavier coils lower dp_ZUL_Max_Optionen and add weight by the step between the TopVent tables
'   of the same size: coil B to C 43 Pa and 7 kg at size 6 (TH-6B, TH-6C), 45 Pa and 11 kg at size 9
'   (TH-9B, TH-9C); coil C to D 39 Pa and 11 kg (TC-9-C, TC-9-D). Pel_ZUL_Nom rises by ke times that
'   pressure step, the relation RP-AK against RP-K roughly shows (its water coil costs 15 Pa and 50 W
'   at size 6, 30 Pa and 140 W at size 9).

''' <summary>
''' Technical data for the RC units (heat recovery and one coil for heating and cooling). The unit
''' size, the heat-recovery size and the coil type pick the column. Each table row is a named
''' quantity with one entry per variant.
''' </summary>
Public Class CFDataRC
    Inherits CFDataRoofVent
    Implements IData

    Public Sub New(i_nGeraeteGroesse As EGeraeteGroessen, i_nRWZahl As ERueckwaermzahl, i_nRegisterTyp As ERegisterTyp)
        ' This base constructor sets the second register type to TYP_A. GetIndex does not compare
        ' it.
        MyBase.New(i_nGeraeteGroesse, i_nRWZahl, i_nRegisterTyp)
    End Sub

    ''' <summary>
    ''' Always -1, and writes are ignored, since this table has a single column index.
    ''' </summary>
    Public Property Index2 As Integer Implements IData.Index2
        Get
            Return -1
        End Get
        Set(ByVal value As Integer)
        End Set
    End Property

    ''' <summary>
    ''' Returns the boxed entry as stored: Integer for whole numbers, Double for decimals, String
    ''' for Gtyp and Spannung. An unknown name or an unmatched column comes out as a plain
    ''' Exception carrying the name, the index and the cause's message.
    ''' </summary>
    Public Function Value(ByVal i_strValue As String) As Object Implements IData.Value
        Dim nDataIndex As Integer
        Try
            nDataIndex = GetIndex(m_eGeraeteGroesse, m_eRWZahl, m_eRegisterTyp)
            Return (dicValues(i_strValue)(nDataIndex))

        Catch exc As Exception
            Throw New Exception(String.Format("Value('{0}'), Index:'{1}', Exc:{2}", i_strValue, nDataIndex, exc.Message))
        End Try
    End Function

    ''' <summary>
    ''' Only usable for numeric entries. CDbl on Gtyp or Spannung raises InvalidCastException,
    ''' unwrapped because this method has no Catch.
    ''' </summary>
    Public Function ValueDbl(ByVal i_strValue As String) As Double Implements IData.ValueDbl
        Return CDbl(Value(i_strValue))
    End Function

    ''' <summary>
    ''' Column i of every array belongs to the entry with nIndex i in oIndexEntries: 0 = 6C,
    ''' 1 = 9C, 2 = 9D, all with heat recovery RX. CFRegisterRH and CFRegisterRC both have
    ''' coefficients for these combinations, so data and coil lookups select the same unit.
    ''' </summary>
    Public Shared dicValues As New Dictionary(Of String, Object()) From {
        {"Gtyp", New Object() {"RC-6-C-RX", "RC-9-C-RX", "RC-9-D-RX"}},
        {"V_Nenn", New Object() {5500, 8000, 8000}},
        {"V_min", New Object() {3100, 5000, 5000}},
        {"RWZ_Nom", New Object() {0.77, 0.78, 0.78}},
        {"Ausblasdurchmesser", New Object() {0.5, 0.628, 0.628}},
        {"BeaufschlagteFlaeche_Nom", New Object() {480, 797, 797}},
        {"Geraeteabstand_min", New Object() {11, 13, 13}},
        {"Geraeteabstand_max", New Object() {22, 28, 28}},
        {"Wandabstand_min", New Object() {6, 7, 7}},
        {"Wandabstand_max", New Object() {11, 14, 14}},
        {"Anschlussleistung", New Object() {4.6, 8.6, 8.6}},
        {"Stromaufnahme_max", New Object() {7.8, 14.4, 14.4}},
        {"Spannung", New Object() {"3x400", "3x400", "3x400"}},
        {"Frequenz", New Object() {50, 50, 50}},
        {"G_Gesamt", New Object() {896, 1162, 1173}},
        {"G_SD_aussen", New Object() {82, 110, 110}},
        {"G_SD_innen", New Object() {53, 80, 80}},
        {"dp_ZUL_Max_Optionen", New Object() {87, 195, 156}},
        {"dp_FOL_Max_Optionen", New Object() {190, 300, 300}},
        {"ke", New Object() {2.2, 3.8, 3.8}},
        {"dp_SD_AUL", New Object() {10, 10, 10}},
        {"dp_SD_FOL", New Object() {50, 53, 53}},
        {"dp_SD_ZUL", New Object() {22, 26, 26}},
        {"dp_SD_ABL", New Object() {0, 0, 0}},
        {"Pel_ZUL_Nom", New Object() {1143, 1837, 1985}},
        {"Pel_FOL_Nom", New Object() {1032, 1594, 1594}},
        {"Pel_reg", New Object() {50, 50, 50}},
        {"Lp_AUL_Nom", New Object() {44, 42, 42}},
        {"Lp_FOL_Nom", New Object() {56, 55, 55}},
        {"Lp_ZUL_Nom", New Object() {51, 51, 51}},
        {"Lp_ABL_Nom", New Object() {44, 42, 42}},
        {"kp_ZUL", New Object() {0.0105, 0.0167, 0.0167}},
        {"kp_FOL", New Object() {0.0105, 0.0167, 0.0167}},
        {"ED_SD_AUL", New Object() {3, 3, 3}},
        {"ED_SD_FOL", New Object() {9, 9, 9}},
        {"ED_SD_ZUL", New Object() {15, 15, 15}},
        {"ED_SD_ABL", New Object() {2, 2, 2}},
        {"Wasserinhalt_Register", New Object() {7.9, 12.4, 19.2}}
    }

#Region "Index"

    ''' <summary>
    ''' nIndex must equal the column position in dicValues.
    ''' </summary>
    Private Shared ReadOnly oIndexEntries() As IndexEntry = {
            New IndexEntry(0, EGeraeteGroessen.GROESSE_6, ERueckwaermzahl.GROESSE_RX, ERegisterTyp.TYP_C),
            New IndexEntry(1, EGeraeteGroessen.GROESSE_9, ERueckwaermzahl.GROESSE_RX, ERegisterTyp.TYP_C),
            New IndexEntry(2, EGeraeteGroessen.GROESSE_9, ERueckwaermzahl.GROESSE_RX, ERegisterTyp.TYP_D)
        }
    Private Shared Function GetIndex( _
        ByVal i_eGeraeteGroesse As EGeraeteGroessen, _
        ByVal i_eRWZahl As ERueckwaermzahl, _
        ByVal i_eRegisterTyp As ERegisterTyp) As Integer

        ' Size, heat-recovery size and coil type must all match. No match returns -1, which the
        ' array access in Value reports as Index:'-1'.
        For Each oIndexEntry As IndexEntry In oIndexEntries
            If oIndexEntry.eGeraeteGroesse = i_eGeraeteGroesse And _
                oIndexEntry.eRWZahl = i_eRWZahl And _
                oIndexEntry.eRegisterTyp = i_eRegisterTyp Then _
                    Return oIndexEntry.nIndex
        Next oIndexEntry

        Return -1
    End Function

#End Region

End Class
