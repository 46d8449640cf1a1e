' Returns fixed technical data for six TH variants, unit size 6 or 9 with register type A, B or C,
' by parameter name. The base constructor fixes size and register type, and Index2 sets the fan
' speed. GetIndex maps the three onto a column through oIndexEntries, Value reads that column from
' the dicValues row for the key, and ValueDbl converts it to Double. Every entry requires Speed2,
' so Index2 has to be set before lookups match.
Option Explicit On
Option Strict On


Public Class CFDataTH
    Inherits CFDataTopVent
    Implements IData


#Region " CONSTANTS "

    Public Const NIM As Double = Double.NaN
    Public Const FEHLT As Double = 0.0 'Fehlt bei den aktuellen Tests ???

#End Region


#Region " MEMBER VARIABLES "

    Private Shared DEFAULT_VALUES As Object() = {FEHLT, FEHLT, FEHLT, FEHLT, FEHLT, FEHLT}


    ''' <summary>
    ''' Column i of each row belongs to the entry whose nIndex is i. Besides unit data the table
    ''' holds filter pressure drops and weights (dp_Filterung_FK, G_SD, G_FK, G_FFK), keyed
    ''' case-sensitively.
    ''' </summary>
    Public Shared dicValues As New Dictionary(Of String, Object()) From { _
        {"Gtyp", New Object() {"TH-6A", "TH-6B", "TH-6C", "TH-9A", "TH-9B", "TH-9C", "TH-9A", "TH-9B", "TH-9C"}}, _
        {"V_Nenn", New Object() {6000, 6000, 6000, 9000, 9000, 9000}}, _
        {"V_min", New Object() {3100, 3100, 3100, 5000, 5000, 5000}}, _
        {"Pel_Steuerung", New Object() {80, 80, 80, 80, 80, 80}}, _
        {"Pel_Ventilator", New Object() {375, 451, 657, 763, 883, 1182}}, _
        {"Lp_ZUL_Nom", New Object() {51, 53, 55, 54, 55, 58}}, _
        {"Lf_Filter", New Object() {1, 1, 1, 1, 1, 1}}, _
        {"ED_SD", New Object() {3, 3, 3, 3, 3, 3}}, _
        {"kp_ZUL", New Object() {0.101, 0.101, 0.101, 0.067, 0.067, 0.067}}, _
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
        {"dp_ZUL_Max_Optionen", New Object() {71, 54, 11, 142, 127, 82}}, _
        {"dp_Filterung_FK", New Object() {45, 45, 45, 45, 45, 45}}, _
        {"dp_Filterung_FFK", New Object() {25, 25, 25, 25, 25, 25}}, _
        {"dp_SD", New Object() {10, 10, 10, 10, 10, 10}}, _
        {"Wasserinhalt_Register", New Object() {4.6, 4.6, 7.9, 7.4, 7.4, 12.4}}, _
        {"G_Gesamt", New Object() {104, 104, 111, 155, 155, 166}}, _
        {"G_SD", New Object() {13, 13, 13, 19, 19, 19}}, _
        {"G_FK", New Object() {20, 20, 20, 24, 24, 24}}, _
        {"G_FFK", New Object() {10, 10, 10, 13, 13, 13}}}


#End Region

    ''' <summary>
    ''' Example: GROESSE_6, TYP_C and Speed2 give column 2, yielding Pel_Ventilator 657,
    ''' dp_ZUL_Max_Optionen 11 and Wasserinhalt_Register 7.9.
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

    ''' <summary>
    ''' Integer view of the fan speed for IData; reading widens the enum, and writing casts back
    ''' without checking the range.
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


#Region " PUBLIC METHODES TOPVENT4, TH 9A-9C "

    ''' <summary>
    ''' nIndex lives outside the Try so the Catch can report it. A -1 index or an unknown key
    ''' throws, and the rethrown Exception carries only the key, the index and the original message.
    ''' </summary>
    Public Overloads Function Value(ByVal i_strValue As String) As Object Implements IData.Value
        Dim nIndex As Integer
        Try
            nIndex = GetIndex(Me.m_eGeraeteGroesse, Me.m_eRegisterTyp, Me.m_eFanSpeed)
            Return CFDataTH.dicValues(i_strValue)(nIndex)
        Catch ex As Exception
            Throw New Exception(String.Format("Value('{0}'), Index:'{1}', Exc:{2}", i_strValue, nIndex, ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Numeric entries, boxed as Integer or Double, convert directly; text entries such as Gtyp
    ''' make CDbl throw, and that exception is not wrapped.
    ''' </summary>
    Public Function ValueDbl(ByVal i_strValue As String) As Double Implements IData.ValueDbl
        Return CDbl(Value(i_strValue))
    End Function

    ''' <summary>
    ''' The first entry whose size, register type and fan speed all match wins; -1 means that no
    ''' variant fits.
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
