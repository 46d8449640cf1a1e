' Where the figures come from. No catalogue figures for the RHC units are in the repository, so
' each key group is taken from a sibling table or derived, as stated here:
' - Casing, fans, heat recovery (V_Nenn, V_min, RWZ_Nom, Ausblasdurchmesser, BeaufschlagteFlaeche_Nom,
'   Geraeteabstand_*, Wandabstand_*, dp_FOL_Max_Optionen, Pel_FOL_Nom, ke, Pel_reg, dp_SD_*, Lp_*_Nom,
'   kp_ZUL, kp_FOL, ED_SD_*, G_SD_aussen, G_SD_innen): CFDataRP, table AK, column of the same size
'   (RP-6AK, RP-9AK), which has the same casing, fans and plate heat exchanger.
' - Electrical connection (Anschlussleistung, Stromaufnahme_max, Spannung, Frequenz): the same RP
'   columns, ventilation part only (the heat pump has its own _WP rows there).
' - Wasserinhalt_Register_Heizen (heating coil, reg) and Wasserinhalt_Register_Kuehlen (cooling coil,
'   reg2): the TopVent table with the same coil; CFDataCommon gives RHC the coil drawings of TH/TC:
'   B = TH-6B/TH-9B (HG-6AB, HG-9AB), C = TC-6-C/TC-9-C (HG-6C, HG-9C), D = TC-9-D (HG-9D).
'   Wasserinhalt_Register is the sum of both coils.
' - Supply side and weight (dp_ZUL_Max_Optionen, Pel_ZUL_Nom, G_Gesamt): with heating coil B and
'   cooling coil C the RP-AK figures of the same size (RP-AK carries two coils in the supply air,
'   its refrigerant coil and a water coil). Each coil steps on its own from there, the heating coil
'   from B and the cooling coil from C.
'   Heavier coils lower dp_ZUL_Max_Optionen and add weight by the step between the TopVent tables
'   of the same size: coil B to C 43 Pa and 7 kg at size 6 (TH-6B, TH-6C), 45 Pa and 11 kg at size 9
'   (TH-9B, TH-9C); coil C to D 39 Pa and 11 kg (TC-9-C, TC-9-D). Pel_ZUL_Nom rises by ke times that
'   pressure step, the relation RP-AK against RP-K roughly shows (its water coil costs 15 Pa and 50 W
'   at size 6, 30 Pa and 140 W at size 9).

