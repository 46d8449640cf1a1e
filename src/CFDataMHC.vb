Option Explicit On
Option Strict On


''' <summary>
''' Technical data for MHC units: a heating coil (register type A to C) plus a cooling coil (C or
''' D), mixed-air mode. A value is found by its key in dicValues and by its column number from
''' oIndexEntries, which match size, both register types and the fan speed.
''' </summary>
''' <remarks>
''' No catalogue figures exist for MHC. MHC is THC (CFDataTHC: heating coil from CFDataTH, cooling
''' coil and fan from CFDataTC) with the mixed-air section that MH adds to TH:
''' - Every key not named below: as CFDataTHC with the same coils, and the keys the filter and
'''   silencer steps read (Lf_Filter, ED_SD, dp_SD) as TC, where MH equals TH.
''' - Pel_Ventilator, Lp_ZUL_Nom, kp_ZUL, G_Gesamt: THC plus the difference MH - TH of the same
'''   size and heating coil.
''' - dp_ZUL_Max_Optionen: THC minus the mixed-air section, 14 Pa for size 6 and 18 Pa for size 9
'''   (TH - MH for coils A and B; MH-6C is floored at 0). MHC-6AC thus gives 656 Pa, the MHC limit
'''   of the panel (UInputUnitTopVent.vb:58).
''' - Wasserinhalt_Register_Heizen: TH with the same heating coil. Wasserinhalt_Register_Kuehlen:
'''   TC with the same cooling coil. Wasserinhalt_Register: the sum of both.
''' - Like MH, no dp_Filterung_FK/FFK, G_SD, G_FK or G_FFK: the panel offers MHC no filter or
'''   silencer, so those keys are never read.
''' - Only Speed2 columns, as in TC and MH: the TopVent panel keeps the fan speed at Speed2.
''' </remarks>
Public Class CFDataMHC
    Inherits CFDataTopVent
    Implements IData


#Region " MEMBER VARIABLES "

    ''' <summary>
    ''' Each array has one column per IndexEntry2, in nIndex order (the CFCalculate order 6AC, 6BC,
    ''' 6CC, 9AC, 9BC, 9CC, 9AD, 9BD, 9CD). Size 9 with coils C and D is column 8, so
    ''' Wasserinhalt_Register gives 31.6.
    ''' </summary>
    Public Shared dicValues As New Dictionary(Of String, Object()) From { _
        {"Gtyp", New Object() {"MHC-6AC", "MHC-6BC", "MHC-6CC", "MHC-9AC", "MHC-9BC", "MHC-9CC", "MHC-9AD", "MHC-9BD", "MHC-9CD"}}, _
        {"V_Nenn", New Object() {6000, 6000, 6000, 9000, 9000, 9000, 9000, 9000, 9000}}, _
        {"V_min", New Object() {3100, 3100, 3100, 5000, 5000, 5000, 5000, 5000, 5000}}, _
        {"Pel_Steuerung", New Object() {80, 80, 80, 80, 80, 80, 80, 80, 80}}, _
        {"Pel_Ventilator", New Object() {1037, 1186, 1429, 1673, 1795, 2212, 1787, 1909, 2326}}, _
        {"Lp_ZUL_Nom", New Object() {53, 55, 58, 60, 61, 65, 60, 61, 65}}, _
        {"Lf_Filter", New Object() {2, 2, 2, 2, 2, 2, 2, 2, 2}}, _
        {"ED_SD", New Object() {3, 3, 3, 3, 3, 3, 3, 3, 3}}, _
        {"kp_ZUL", New Object() {0.048, 0.048, 0.048, 0.041, 0.041, 0.041, 0.041, 0.041, 0.041}}, _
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
        {"dp_ZUL_Max_Optionen", New Object() {656, 639, 596, 489, 474, 429, 450, 435, 390}}, _
        {"dp_SD", New Object() {10, 10, 10, 10, 10, 10, 10, 10, 10}}, _
        {"Wasserinhalt_Register", New Object() {12.5, 12.5, 15.8, 19.8, 19.8, 24.8, 26.6, 26.6, 31.6}}, _
        {"Wasserinhalt_Register_Heizen", New Object() {4.6, 4.6, 7.9, 7.4, 7.4, 12.4, 7.4, 7.4, 12.4}}, _
        {"Wasserinhalt_Register_Kuehlen", New Object() {7.9, 7.9, 7.9, 12.4, 12.4, 12.4, 19.2, 19.2, 19.2}}, _
        {"G_Gesamt", New Object() {286, 286, 293, 342, 342, 352, 353, 353, 363}}}


#End Region

    ''' <summary>
    ''' Every entry uses Speed2, like TC and MH. The heating coil is eRegisterTyp and the cooling
    ''' coil eRegisterTyp2.
    ''' </summary>
    Private Shared oIndexEntries As IndexEntry2() = {New IndexEntry2(0, EGeraeteGroessen.GROESSE_6, ERegisterTyp.TYP_A, ERegisterTyp.TYP_C, CCommon.EFanSpeed.Speed2), _
                                                     New IndexEntry2(1, EGeraeteGroessen.GROESSE_6, ERegisterTyp.TYP_B, ERegisterTyp.TYP_C, CCommon.EFanSpeed.Speed2), _
                                                     New IndexEntry2(2, EGeraeteGroessen.GROESSE_6, ERegisterTyp.TYP_C, ERegisterTyp.TYP_C, CCommon.EFanSpeed.Speed2), _
                                                     New IndexEntry2(3, EGeraeteGroessen.GROESSE_9, ERegisterTyp.TYP_A, ERegisterTyp.TYP_C, CCommon.EFanSpeed.Speed2), _
                                                     New IndexEntry2(4, EGeraeteGroessen.GROESSE_9, ERegisterTyp.TYP_B, ERegisterTyp.TYP_C, CCommon.EFanSpeed.Speed2), _
                                                     New IndexEntry2(5, EGeraeteGroessen.GROESSE_9, ERegisterTyp.TYP_C, ERegisterTyp.TYP_C, CCommon.EFanSpeed.Speed2), _
                                                     New IndexEntry2(6, EGeraeteGroessen.GROESSE_9, ERegisterTyp.TYP_A, ERegisterTyp.TYP_D, CCommon.EFanSpeed.Speed2), _
                                                     New IndexEntry2(7, EGeraeteGroessen.GROESSE_9, ERegisterTyp.TYP_B, ERegisterTyp.TYP_D, CCommon.EFanSpeed.Speed2), _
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
    ''' The setter accepts any integer; one with no entry only fails later in Value.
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
            Return CFDataMHC.dicValues(i_strValue)(nIndex)
        Catch ex As Exception
            ' A missing key, an index of -1, or any other failure is rethrown as a plain
            ' Exception. It names the key and index and keeps only the inner message.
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
        ' Returned when no entry matches; indexing with it in Value then throws.
        Return -1

    End Function


#End Region

End Class
