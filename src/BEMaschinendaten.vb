' Serves fixed per-variant data for two unit families from shared lookup tables. Each class keeps
' a dictionary whose keys name a quantity and whose arrays hold one value per variant. Beside it
' sits an index table that maps a size and register type pair to an array position. Value resolves
' the instance's pair through GetIndex on every call and reads that column; ValueDbl converts the
' result to Double. A failed lookup is rethrown as an Exception whose message carries the key and
' the index.
Option Explicit On

Public Class CFDataPVH
    Inherits CFDataProcessVent
    Implements IData


    ''' <summary>
    ''' Every array has six entries, one per variant, in the column order fixed by oIndexEntries, so
    ''' a new key needs six values in that order. The values of Gtyp_AS, Gtyp_AH and Spannung are
    ''' strings that CDbl cannot convert, so those keys work with Value but not with ValueDbl.
    ''' </summary>
    Public Shared dicValues As New Dictionary(Of String, Object()) From {
        {"Gtyp_AS", New Object() {"PVH-10A-SV-AS", "PVH-10B-SV-AS", "PVH-10C-SV-AS", "PVH-10A-HV-AS", "PVH-10B-HV-AS", "PVH-10C-HV-AS"}},
        {"Gtyp_AH", New Object() {"PVH-10A-SV-AH", "PVH-10B-SV-AH", "PVH-10C-SV-AH", "PVH-10A-HV-AH", "PVH-10B-HV-AH", "PVH-10C-HV-AH"}},
        {"V_Nenn", New Object() {10000, 10000, 10000, 12000, 12000, 12000}},
        {"V_min", New Object() {10000, 10000, 10000, 12000, 12000, 12000}},
        {"RWZ_Nom", New Object() {0.61, 0.61, 0.61, 0.61, 0.61, 0.61}},
        {"Pel_Nom_ges", New Object() {2.04, 2.09, 2.3, 3.47, 3.55, 3.87}},
        {"Pel_ZUL_Nom", New Object() {1990, 2040, 2250, 3420, 3500, 3820}},
        {"dp_ZUL_Max_Optionen", New Object() {530, 520, 460, 760, 740, 670}},
        {"ke", New Object() {4.1, 4.1, 4.1, 4.9, 4.9, 4.9}},
        {"Pel_reg", New Object() {50, 50, 50, 50, 50, 50}},
        {"Lp_AUL_Nom", New Object() {71, 71, 71, 78, 78, 78}},
        {"ED_SD_AUL", New Object() {0, 0, 0, 0, 0, 0}},
        {"Lp_ZUL_Nom", New Object() {66, 66, 66, 74, 74, 74}},
        {"ED_SD_ZUL", New Object() {0, 0, 0, 0, 0, 0}},
        {"Lp_ZUL_Option_Nom", New Object() {75, 75, 75, 81, 81, 81}},
        {"ED_SD_Option_ZUL", New Object() {0, 0, 0, 0, 0, 0}},
        {"kp_ZUL", New Object() {0.0105, 0.0105, 0.0105, 0.0167, 0.0167, 0.0167}},
        {"Anschlussleistung", New Object() {4.8, 4.8, 4.8, 8.2, 8.2, 8.2}},
        {"Stromaufnahme_max", New Object() {7.8, 7.8, 7.8, 13, 13, 13}},
        {"Spannung", New Object() {"3x400", "3x400", "3x400", "3x400", "3x400", "3x400"}},
        {"Frequenz", New Object() {50, 50, 50, 50, 50, 50}},
        {"G_Gesamt", New Object() {1689, 1689, 1699, 1689, 1689, 1699}},
        {"Wasserinhalt_Register", New Object() {7.4, 7.4, 12.4, 7.4, 7.4, 12.4}}
    }

    ''' <summary>
    ''' Maps each size and register type pair to a column of dicValues. For example, GROESSE_HV with
    ''' TYP_B gives 4, so Value("Pel_ZUL_Nom") returns 3500.
    ''' </summary>
    Private Shared oIndexEntries As IndexEntry() = {
        New IndexEntry(0, EGeraeteGroessen.GROESSE_SV, ERegisterTyp.TYP_A),
        New IndexEntry(1, EGeraeteGroessen.GROESSE_SV, ERegisterTyp.TYP_B),
        New IndexEntry(2, EGeraeteGroessen.GROESSE_SV, ERegisterTyp.TYP_C),
        New IndexEntry(3, EGeraeteGroessen.GROESSE_HV, ERegisterTyp.TYP_A),
        New IndexEntry(4, EGeraeteGroessen.GROESSE_HV, ERegisterTyp.TYP_B),
        New IndexEntry(5, EGeraeteGroessen.GROESSE_HV, ERegisterTyp.TYP_C)
         }

    ''' <summary>
    ''' Value later reads the pair from m_eGeraeteGroesse and m_eRegisterTyp in the base class.
    ''' </summary>
    Public Sub New(ByVal i_nGeraeteGroesse As EGeraeteGroessen, ByVal i_nRegisterTyp As ERegisterTyp)
        MyBase.New(i_nGeraeteGroesse, i_nRegisterTyp)
    End Sub


    ''' <summary>
    ''' The getter returns -1 and the setter discards the assigned value.
    ''' </summary>
    Public Property Index2 As Integer Implements IData.Index2
        Get
            Return -1
        End Get
        Set
        End Set
    End Property

    Public Function Value(ByVal i_strValue As String) As Object Implements IData.Value
        Dim nIndex As Integer
        Try
            nIndex = GetIndex(m_eGeraeteGroesse, m_eRegisterTyp)
            ' A pair with no entry gives -1, and the array access then throws
            ' IndexOutOfRangeException. An unknown key throws KeyNotFoundException from the
            ' dictionary. Both exceptions land in the Catch.
            Return dicValues(i_strValue)(nIndex)
        Catch ex As Exception
            ' Replaces the original exception with a plain Exception, keeping only its message
            ' text and adding the requested key and the index used.
            Throw New Exception(String.Format("Value('{0}'), Index:'{1}', Exc:{2}", i_strValue, nIndex, ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' The conversion runs outside Value's Try, so a cast failure, such as CDbl on "3x400" from
    ''' Spannung, propagates as InvalidCastException without the key in its message.
    ''' </summary>
    Public Function ValueDbl(ByVal i_strValue As String) As Double Implements IData.ValueDbl
        Return CDbl(Value(i_strValue))
    End Function


    ''' <summary>
    ''' Scans the table in order and returns the first match. It is Public here, so other code can
    ''' get a column position without an instance.
    ''' </summary>
    Public Shared Function GetIndex(ByVal i_eGeraeteGroesse As EGeraeteGroessen, ByVal i_eRegisterTyp As ERegisterTyp) As Integer
        For Each o As IndexEntry In oIndexEntries
            If o.eGeraeteGroesse = i_eGeraeteGroesse And o.eRegisterTyp = i_eRegisterTyp Then Return o.nIndex
        Next
        ' -1 marks a pair that is not in the table; Value indexes the arrays with it directly.
        Return -1
    End Function

End Class

Public Class CFDataPVC
    Inherits CFDataProcessVent
    Implements IData


    ''' <summary>
    ''' Each array has four columns, ordered as in this class's oIndexEntries. The keys are the same
    ''' as in CFDataPVH.
    ''' </summary>
    Public Shared dicValues As New Dictionary(Of String, Object()) From {
        {"Gtyp_AS", New Object() {"PVC-10C-SV-AS", "PVC-10D-SV-AS", "PVC-10C-HV-AS", "PVC-10D-HV-AS"}},
        {"Gtyp_AH", New Object() {"PVC-10C-SV-AH", "PVC-10D-SV-AH", "PVC-10C-HV-AH", "PVC-10D-HV-AH"}},
        {"V_Nenn", New Object() {10000, 10000, 12000, 12000}},
        {"V_min", New Object() {10000, 10000, 12000, 12000}},
        {"RWZ_Nom", New Object() {0.61, 0.61, 0.61, 0.61}},
        {"Pel_Nom_ges", New Object() {2.4, 2.6, 4.1, 4.4}},
        {"Pel_ZUL_Nom", New Object() {2350, 2550, 4050, 4350}},
        {"dp_ZUL_Max_Optionen", New Object() {420, 320, 580, 500}},
        {"ke", New Object() {4.1, 4.1, 4.9, 4.9}},
        {"Pel_reg", New Object() {50, 50, 50, 50}},
        {"Lp_AUL_Nom", New Object() {71, 71, 78, 78}},
        {"ED_SD_AUL", New Object() {0, 0, 0, 0}},
        {"Lp_ZUL_Nom", New Object() {66, 66, 74, 74}},
        {"ED_SD_ZUL", New Object() {0, 0, 0, 0}},
        {"Lp_ZUL_Option_Nom", New Object() {75, 75, 81, 81}},
        {"ED_SD_Option_ZUL", New Object() {0, 0, 0, 0}},
        {"kp_ZUL", New Object() {0.0105, 0.0105, 0.0167, 0.0167}},
        {"Anschlussleistung", New Object() {4.8, 4.8, 8.2, 8.2}},
        {"Stromaufnahme_max", New Object() {7.8, 7.8, 13, 13}},
        {"Spannung", New Object() {"3x400", "3x400", "3x400", "3x400"}},
        {"Frequenz", New Object() {50, 50, 50, 50}},
        {"G_Gesamt", New Object() {1735, 1754, 1735, 1754}},
        {"Wasserinhalt_Register", New Object() {12.4, 19.4, 12.4, 19.4}}
    }

    ''' <summary>
    ''' Only TYP_C and TYP_D are listed, so an instance built with TYP_A or TYP_B gets -1 from
    ''' GetIndex and every Value call throws. For example, GROESSE_HV with TYP_D gives 3, so
    ''' G_Gesamt is 1754.
    ''' </summary>
    Private Shared oIndexEntries As IndexEntry() = {
        New IndexEntry(0, EGeraeteGroessen.GROESSE_SV, ERegisterTyp.TYP_C),
        New IndexEntry(1, EGeraeteGroessen.GROESSE_SV, ERegisterTyp.TYP_D),
        New IndexEntry(2, EGeraeteGroessen.GROESSE_HV, ERegisterTyp.TYP_C),
        New IndexEntry(3, EGeraeteGroessen.GROESSE_HV, ERegisterTyp.TYP_D)
         }

    Public Sub New(ByVal i_nGeraeteGroesse As EGeraeteGroessen, ByVal i_nRegisterTyp As ERegisterTyp)
        MyBase.New(i_nGeraeteGroesse, i_nRegisterTyp)
    End Sub


    Public Property Index2 As Integer Implements IData.Index2
        Get
            Return -1
        End Get
        Set
        End Set
    End Property

    ''' <summary>
    ''' Uses the same lookup and error wrapping as CFDataPVH.Value, but against this class's
    ''' four-column tables.
    ''' </summary>
    Public Function Value(ByVal i_strValue As String) As Object Implements IData.Value
        Dim nIndex As Integer
        Try
            nIndex = GetIndex(m_eGeraeteGroesse, m_eRegisterTyp)
            Return dicValues(i_strValue)(nIndex)
        Catch ex As Exception
            Throw New Exception(String.Format("Value('{0}'), Index:'{1}', Exc:{2}", i_strValue, nIndex, ex.Message))
        End Try
    End Function

    Public Function ValueDbl(ByVal i_strValue As String) As Double Implements IData.ValueDbl
        Return CDbl(Value(i_strValue))
    End Function

    ''' <summary>
    ''' Private, unlike CFDataPVH.GetIndex, so only this class's Value uses it.
    ''' </summary>
    Private Shared Function GetIndex(ByVal i_eGeraeteGroesse As EGeraeteGroessen, ByVal i_eRegisterTyp As ERegisterTyp) As Integer
        For Each o As IndexEntry In oIndexEntries
            If o.eGeraeteGroesse = i_eGeraeteGroesse And o.eRegisterTyp = i_eRegisterTyp Then Return o.nIndex
        Next
        Return -1
    End Function

End Class