''' <summary>
''' Technical data for the RHC units (heat recovery, a heating coil and a cooling coil). The unit
''' size, the heat-recovery size and the two coil types pick the column. Each table row is a named
''' quantity with one entry per variant.
''' </summary>
Public Class CFDataRHC
    Inherits CFDataRoofVent
    Implements IData

    Public Sub New(i_nGeraeteGroesse As EGeraeteGroessen, i_nRWZahl As ERueckwaermzahl, _
                   i_nRegisterTyp As ERegisterTyp, i_nRegisterTyp2 As ERegisterTyp)
        ' i_nRegisterTyp is the heating coil and i_nRegisterTyp2 the cooling coil, as in
        ' CFCalculateRHCBase.
        MyBase.New(i_nGeraeteGroesse, i_nRWZahl, i_nRegisterTyp, i_nRegisterTyp2)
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
            nDataIndex = GetIndex(m_eGeraeteGroesse, m_eRWZahl, m_eRegisterTyp, m_eRegisterTyp2)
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
    ''' Column i of every array belongs to the entry with nIndex i in oIndexEntries: 0 = 6BC,
    ''' 1 = 6CC, 2 = 9BC, 3 = 9BD, 4 = 9CC, 5 = 9CD, 6 = 9DC, 7 = 9DD, all with heat recovery RX.
    ''' The heating coil has coefficients in CFRegisterRH and the cooling coil in CFRegisterRC
    ''' under the same size and type.
    ''' </summary>
    Public Shared dicValues As New Dictionary(Of String, Object()) From {
        {"Gtyp", New Object() {"RHC-6BC-RX", "RHC-6CC-RX", "RHC-9BC-RX", "RHC-9BD-RX", "RHC-9CC-RX", "RHC-9CD-RX", "RHC-9DC-RX", "RHC-9DD-RX"}},
        {"V_Nenn", New Object() {5500, 5500, 8000, 8000, 8000, 8000, 8000, 8000}},
        {"V_min", New Object() {3100, 3100, 5000, 5000, 5000, 5000, 5000, 5000}},
        {"RWZ_Nom", New Object() {0.77, 0.77, 0.78, 0.78, 0.78, 0.78, 0.78, 0.78}},
        {"Ausblasdurchmesser", New Object() {0.5, 0.5, 0.628, 0.628, 0.628, 0.628, 0.628, 0.628}},
        {"BeaufschlagteFlaeche_Nom", New Object() {480, 480, 797, 797, 797, 797, 797, 797}},
        {"Geraeteabstand_min", New Object() {11, 11, 13, 13, 13, 13, 13, 13}},
        {"Geraeteabstand_max", New Object() {22, 22, 28, 28, 28, 28, 28, 28}},
        {"Wandabstand_min", New Object() {6, 6, 7, 7, 7, 7, 7, 7}},
        {"Wandabstand_max", New Object() {11, 11, 14, 14, 14, 14, 14, 14}},
        {"Anschlussleistung", New Object() {4.6, 4.6, 8.6, 8.6, 8.6, 8.6, 8.6, 8.6}},
        {"Stromaufnahme_max", New Object() {7.8, 7.8, 14.4, 14.4, 14.4, 14.4, 14.4, 14.4}},
        {"Spannung", New Object() {"3x400", "3x400", "3x400", "3x400", "3x400", "3x400", "3x400", "3x400"}},
        {"Frequenz", New Object() {50, 50, 50, 50, 50, 50, 50, 50}},
        {"G_Gesamt", New Object() {919, 926, 1195, 1206, 1206, 1217, 1217, 1228}},
        {"G_SD_aussen", New Object() {82, 82, 110, 110, 110, 110, 110, 110}},
        {"G_SD_innen", New Object() {53, 53, 80, 80, 80, 80, 80, 80}},
        {"dp_ZUL_Max_Optionen", New Object() {115, 72, 210, 171, 165, 126, 126, 87}},
        {"dp_FOL_Max_Optionen", New Object() {190, 190, 300, 300, 300, 300, 300, 300}},
        {"ke", New Object() {2.2, 2.2, 3.8, 3.8, 3.8, 3.8, 3.8, 3.8}},
        {"dp_SD_AUL", New Object() {10, 10, 10, 10, 10, 10, 10, 10}},
        {"dp_SD_FOL", New Object() {50, 50, 53, 53, 53, 53, 53, 53}},
        {"dp_SD_ZUL", New Object() {22, 22, 26, 26, 26, 26, 26, 26}},
        {"dp_SD_ABL", New Object() {0, 0, 0, 0, 0, 0, 0, 0}},
        {"Pel_ZUL_Nom", New Object() {1098, 1193, 1806, 1954, 1977, 2125, 2125, 2273}},
        {"Pel_FOL_Nom", New Object() {1032, 1032, 1594, 1594, 1594, 1594, 1594, 1594}},
        {"Pel_reg", New Object() {50, 50, 50, 50, 50, 50, 50, 50}},
        {"Lp_AUL_Nom", New Object() {44, 44, 42, 42, 42, 42, 42, 42}},
        {"Lp_FOL_Nom", New Object() {56, 56, 55, 55, 55, 55, 55, 55}},
        {"Lp_ZUL_Nom", New Object() {51, 51, 51, 51, 51, 51, 51, 51}},
        {"Lp_ABL_Nom", New Object() {44, 44, 42, 42, 42, 42, 42, 42}},
        {"kp_ZUL", New Object() {0.0105, 0.0105, 0.0167, 0.0167, 0.0167, 0.0167, 0.0167, 0.0167}},
        {"kp_FOL", New Object() {0.0105, 0.0105, 0.0167, 0.0167, 0.0167, 0.0167, 0.0167, 0.0167}},
        {"ED_SD_AUL", New Object() {3, 3, 3, 3, 3, 3, 3, 3}},
        {"ED_SD_FOL", New Object() {9, 9, 9, 9, 9, 9, 9, 9}},
        {"ED_SD_ZUL", New Object() {15, 15, 15, 15, 15, 15, 15, 15}},
        {"ED_SD_ABL", New Object() {2, 2, 2, 2, 2, 2, 2, 2}},
        {"Wasserinhalt_Register", New Object() {12.5, 15.8, 19.8, 26.6, 24.8, 31.6, 31.6, 38.4}},
        {"Wasserinhalt_Register_Heizen", New Object() {4.6, 7.9, 7.4, 7.4, 12.4, 12.4, 19.2, 19.2}},
        {"Wasserinhalt_Register_Kuehlen", New Object() {7.9, 7.9, 12.4, 19.2, 12.4, 19.2, 12.4, 19.2}}
    }

