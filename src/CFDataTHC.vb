Option Explicit On
Option Strict On


''' <summary>
''' Technical data for THC units: a heating coil (register type A to C) plus a cooling coil (C or
''' D), recirculation mode. A value is found by its key in dicValues and by its column number from
''' oIndexEntries, which match size, both register types and the fan speed.
''' </summary>
''' <remarks>
''' No catalogue figures exist for THC. Every value is taken or derived from the sibling tables of
''' the same size, with the heating coil (reg) from CFDataTH and the cooling coil (reg2) with its
''' fan from CFDataTC:
''' - V_Nenn, V_min, Ausblasdurchmesser, BeaufschlagteFlaeche_Nom, the four spacing keys, Spannung,
'''   Frequenz, Pel_Steuerung: as TH and TC, which agree on them per size.
''' - Anschlussleistung, Stromaufnahme_max, ke-Wert, kp_ZUL: the fan of TC with the same cooling
'''   coil.
''' - dp_ZUL_Max_Optionen, Pel_Ventilator, Lp_ZUL_Nom: TC with the same cooling coil, corrected by
'''   the step of the heating coil over coil A in TH of the same size (TH(reg) - TH(A)). THC-6AC
'''   thus keeps 670 Pa like TC-6-C, the THC limit of the panel (UInputUnitTopVent.vb:49).
''' - Wasserinhalt_Register_Heizen: TH with the same heating coil. Wasserinhalt_Register_Kuehlen:
'''   TC with the same cooling coil. Wasserinhalt_Register: the sum of both.
''' - G_Gesamt: TC with the same cooling coil plus the heating coil at 2.0 kg per litre of its water
'''   content, the weight step per litre between the coils of TH and TC (TH-6C - TH-6A: 7 kg for
'''   3.3 l, TH-9C - TH-9A: 11 kg for 5.0 l, TC-9-D - TC-9-C: 11 kg for 6.8 l).
''' - Only Speed2 columns, as in TH and TC: the TopVent panel keeps the fan speed at Speed2.
''' </remarks>
Public Class CFDataTHC
    Inherits CFDataTopVent
    Implements IData


#Region " MEMBER VARIABLES "

    ''' <summary>
    ''' Each array has one column per IndexEntry2, in nIndex order (the CFCalculate order 6AC, 6BC,
    ''' 6CC, 9AC, 9AD, 9BC, 9BD, 9CC, 9CD). Size 9 with coils C and D is column 8, so
    ''' Wasserinhalt_Register gives 31.6.
    ''' </summary>
    Public Shared dicValues As New Dictionary(Of String, Object()) From { _
        {"Gtyp", New Object() {"THC-6AC", "THC-6BC", "THC-6CC", "THC-9AC", "THC-9AD", "THC-9BC", "THC-9BD", "THC-9CC", "THC-9CD"}}, _
        {"V_Nenn", New Object() {6000, 6000, 6000, 9000, 9000, 9000, 9000, 9000, 9000}}, _
        {"V_min", New Object() {3100, 3100, 3100, 5000, 5000, 5000, 5000, 5000, 5000}}, _
        {"Pel_Steuerung", New Object() {80, 80, 80, 80, 80, 80, 80, 80, 80}}, _
        {"Pel_Ventilator", New Object() {591, 667, 873, 1148, 1262, 1268, 1382, 1567, 1681}}, _
        {"Lp_ZUL_Nom", New Object() {51, 53, 55, 59, 59, 60, 60, 63, 63}}, _
        {"kp_ZUL", New Object() {0.071, 0.071, 0.071, 0.026, 0.026, 0.026, 0.026, 0.026, 0.026}}, _
        {"ke-Wert", New Object() {13.3, 13.3, 13.3, 3, 3, 3, 3, 3, 3}}, _
        {"Ausblasdurchmesser", New Object() {0.5, 0.5, 0.5, 0.628, 0.628, 0.628, 0.628, 0.628, 0.628}}, _
        {"BeaufschlagteFlaeche_Nom", New Object() {537, 537, 537, 946, 946, 946, 946, 946, 946}}, _
        {"Geraeteabstand_min", New Object() {11.52, 11.52, 11.52, 14.28, 14.28, 14.28, 14.28, 14.28, 14.28}}, _
        {"Geraeteabstand_max", New Object() {23.174, 23.174, 23.174, 30.761, 30.761, 30.761, 30.761, 30.761, 30.761}}, _
        {"Wandabstand_min", New Object() {5.76, 5.76, 5.76, 7.14, 7.14, 7.14, 7.14, 7.14, 7.14}}, _
        {"Wandabstand_max", New Object() {11.587, 11.587, 11.587, 15.3805, 15.3805, 15.3805, 15.3805, 15.3805, 15.3805}}, _
        {"Anschlussleistung", New Object() {3.6, 3.6, 3.6, 3.6, 3.6, 3.6, 3.6, 3.6, 3.6}}, _
        {"Stromaufnahme_max", New Object() {5.9, 5.9, 5.9, 5.9, 5.9, 5.9, 5.9, 5.9, 5.9}}, _
        {"Spannung", New Object() {"3x400", "3x400", "3x400", "3x400", "3x400", "3x400", "3x400", "3x400", "3x400"}}, _
        {"Frequenz", New Object() {50, 50, 50, 50, 50, 50, 50, 50, 50}}, _
        {"dp_ZUL_Max_Optionen", New Object() {670, 653, 610, 507, 468, 492, 453, 447, 408}}, _
        {"Wasserinhalt_Register", New Object() {12.5, 12.5, 15.8, 19.8, 26.6, 19.8, 26.6, 24.8, 31.6}}, _
        {"Wasserinhalt_Register_Heizen", New Object() {4.6, 4.6, 7.9, 7.4, 7.4, 7.4, 7.4, 12.4, 12.4}}, _
        {"Wasserinhalt_Register_Kuehlen", New Object() {7.9, 7.9, 7.9, 12.4, 19.2, 12.4, 19.2, 12.4, 19.2}}, _
        {"G_Gesamt", New Object() {225, 225, 232, 280, 291, 280, 291, 290, 301}}}


#End Region

    ''' <summary>
    ''' Every entry uses Speed2, like TH and TC. The heating coil is eRegisterTyp and the cooling
    ''' coil eRegisterTyp2.
    ''' </summary>
    Private Shared oIndexEntries As IndexEntry2() = {New IndexEntry2(0, EGeraeteGroessen.GROESSE_6, ERegisterTyp.TYP_A, ERegisterTyp.TYP_C, CCommon.EFanSpeed.Speed2), _
                                                     New IndexEntry2(1, EGeraeteGroessen.GROESSE_6, ERegisterTyp.TYP_B, ERegisterTyp.TYP_C, CCommon.EFanSpeed.Speed2), _
                                                     New IndexEntry2(2, EGeraeteGroessen.GROESSE_6, ERegisterTyp.TYP_C, ERegisterTyp.TYP_C, CCommon.EFanSpeed.Speed2), _
                                                     New IndexEntry2(3, EGeraeteGroessen.GROESSE_9, ERegisterTyp.TYP_A, ERegisterTyp.TYP_C, CCommon.EFanSpeed.Speed2), _
                                                     New IndexEntry2(4, EGeraeteGroessen.GROESSE_9, ERegisterTyp.TYP_A, ERegisterTyp.TYP_D, CCommon.EFanSpeed.Speed2), _
                                                     New IndexEntry2(5, EGeraeteGroessen.GROESSE_9, ERegisterTyp.TYP_B, ERegisterTyp.TYP_C, CCommon.EFanSpeed.Speed2), _
                                                     New IndexEntry2(6, EGeraeteGroessen.GROESSE_9, ERegisterTyp.TYP_B, ERegisterTyp.TYP_D, CCommon.EFanSpeed.Speed2), _
                                                     New IndexEntry2(7, EGeraeteGroessen.GROESSE_9, ERegisterTyp.TYP_C, ERegisterTyp.TYP_C, CCommon.EFanSpeed.Speed2), _
                                                     New IndexEntry2(8, EGeraeteGroessen.GROESSE_9, ERegisterTyp.TYP_C, ERegisterTyp.TYP_D, CCommon.EFanSpeed.Speed2)}

#Region " CTOR "

    Public Sub New(ByVal i_nGeraeteGroesse As CFDataTopVent.EGeraeteGroessen, _
                   ByVal i_nRegisterTyp As CFDataTopVent.ERegisterTyp, _
                   ByVal i_nRegisterTyp2 As CFDataTopVent.ERegisterTyp)
        MyBase.New(i_nGeraeteGroesse, i_nRegisterTyp, i_nRegisterTyp2)
    End Sub

#End Region

#Region " PUBLIC PROPERTIES "

    ''' <summary>
    ''' The setter casts without a range check; a speed with no entry only fails later in Value.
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
            nIndex = GetIndex(Me.m_eGeraeteGroesse, Me.m_eRegisterTyp, Me.m_eRegisterTyp2, Me.m_eFanSpeed)
            Return CFDataTHC.dicValues(i_strValue)(nIndex)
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

    Private Shared Function GetIndex(ByVal i_eGeraeteGroesse As CFDataTopVent.EGeraeteGroessen, _
                                    ByVal i_eRegisterTyp As CFDataTopVent.ERegisterTyp, _
                                    ByVal i_eRegisterTyp2 As CFDataTopVent.ERegisterTyp, _
                                    ByVal i_eFanSpeed As CCommon.EFanSpeed) As Integer

        For Each oEntry As IndexEntry2 In oIndexEntries
            If (oEntry.eGeraeteGroesse = i_eGeraeteGroesse And _
                oEntry.eRegisterTyp = i_eRegisterTyp And _
                oEntry.eRegisterTyp2 = i_eRegisterTyp2 And _
                oEntry.eFanSpeed = i_eFanSpeed) Then
                Return oEntry.nIndex
            End If
        Next
        ' No match returns -1; indexing with it in Value then throws.
        Return -1

    End Function


#End Region

End Class
