' Returns fixed technical data for six MH variants, unit size 6 or 9 with register type A, B or C,
' looked up by parameter name. Size and register type come from the base-class constructor and fan
' speed from Index2. GetIndex turns these three into a column number through oIndexEntries, and
' Value reads that column from the dicValues row named by the key; ValueDbl converts the result to
' Double. All entries carry fan speed Speed2 while the base class starts at Speed1, so Index2 has
' to be set before a lookup can match.
Option Explicit On
Option Strict On

Public Class CFDataMH
    Inherits CFDataTopVent
    Implements IData


#Region " CONSTANTS "

    ''' <summary>
    ''' Double.NaN: any arithmetic with it stays NaN and every comparison is False, even NIM = NIM.
    ''' </summary>
    Public Const NIM As Double = Double.NaN
    Public Const FEHLT As Double = 0.0 'Fehlt bei den aktuellen Tests ???

#End Region


#Region " MEMBER VARIABLES "

    Private Shared DEFAULT_VALUES As Object() = {FEHLT, FEHLT, FEHLT, FEHLT, FEHLT, FEHLT}


    ''' <summary>
    ''' Column i of every row belongs to the entry in oIndexEntries whose nIndex is i, so rows must
    ''' keep that order and length. Keys match case-sensitively, and filter keys such as
    ''' dp_Filterung_FK are absent here, so asking for them throws.
    ''' </summary>
    Public Shared dicValues As New Dictionary(Of String, Object()) From { _
        {"Gtyp", New Object() {"MH-6A", "MH-6B", "MH-6C", "MH-9A", "MH-9B", "MH-9C"}}, _
        {"V_Nenn", New Object() {6000, 6000, 6000, 9000, 9000, 9000}}, _
        {"V_min", New Object() {3100, 3100, 3100, 5000, 5000, 5000}}, _
        {"Pel_Steuerung", New Object() {80, 80, 80, 80, 80, 80}}, _
        {"Pel_Ventilator", New Object() {821, 970, 1213, 1288, 1410, 1827}}, _
        {"Lp_ZUL_Nom", New Object() {53, 55, 58, 55, 56, 60}}, _
        {"Lf_Filter", New Object() {1, 1, 1, 1, 1, 1}}, _
        {"ED_SD", New Object() {3, 3, 3, 3, 3, 3}}, _
        {"kp_ZUL", New Object() {0.078, 0.078, 0.078, 0.082, 0.082, 0.082}}, _
        {"ke-Wert", New Object() {5, 5, 5, 5.7, 5.7, 5.7}}, _
        {"Ausblasdurchmesser", New Object() {0.5, 0.5, 0.5, 0.628, 0.628, 0.628}}, _
        {"BeaufschlagteFlaeche_Nom", New Object() {537, 537, 537, 946, 946, 946}}, _
        {"Geraeteabstand_min", New Object() {11.52, 11.52, 11.52, 14.28, 14.28, 14.28}}, _
        {"Geraeteabstand_max", New Object() {23.174, 23.174, 23.174, 30.761, 30.761, 30.761}}, _
        {"Wandabstand_min", New Object() {5.76, 5.76, 5.76, 7.14, 7.14, 7.14}}, _
        {"Wandabstand_max", New Object() {11.587, 11.587, 11.587, 15.3805, 15.3805, 15.3805}}, _
        {"Anschlussleistung", New Object() {1.5, 1.5, 1.5, 2.1, 2.1, 2.1}}, _
        {"Stromaufnahme_max", New Object() {2.9, 2.9, 2.9, 4, 4, 4}}, _
        {"Spannung", New Object() {"3x400", "3x400", "3x400", "3x400", "3x400", "3x400"}}, _
        {"Frequenz", New Object() {50, 50, 50, 50, 50, 50}}, _
        {"dp_ZUL_Max_Optionen", New Object() {57, 40, 0, 124, 109, 64}}, _
        {"dp_SD", New Object() {10, 10, 10, 10, 10, 10}}, _
        {"Wasserinhalt_Register", New Object() {4.6, 4.6, 7.9, 7.4, 7.4, 12.4}}, _
        {"G_Gesamt", New Object() {165, 165, 172, 217, 217, 228}}}
