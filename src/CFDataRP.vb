''' <summary>
''' Supplies fixed catalogue data for three families of roof units. A value is looked up by name in
''' one of three static tables, chosen by the instance's RP type. The constructor stores that type
''' and passes size and register types to the base class, whose protected fields later pick a
''' column. Each ValueXxx method asks its GetIndexXxx function for the position of the entry in its
''' IndexEntry array that matches all four settings, then reads that position from the named row.
''' Value dispatches on the type and ValueDbl converts its result, so a caller supplies only a key
''' name; an unmatched combination, unknown key or unknown type ends in an exception naming the key.
''' </summary>
Public Class CFDataRP
    Inherits CFDataRoofVent
    Implements IData

    ''' <summary>
    ''' Marker holding Double.NaN; every =, &lt; or &gt; comparison with NaN is False, including NaN
    ''' = NIM, so Double.IsNaN is the way to test for it.
    ''' </summary>
    Public Const NIM As Double = Double.NaN
    ''' <summary>
    ''' Zero marker; unlike NIM it compares equal to any ordinary 0.0 result, so it cannot be told
    ''' apart from a genuine zero.
    ''' </summary>
    Public Const FEHLT As Double = 0

    Public Sub New(i_eRPType As ERPTyp, i_nGeraeteGroesse As EGeraeteGroessen, _
                   i_nRegisterTyp As ERegisterTyp, i_nELRegisterTyp As EELRegisterTyp, _
                   i_nRegisterTypKuehlen As ERegisterTypKuehlen)
        ' This base constructor fixes the heat-recovery setting to GROESSE_RX and the second
        ' register type to TYP_A. Only size, register type, electric register type and cooling
        ' register type later take part in the table lookup.
        MyBase.New(i_nGeraeteGroesse, i_nRegisterTyp, i_nELRegisterTyp, i_nRegisterTypKuehlen)
        m_eRPType = i_eRPType
    End Sub
    ''' <summary>
    ''' Set only in the constructor, so an instance reads from the same table for its whole life.
    ''' </summary>
    Private m_eRPType As ERPTyp
    Public ReadOnly Property RPType As ERPTyp
        Get
            Return m_eRPType
        End Get
    End Property

    ''' <summary>
    ''' The getter returns -1 whatever was assigned, because the setter discards its value.
    ''' </summary>
    Public Property Index2 As Integer Implements IData.Index2
        Get
            Return -1
        End Get
        Set(ByVal value As Integer)
        End Set
    End Property

    ''' <summary>
    ''' Picks ValueK_M, ValueR_SK or ValueAK from the RP type and returns the boxed table entry
    ''' unchanged. Numeric rows therefore come back as Integer or Double depending on how the
    ''' literal was written: 5500 is Integer, 0.5 is Double.
    ''' </summary>
    Public Function Value(ByVal i_strValue As String) As Object Implements IData.Value
        Try
            Select Case m_eRPType
                Case ERPTyp.RP_K_M : Return (ValueK_M(i_strValue))
                Case ERPTyp.RP_R_SK : Return (ValueR_SK(i_strValue))
                Case ERPTyp.RP_AK : Return (ValueAK(i_strValue))
                Case Else
                    ' Thrown inside the Try, so the Catch below wraps it once more, like any other
                    ' failure.
                    Throw New Exception(String.Format("Value('{0}'), unknown RP type", i_strValue))
            End Select

        Catch exc As Exception
            ' Every failure gets this prefix on top of the inner message. A failed ValueK_M lookup
            ' of V_Nenn thus reads Value('V_Nenn'), Exc:Value('V_Nenn'), Index:'-1', Exc: followed
            ' by the original message.
            Throw New Exception(String.Format("Value('{0}'), Exc:{1}", i_strValue, exc.Message))
        End Try
    End Function

    ''' <summary>
    ''' CDbl sits outside the Try of Value, so conversion errors are not wrapped. Numeric rows
    ''' convert from Integer or Double, whereas text rows such as Gtyp or Spannung ("3x400") raise
    ''' InvalidCastException.
    ''' </summary>
    Public Function ValueDbl(ByVal i_strValue As String) As Double Implements IData.ValueDbl
        Return CDbl(Value(i_strValue))
    End Function

    ''' <summary>
    ''' Public Shared, so one table serves all instances. Every row holds one entry per column, and
    ''' column i belongs to the oIndexEntriesK_M entry whose nIndex is i: column 0 is size 6 type K,
    ''' column 1 size 9 type K, column 2 size 9 type M. Keys are matched case-sensitively by the
    ''' default string comparer. Example: size 9 with cooling TYP_M maps to column 2, so Anzahl_WP
    ''' gives 2 and G_WP gives 480.
    ''' </summary>
    Public Shared dicValuesK_M As New Dictionary(Of String, Object()) From {
        {"Gtyp", New Object() {"RP-6-K", "RP-9-K", "RP-9-M"}},
        {"V_Nenn", New Object() {5500, 8000, 8000}},
        {"Ausblasdurchmesser", New Object() {0.5, 0.628, 0.628}},
        {"V_min", New Object() {3100, 5000, 5000}},
        {"RWZ_Nom", New Object() {0.77, 0.78, 0.78}},
        {"Anzahl_WP", New Object() {1, 1, 2}},
        {"Text_Anzahl_WP", New Object() {"", "", "2 x "}},
        {"Pel_Nom_ges", New Object() {2.13, 3.31, 3.42}},
        {"Pel_ZUL_Nom", New Object() {1048, 1666, 1776}},
        {"dp_SD_AUL", New Object() {10, 10, 10}},
        {"dp_SD_ZUL", New Object() {22, 26, 26}},
        {"dp_ZUL_Max_Optionen", New Object() {130, 240, 200}},
        {"Pel_FOL_Nom", New Object() {1032, 1594, 1594}},
        {"dp_SD_ABL", New Object() {0, 0, 0}},
        {"dp_SD_FOL", New Object() {50, 53, 53}},
        {"dp_FOL_Max_Optionen", New Object() {190, 300, 300}},
        {"ke", New Object() {2.2, 3.8, 3.8}},
        {"Pel_reg", New Object() {50, 50, 50}},
        {"BeaufschlagteFlaeche_Nom", New Object() {480, 797, 797}},
        {"Lp_AUL_Nom", New Object() {44, 42, 42}},
        {"ED_SD_AUL", New Object() {3, 3, 3}},
        {"Lp_ABL_Nom", New Object() {44, 42, 42}},
        {"ED_SD_ABL", New Object() {2, 2, 2}},
        {"Lp_ZUL_Nom", New Object() {51, 51, 51}},
        {"ED_SD_ZUL", New Object() {15, 15, 15}},
        {"Lp_FOL_Nom", New Object() {56, 55, 55}},
        {"ED_SD_FOL", New Object() {9, 9, 9}},
        {"kp_ZUL", New Object() {0.0105, 0.0167, 0.0167}},
        {"kp_FOL", New Object() {0.0105, 0.0167, 0.0167}},
        {"Schalldruckpegel_WP", New Object() {58, 58, 61}},
        {"Anschlussleistung", New Object() {4.6, 8.6, 8.6}},
        {"Stromaufnahme_max", New Object() {7.8, 14.4, 14.4}},
        {"Anschlussleistung_WP", New Object() {13.5, 13.5, 13.5}},
        {"Stromaufnahme_max_WP", New Object() {21.6, 21.6, 21.6}},
        {"Anlaufstrom_WP", New Object() {74, 74, 74}},
        {"Spannung", New Object() {"3x400", "3x400", "3x400"}},
        {"Frequenz", New Object() {50, 50, 50}},
        {"G_Gesamt", New Object() {889, 1151, 1174}},
        {"G_SD_aussen", New Object() {82, 110, 110}},
        {"G_SD_innen", New Object() {53, 80, 80}},
        {"G_WP", New Object() {240, 240, 480}},
        {"G_Kaeltemittel", New Object() {8.4, 8.4, 16.8}},
        {"kT", New Object() {-2.0, -1.5, -4.3}},
        {"AT", New Object() {0.064286, 0.061429, 0.084286}},
        {"BT", New Object() {0.6, 0.583333, 0.55}},
        {"kx", New Object() {-8.8, -8.6, -6.8}},
        {"Ax", New Object() {0.139605, 0.136811, 0.116884}},
        {"Bx", New Object() {0.404057, 0.397717, 0.355983}},
        {"Registerinhalt_Verdampfer", New Object() {4.9, 7.3, 12.7}},
        {"Wandabstand_max", New Object() {11, 14, 14}},
        {"Wandabstand_min", New Object() {6, 7, 7}},
        {"Geraeteabstand_max", New Object() {22, 28, 28}},
        {"Geraeteabstand_min", New Object() {11, 13, 13}}
    }
    ''' <summary>
    ''' Same column rules, with three columns indexed by oIndexEntriesR_SK. Only this table has the
    ''' dp_Elektroregister, Anschlussleistung_Elektroregister and Stromaufnahme_max_Elektroregister
    ''' rows, so asking another RP type for those keys throws KeyNotFoundException. Example: size 9
    ''' with electric register TYP_R maps to column 1, so Gtyp gives RP-9RK and dp_Elektroregister
    ''' gives 10.
    ''' </summary>
    Public Shared dicValuesR_SK As New Dictionary(Of String, Object()) From {
        {"Gtyp", New Object() {"RP-6SK", "RP-9RK", "RP-9SK"}},
        {"V_Nenn", New Object() {5500, 8000, 8000}},
        {"Ausblasdurchmesser", New Object() {0.5, 0.628, 0.628}},
        {"V_min", New Object() {3100, 5000, 5000}},
        {"RWZ_Nom", New Object() {0.77, 0.78, 0.78}},
        {"Anzahl_WP", New Object() {1, 1, 1}},
        {"Text_Anzahl_WP", New Object() {"", "", ""}},
        {"Pel_Nom_ges", New Object() {2.14, 3.34, 3.38}},
        {"Pel_ZUL_Nom", New Object() {1058, 1696, 1736}},
        {"dp_SD_AUL", New Object() {10, 10, 10}},
        {"dp_SD_ZUL", New Object() {22, 26, 26}},
        {"dp_Elektroregister", New Object() {5, 10, 20}},
        {"dp_ZUL_Max_Optionen", New Object() {125, 230, 180}},
        {"Pel_FOL_Nom", New Object() {1032, 1594, 1594}},
        {"dp_SD_ABL", New Object() {0, 0, 0}},
        {"dp_SD_FOL", New Object() {50, 53, 53}},
        {"dp_FOL_Max_Optionen", New Object() {190, 300, 300}},
        {"ke", New Object() {2.2, 3.8, 3.8}},
        {"Pel_reg", New Object() {50, 50, 50}},
        {"BeaufschlagteFlaeche_Nom", New Object() {480, 797, 797}},
        {"Lp_AUL_Nom", New Object() {44, 42, 42}},
        {"ED_SD_AUL", New Object() {3, 3, 3}},
        {"Lp_ABL_Nom", New Object() {44, 42, 42}},
        {"ED_SD_ABL", New Object() {2, 2, 2}},
        {"Lp_ZUL_Nom", New Object() {51, 51, 51}},
        {"ED_SD_ZUL", New Object() {15, 15, 15}},
        {"Lp_FOL_Nom", New Object() {56, 55, 55}},
        {"ED_SD_FOL", New Object() {9, 9, 9}},
        {"kp_ZUL", New Object() {0.0105, 0.0167, 0.0167}},
        {"kp_FOL", New Object() {0.0105, 0.0167, 0.0167}},
        {"Schalldruckpegel_WP", New Object() {58, 58, 58}},
        {"Anschlussleistung", New Object() {4.6, 8.6, 8.6}},
        {"Stromaufnahme_max", New Object() {7.8, 14.4, 14.4}},
        {"Anschlussleistung_Elektroregister", New Object() {14, 14, 28}},
        {"Stromaufnahme_max_Elektroregister", New Object() {20, 20, 40}},
        {"Anschlussleistung_WP", New Object() {13.5, 13.5, 13.5}},
        {"Stromaufnahme_max_WP", New Object() {21.6, 21.6, 21.6}},
        {"Anlaufstrom_WP", New Object() {74, 74, 74}},
        {"Spannung", New Object() {"3x400", "3x400", "3x400"}},
        {"Frequenz", New Object() {50, 50, 50}},
        {"G_Gesamt", New Object() {938, 1212, 1220}},
        {"G_SD_aussen", New Object() {82, 110, 110}},
        {"G_SD_innen", New Object() {53, 80, 80}},
        {"G_WP", New Object() {240, 240, 240}},
        {"G_Kaeltemittel", New Object() {8.4, 8.4, 8.4}},
        {"kT", New Object() {-2.0, -1.5, -1.5}},
        {"AT", New Object() {0.064286, 0.061429, 0.061429}},
        {"BT", New Object() {0.6, 0.583333, 0.583333}},
        {"kx", New Object() {-8.8, -8.6, -8.6}},
        {"Ax", New Object() {0.139605, 0.136811, 0.136811}},
        {"Bx", New Object() {0.404057, 0.397717, 0.397717}},
        {"Registerinhalt_Verdampfer", New Object() {4.9, 7.3, 7.3}},
        {"Wandabstand_max", New Object() {11, 14, 14}},
        {"Wandabstand_min", New Object() {6, 7, 7}},
        {"Geraeteabstand_max", New Object() {22, 28, 28}},
        {"Geraeteabstand_min", New Object() {11, 13, 13}}
    }
    ''' <summary>
    ''' Only two columns, for size 6 and size 9 with register TYP_A. Only this table has
    ''' Wasserinhalt_Register_Heizen and dp_Register_Heizen. Example: size 6 maps to column 0,
    ''' giving Gtyp RP-6AK and Wasserinhalt_Register_Heizen 3.1.
    ''' </summary>
    Public Shared dicValuesAK As New Dictionary(Of String, Object()) From {
        {"Gtyp", New Object() {"RP-6AK", "RP-9AK"}},
        {"V_Nenn", New Object() {5500, 8000}},
        {"Ausblasdurchmesser", New Object() {0.5, 0.628}},
        {"V_min", New Object() {3100, 5000}},
        {"RWZ_Nom", New Object() {0.77, 0.78}},
        {"Anzahl_WP", New Object() {1, 1}},
        {"Text_Anzahl_WP", New Object() {"", ""}},
        {"Pel_Nom_ges", New Object() {2.18, 3.45}},
        {"Pel_ZUL_Nom", New Object() {1098, 1806}},
        {"dp_SD_AUL", New Object() {10, 10}},
        {"dp_SD_ZUL", New Object() {22, 26}},
        {"dp_ZUL_Max_Optionen", New Object() {115, 210}},
        {"Pel_FOL_Nom", New Object() {1032, 1594}},
        {"dp_SD_ABL", New Object() {0, 0}},
        {"dp_SD_FOL", New Object() {50, 53}},
        {"dp_FOL_Max_Optionen", New Object() {190, 300}},
        {"ke", New Object() {2.2, 3.8}},
        {"Pel_reg", New Object() {50, 50}},
        {"BeaufschlagteFlaeche_Nom", New Object() {480, 797}},
        {"Lp_AUL_Nom", New Object() {44, 42}},
        {"ED_SD_AUL", New Object() {3, 3}},
        {"Lp_ABL_Nom", New Object() {44, 42}},
        {"ED_SD_ABL", New Object() {2, 2}},
        {"Lp_ZUL_Nom", New Object() {51, 51}},
        {"ED_SD_ZUL", New Object() {15, 15}},
        {"Lp_FOL_Nom", New Object() {56, 55}},
        {"ED_SD_FOL", New Object() {9, 9}},
        {"kp_ZUL", New Object() {0.0105, 0.0167}},
        {"kp_FOL", New Object() {0.0105, 0.0167}},
        {"Schalldruckpegel_WP", New Object() {58, 58}},
        {"Anschlussleistung", New Object() {4.6, 8.6}},
        {"Stromaufnahme_max", New Object() {7.8, 14.4}},
        {"Anschlussleistung_WP", New Object() {13.5, 13.5}},
        {"Stromaufnahme_max_WP", New Object() {21.6, 21.6}},
        {"Anlaufstrom_WP", New Object() {74, 74}},
        {"Spannung", New Object() {"3x400", "3x400"}},
        {"Frequenz", New Object() {50, 50}},
        {"G_Gesamt", New Object() {919, 1195}},
        {"G_SD_aussen", New Object() {82, 110}},
        {"G_SD_innen", New Object() {53, 80}},
        {"Wasserinhalt_Register_Heizen", New Object() {3.1, 4.7}},
        {"dp_Register_Heizen", New Object() {25, 27}},
        {"G_WP", New Object() {240, 240}},
        {"G_Kaeltemittel", New Object() {8.4, 8.4}},
        {"kT", New Object() {-2.0, -1.5}},
        {"AT", New Object() {0.064286, 0.061429}},
        {"BT", New Object() {0.6, 0.583333}},
        {"kx", New Object() {-8.8, -8.6}},
        {"Ax", New Object() {0.139605, 0.136811}},
        {"Bx", New Object() {0.404057, 0.397717}},
        {"Registerinhalt_Verdampfer", New Object() {4.9, 7.3}},
        {"Wandabstand_max", New Object() {11, 14}},
        {"Wandabstand_min", New Object() {6, 7}},
        {"Geraeteabstand_max", New Object() {22, 28}},
        {"Geraeteabstand_min", New Object() {11, 13}}
    }