#Region "Index"

    ''' <summary>
    ''' nIndex must equal the column position in dicValues.
    ''' </summary>
    Private Shared ReadOnly oIndexEntries() As IndexEntry = {
            New IndexEntry(0, EGeraeteGroessen.GROESSE_6, ERueckwaermzahl.GROESSE_RX, ERegisterTyp.TYP_B, ERegisterTyp.TYP_C),
            New IndexEntry(1, EGeraeteGroessen.GROESSE_6, ERueckwaermzahl.GROESSE_RX, ERegisterTyp.TYP_C, ERegisterTyp.TYP_C),
            New IndexEntry(2, EGeraeteGroessen.GROESSE_9, ERueckwaermzahl.GROESSE_RX, ERegisterTyp.TYP_B, ERegisterTyp.TYP_C),
            New IndexEntry(3, EGeraeteGroessen.GROESSE_9, ERueckwaermzahl.GROESSE_RX, ERegisterTyp.TYP_B, ERegisterTyp.TYP_D),
            New IndexEntry(4, EGeraeteGroessen.GROESSE_9, ERueckwaermzahl.GROESSE_RX, ERegisterTyp.TYP_C, ERegisterTyp.TYP_C),
            New IndexEntry(5, EGeraeteGroessen.GROESSE_9, ERueckwaermzahl.GROESSE_RX, ERegisterTyp.TYP_C, ERegisterTyp.TYP_D),
            New IndexEntry(6, EGeraeteGroessen.GROESSE_9, ERueckwaermzahl.GROESSE_RX, ERegisterTyp.TYP_D, ERegisterTyp.TYP_C),
            New IndexEntry(7, EGeraeteGroessen.GROESSE_9, ERueckwaermzahl.GROESSE_RX, ERegisterTyp.TYP_D, ERegisterTyp.TYP_D)
        }
    Private Shared Function GetIndex( _
        ByVal i_eGeraeteGroesse As EGeraeteGroessen, _
        ByVal i_eRWZahl As ERueckwaermzahl, _
        ByVal i_eRegisterTyp As ERegisterTyp, _
        ByVal i_eRegisterTyp2 As ERegisterTyp) As Integer

        ' Size, heat-recovery size and both coil types must all match. No match returns -1,
        ' which the array access in Value reports as Index:'-1'.
        For Each oIndexEntry As IndexEntry In oIndexEntries
            If oIndexEntry.eGeraeteGroesse = i_eGeraeteGroesse And _
                oIndexEntry.eRWZahl = i_eRWZahl And _
                oIndexEntry.eRegisterTyp = i_eRegisterTyp And _
                oIndexEntry.eRegisterTyp2 = i_eRegisterTyp2 Then _
                    Return oIndexEntry.nIndex
        Next oIndexEntry

        Return -1
    End Function

#End Region

End Class