#End Region

    ''' <summary>
    ''' Example: GROESSE_9, TYP_B and Speed2 give column 4, where V_Nenn is 9000 and Pel_Ventilator
    ''' is 1410.
    ''' </summary>
    Private Shared oIndexEntries As IndexEntry() = {New IndexEntry(0, EGeraeteGroessen.GROESSE_6, ERegisterTyp.TYP_A, CCommon.EFanSpeed.Speed2), _
                                                    New IndexEntry(1, EGeraeteGroessen.GROESSE_6, ERegisterTyp.TYP_B, CCommon.EFanSpeed.Speed2), _
                                                    New IndexEntry(2, EGeraeteGroessen.GROESSE_6, ERegisterTyp.TYP_C, CCommon.EFanSpeed.Speed2), _
                                                    New IndexEntry(3, EGeraeteGroessen.GROESSE_9, ERegisterTyp.TYP_A, CCommon.EFanSpeed.Speed2), _
                                                    New IndexEntry(4, EGeraeteGroessen.GROESSE_9, ERegisterTyp.TYP_B, CCommon.EFanSpeed.Speed2), _
                                                    New IndexEntry(5, EGeraeteGroessen.GROESSE_9, ERegisterTyp.TYP_C, CCommon.EFanSpeed.Speed2)}

#Region " CTOR "

    Public Sub New(ByVal i_nGeraeteGroesse As CFDataTopVent.EGeraeteGroessen, _
                   ByVal i_nRegisterTyp As CFDataTopVent.ERegisterTyp)
        MyBase.New(i_nGeraeteGroesse, i_nRegisterTyp)
    End Sub

#End Region

#Region " PUBLIC PROPERTIES "

    Public Property Index2() As Integer Implements IData.Index2
        Get
            Return m_eFanSpeed
        End Get
        Set(ByVal Value As Integer)
            ' No range check: any integer is stored, and one that matches no entry shows up only
            ' later as a failed lookup in Value.
            m_eFanSpeed = CType(Value, CCommon.EFanSpeed)
        End Set
    End Property

#End Region


#Region " PUBLIC METHODES TOPVENT4, TH 9A-9C "

    ''' <summary>
    ''' An unmatched combination gives index -1 and an unknown key fails the dictionary; both errors
    ''' are rethrown as one Exception whose message names the key and the index.
    ''' </summary>
    Public Overloads Function Value(ByVal i_strValue As String) As Object Implements IData.Value
        Dim nIndex As Integer
        Try
            nIndex = GetIndex(Me.m_eGeraeteGroesse, Me.m_eRegisterTyp, Me.m_eFanSpeed)
            Return CFDataMH.dicValues(i_strValue)(nIndex)
        Catch ex As Exception
            Throw New Exception(String.Format("Value('{0}'), Index:'{1}', Exc:{2}", i_strValue, nIndex, ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Runs outside the Try, so a text entry such as Gtyp or Spannung fails here with the
    ''' conversion's own exception, unwrapped.
    ''' </summary>
    Public Function ValueDbl(ByVal i_strValue As String) As Double Implements IData.ValueDbl
        Return CDbl(Value(i_strValue))
    End Function

    ''' <summary>
    ''' Linear scan in which the first entry whose size, register type and fan speed all equal the
    ''' arguments wins.
    ''' </summary>
    Private Shared Function GetIndex(ByVal i_eGeraeteGroesse As CFDataTopVent.EGeraeteGroessen, _
                                    ByVal i_eRegisterTyp As CFDataTopVent.ERegisterTyp, _
                                    ByVal i_eFanSpeed As CCommon.EFanSpeed) As Integer

        For Each oEntry As IndexEntry In oIndexEntries
            If (oEntry.eGeraeteGroesse = i_eGeraeteGroesse And _
                oEntry.eRegisterTyp = i_eRegisterTyp And _
                oEntry.eFanSpeed = i_eFanSpeed) Then
                Return oEntry.nIndex
            End If
        Next
        Return -1

    End Function


#End Region

End Class