#Region "Apl_RP_K_M"

    Public Function ValueK_M(ByVal i_strValue As String) As Object
        ' Declared outside the Try so the Catch can report it. If the dictionary lookup fails it
        ' already holds the found column.
        Dim nDataIndex As Integer
        Try
            ' When no entry matches, this is -1 and the array access below throws
            ' IndexOutOfRangeException, reported as Index:'-1'.
            nDataIndex = GetIndexK_M(m_eGeraeteGroesse, m_eRegisterTyp, m_eELRegisterTyp, m_eRegisterTypKuehlen)
            ' The key lookup runs first, so a missing key throws KeyNotFoundException before the
            ' column is used.
            Return (dicValuesK_M(i_strValue)(nDataIndex))

        Catch exc As Exception
            Throw New Exception(String.Format("Value('{0}'), Index:'{1}', Exc:{2}", i_strValue, nDataIndex, exc.Message))
        End Try
    End Function
    ''' <summary>
    ''' Each nIndex must equal a column position in dicValuesK_M, so adding a unit means adding an
    ''' entry here and a column to every row. Every entry has register type and electric register
    ''' type NONE, so an instance built with other values there finds no column.
    ''' </summary>
    Private Shared ReadOnly oIndexEntriesK_M() As IndexEntry = {
            New IndexEntry _
                (0, EGeraeteGroessen.GROESSE_6, CFDataRoofVent.ERegisterTyp.NONE, CFDataRoofVent.EELRegisterTyp.NONE, ERegisterTypKuehlen.TYP_K),
            New IndexEntry _
                (1, EGeraeteGroessen.GROESSE_9, CFDataRoofVent.ERegisterTyp.NONE, CFDataRoofVent.EELRegisterTyp.NONE, ERegisterTypKuehlen.TYP_K),
            New IndexEntry _
                (2, EGeraeteGroessen.GROESSE_9, CFDataRoofVent.ERegisterTyp.NONE, CFDataRoofVent.EELRegisterTyp.NONE, ERegisterTypKuehlen.TYP_M)
        }
    ''' <summary>
    ''' Linear scan that returns the first entry whose size, register type, electric register type
    ''' and cooling register type all equal the arguments; eRWZahl and eRegisterTyp2 are not
    ''' compared. And evaluates all four comparisons, which has no side effects here.
    ''' </summary>
    Private Shared Function GetIndexK_M( _
        ByVal i_eGeraeteGroesse As EGeraeteGroessen, _
        ByVal i_eRegisterTyp As ERegisterTyp, _
        ByVal i_eELRegisterTyp As EELRegisterTyp, _
        ByVal i_eRegisterTypKuehlen As ERegisterTypKuehlen) As Integer

        For Each oIndexEntry As IndexEntry In oIndexEntriesK_M
            If oIndexEntry.eGeraeteGroesse = i_eGeraeteGroesse And _
                oIndexEntry.eRegisterTyp = i_eRegisterTyp And _
                oIndexEntry.eELRegisterTyp = i_eELRegisterTyp And _
                oIndexEntry.eRegisterTypKuehlen = i_eRegisterTypKuehlen Then _
                    Return oIndexEntry.nIndex
        Next oIndexEntry

        ' -1 signals no match; the caller does not test it and relies on the array access failing.
        Return -1
    End Function

