Option Explicit On
Option Strict On

''' <summary>
''' Technical data for MC-6-C, MC-9-C and MC-9-D, mixed-air mode. Size 6 exists only with type C, so
''' size 6 with any other type finds no column.
''' </summary>
''' <remarks>
''' No catalogue figures exist for MC. MC is built like TC of the same size and coil, and the
''' mixed-air section adds what MH adds to TH:
''' - Every key not named below: as TC with the same coil (V_Nenn, V_min, Pel_Steuerung, ke-Wert,
'''   Ausblasdurchmesser, BeaufschlagteFlaeche_Nom, the spacing keys, Anschlussleistung,
'''   Stromaufnahme_max, Spannung, Frequenz, Wasserinhalt_Register), and the keys the filter and
'''   silencer steps read (Lf_Filter, ED_SD, dp_SD), where MH equals TH.
''' - Pel_Ventilator, Lp_ZUL_Nom, kp_ZUL, G_Gesamt: TC plus the difference MH - TH of the same size
'''   with coil C (for 9-D too, as MH has no coil D).
''' - dp_ZUL_Max_Optionen: TC minus the mixed-air section, 14 Pa for size 6 and 18 Pa for size 9
'''   (TH - MH for coils A and B; MH-6C is floored at 0). MC-6-C thus gives 656 Pa, the MC limit of
'''   the panel (UInputUnitTopVent.vb:55).
''' - Like MH, no dp_Filterung_FK/FFK, G_SD, G_FK or G_FFK: the panel offers MC no filter or
'''   silencer, so those keys are never read.
''' - Only Speed2 columns, as in TC and MH: the TopVent panel keeps the fan speed at Speed2.
''' </remarks>
Public Class CFDataMC
    Inherits CFDataTopVent
    Implements IData


#Region " MEMBER VARIABLES "

    ''' <summary>
    ''' Each numeric array has one column per IndexEntry, in nIndex order. Size 9 with type D is
    ''' column 2, so Wasserinhalt_Register gives 19.2.
    ''' </summary>
    Public Shared dicValues As New Dictionary(Of String, Object()) From { _
        {"Gtyp", New Object() {"MC-6-C", "MC-9-C", "MC-9-D"}}, _
        {"V_Nenn", New Object() {6000, 9000, 9000}}, _
        {"V_min", New Object() {3100, 5000, 5000}}, _
        {"Pel_Steuerung", New Object() {80, 80, 80}}, _
        {"Pel_Ventilator", New Object() {1147, 1793, 1907}}, _
        {"Lp_ZUL_Nom", New Object() {54, 61, 61}}, _
        {"Lf_Filter", New Object() {2, 2, 2}}, _
        {"ED_SD", New Object() {3, 3, 3}}, _
        {"kp_ZUL", New Object() {0.048, 0.041, 0.041}}, _
        {"ke-Wert", New Object() {13.3, 3, 3}}, _
        {"Ausblasdurchmesser", New Object() {0.5, 0.628, 0.628}}, _
        {"BeaufschlagteFlaeche_Nom", New Object() {537, 946, 946}}, _
        {"Geraeteabstand_min", New Object() {11.52, 14.28, 14.28}}, _
        {"Geraeteabstand_max", New Object() {23.174, 30.761, 30.761}}, _
        {"Wandabstand_min", New Object() {5.76, 7.14, 7.14}}, _
        {"Wandabstand_max", New Object() {11.587, 15.3805, 15.3805}}, _
        {"Anschlussleistung", New Object() {3.6, 3.6, 3.6}}, _
        {"Stromaufnahme_max", New Object() {5.9, 5.9, 5.9}}, _
        {"Spannung", New Object() {"3x400", "3x400", "3x400"}}, _
        {"Frequenz", New Object() {50, 50, 50}}, _
        {"dp_ZUL_Max_Optionen", New Object() {656, 489, 450}}, _
        {"dp_SD", New Object() {10, 10, 10}}, _
        {"Wasserinhalt_Register", New Object() {7.9, 12.4, 19.2}}, _
        {"G_Gesamt", New Object() {277, 327, 338}}}


#End Region

    ''' <summary>
    ''' All entries use Speed2, like TC and MH.
    ''' </summary>
    Private Shared oIndexEntries As IndexEntry() = {New IndexEntry(0, EGeraeteGroessen.GROESSE_6, ERegisterTyp.TYP_C, CCommon.EFanSpeed.Speed2), _
                                                    New IndexEntry(1, EGeraeteGroessen.GROESSE_9, ERegisterTyp.TYP_C, CCommon.EFanSpeed.Speed2), _
                                                    New IndexEntry(2, EGeraeteGroessen.GROESSE_9, ERegisterTyp.TYP_D, CCommon.EFanSpeed.Speed2)}

#Region " CTOR "

    Public Sub New(ByVal i_nGeraeteGroesse As CFDataTopVent.EGeraeteGroessen, _
                   ByVal i_nRegisterTyp As CFDataTopVent.ERegisterTyp)
        MyBase.New(i_nGeraeteGroesse, i_nRegisterTyp)
    End Sub

#End Region

#Region " PUBLIC PROPERTIES "

    ''' <summary>
    ''' There is no range check here; an unmatched value only fails later in Value.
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

    Public Overloads Function Value(ByVal i_strValue As String) As Object Implements IData.Value
        Dim nIndex As Integer
        Try
            nIndex = GetIndex(Me.m_eGeraeteGroesse, Me.m_eRegisterTyp, Me.m_eFanSpeed)
            Return CFDataMC.dicValues(i_strValue)(nIndex)
        Catch ex As Exception
            ' An unknown key, or index -1 when nothing matched, is rethrown as a plain Exception
            ' that keeps only the original message.
            Throw New Exception(String.Format("Value('{0}'), Index:'{1}', Exc:{2}", i_strValue, nIndex, ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Gtyp and Spannung hold strings, so CDbl throws InvalidCastException for them, outside the
    ''' handler in Value.
    ''' </summary>
    Public Function ValueDbl(ByVal i_strValue As String) As Double Implements IData.ValueDbl
        Return CDbl(Value(i_strValue))
    End Function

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