#End Region

#Region "Apl_RP_R_SK"

    ''' <summary>
    ''' Same steps as ValueK_M, but against dicValuesR_SK and oIndexEntriesR_SK.
    ''' </summary>
    Public Function ValueR_SK(ByVal i_strValue As String) As Object
        Dim nDataIndex As Integer
        Try
            nDataIndex = GetIndexR_SK(m_eGeraeteGroesse, m_eRegisterTyp, m_eELRegisterTyp, m_eRegisterTypKuehlen)
            Return (dicValuesR_SK(i_strValue)(nDataIndex))

        Catch exc As Exception
            Throw New Exception(String.Format("Value('{0}'), Index:'{1}', Exc:{2}", i_strValue, nDataIndex, exc.Message))
        End Try
    End Function
    ''' <summary>
    ''' Here the electric register type separates the two size-9 columns (TYP_R at 1, TYP_S at 2).
    ''' Register type is NONE and cooling TYP_K in every entry.
    ''' </summary>
    Private Shared ReadOnly oIndexEntriesR_SK() As IndexEntry = {
            New IndexEntry _
                (0, EGeraeteGroessen.GROESSE_6, CFDataRoofVent.ERegisterTyp.NONE, CFDataRoofVent.EELRegisterTyp.TYP_S, ERegisterTypKuehlen.TYP_K),
            New IndexEntry _
                (1, EGeraeteGroessen.GROESSE_9, CFDataRoofVent.ERegisterTyp.NONE, CFDataRoofVent.EELRegisterTyp.TYP_R, ERegisterTypKuehlen.TYP_K),
            New IndexEntry _
                (2, EGeraeteGroessen.GROESSE_9, CFDataRoofVent.ERegisterTyp.NONE, CFDataRoofVent.EELRegisterTyp.TYP_S, ERegisterTypKuehlen.TYP_K)
        }
    ''' <summary>
    ''' Same matching rule as GetIndexK_M, over oIndexEntriesR_SK.
    ''' </summary>
    Private Shared Function GetIndexR_SK( _
        ByVal i_eGeraeteGroesse As EGeraeteGroessen, _
        ByVal i_eRegisterTyp As ERegisterTyp, _
        ByVal i_eELRegisterTyp As EELRegisterTyp, _
        ByVal i_eRegisterTypKuehlen As ERegisterTypKuehlen) As Integer

        For Each oIndexEntry As IndexEntry In oIndexEntriesR_SK
            If oIndexEntry.eGeraeteGroesse = i_eGeraeteGroesse And _
                oIndexEntry.eRegisterTyp = i_eRegisterTyp And _
                oIndexEntry.eELRegisterTyp = i_eELRegisterTyp And _
                oIndexEntry.eRegisterTypKuehlen = i_eRegisterTypKuehlen Then _
                    Return oIndexEntry.nIndex
        Next oIndexEntry

        Return -1
    End Function

#End Region

#Region "Apl_RP_AK"

    ''' <summary>
    ''' Same steps against dicValuesAK. Its arrays have only two entries, and GetIndexAK returns
    ''' only 0, 1 or -1.
    ''' </summary>
    Public Function ValueAK(ByVal i_strValue As String) As Object
        Dim nDataIndex As Integer
        Try
            nDataIndex = GetIndexAK(m_eGeraeteGroesse, m_eRegisterTyp, m_eELRegisterTyp, m_eRegisterTypKuehlen)
            Return (dicValuesAK(i_strValue)(nDataIndex))

        Catch exc As Exception
            Throw New Exception(String.Format("Value('{0}'), Index:'{1}', Exc:{2}", i_strValue, nDataIndex, exc.Message))
        End Try
    End Function
    ''' <summary>
    ''' Register type TYP_A, electric register NONE and cooling TYP_K are fixed in both entries, so
    ''' only the size chooses the column.
    ''' </summary>
    Private Shared ReadOnly oIndexEntriesAK() As IndexEntry = {
            New IndexEntry _
                (0, EGeraeteGroessen.GROESSE_6, CFDataRoofVent.ERegisterTyp.TYP_A, CFDataRoofVent.EELRegisterTyp.NONE, ERegisterTypKuehlen.TYP_K),
            New IndexEntry _
                (1, EGeraeteGroessen.GROESSE_9, CFDataRoofVent.ERegisterTyp.TYP_A, CFDataRoofVent.EELRegisterTyp.NONE, ERegisterTypKuehlen.TYP_K)
        }
    ''' <summary>
    ''' Same matching rule as GetIndexK_M, over oIndexEntriesAK.
    ''' </summary>
    Private Shared Function GetIndexAK( _
        ByVal i_eGeraeteGroesse As EGeraeteGroessen, _
        ByVal i_eRegisterTyp As ERegisterTyp, _
        ByVal i_eELRegisterTyp As EELRegisterTyp, _
        ByVal i_eRegisterTypKuehlen As ERegisterTypKuehlen) As Integer

        For Each oIndexEntry As IndexEntry In oIndexEntriesAK
            If oIndexEntry.eGeraeteGroesse = i_eGeraeteGroesse And _
                oIndexEntry.eRegisterTyp = i_eRegisterTyp And _
                oIndexEntry.eELRegisterTyp = i_eELRegisterTyp And _
                oIndexEntry.eRegisterTypKuehlen = i_eRegisterTypKuehlen Then _
                    Return oIndexEntry.nIndex
        Next oIndexEntry

        ' -1 makes ValueAK fail at the array access with Index:'-1' in its message.
        Return -1
    End Function

#End Region

End Class
