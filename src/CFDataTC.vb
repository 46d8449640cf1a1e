' Returns fixed technical data for the three TC variants, selected by parameter name. GetIndex
' turns the size and register type from the base constructor, plus the fan speed from Index2, into
' a column of dicValues, and Value reads that column. ValueDbl converts it to Double. Only Speed2
' appears in the entries, so the fan speed has to be set to it before any lookup succeeds.
Option Explicit On
Option Strict On

Public Class CFDataTC
    Inherits CFDataTopVent
    Implements IData


#Region " CONSTANTS "

    Public Const NIM As Double = Double.NaN
    Public Const FEHLT As Double = 0.0 'Fehlt bei den aktuellen Tests ???

#End Region


#Region " MEMBER VARIABLES "

    Private Shared DEFAULT_VALUES As Object() = {FEHLT, FEHLT, FEHLT}


    ''' <summary>
    ''' Each row has three columns, one per entry in oIndexEntries and in the same order, so adding
    ''' a variant means appending to every row.
    ''' </summary>
    Public Shared dicValues As New Dictionary(Of String, Object()) From { _
        {"Gtyp", New Object() {"TC-6-C", "TC-9-C", "TC-9-D"}}, _
        {"V_Nenn", New Object() {6000, 9000, 9000}}, _
        {"V_min", New Object() {3100, 5000, 5000}}, _
        {"Pel_Steuerung", New Object() {80, 80, 80}}, _
        {"Pel_Ventilator", New Object() {591, 1148, 1262}}, _
        {"Lp_ZUL_Nom", New Object() {51, 59, 59}}, _
        {"Lf_Filter", New Object() {2, 2, 2}}, _
        {"ED_SD", New Object() {3, 3, 3}}, _
        {"kp_ZUL", New Object() {0.071, 0.026, 0.026}}, _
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
        {"dp_ZUL_Max_Optionen", New Object() {670, 507, 468}}, _
        {"dp_Filterung_FK", New Object() {45, 45, 45}}, _
        {"dp_Filterung_FFK", New Object() {25, 25, 25}}, _
        {"dp_SD", New Object() {10, 10, 10}}, _
        {"Wasserinhalt_Register", New Object() {7.9, 12.4, 19.2}}, _
        {"G_Gesamt", New Object() {216, 265, 276}}, _
        {"G_SD", New Object() {13, 19, 19}}, _
        {"G_FK", New Object() {20, 24, 24}}, _
        {"G_FFK", New Object() {10, 13, 13}}}


#End Region

    ''' <summary>
    ''' Size 6 exists only with TYP_C, and size 9 with TYP_C or TYP_D. Example: GROESSE_9, TYP_D and
    ''' Speed2 give column 2, so Pel_Ventilator yields 1262 and Gtyp yields TC-9-D.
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

    Public Property Index2() As Integer Implements IData.Index2
        Get
            Return m_eFanSpeed
        End Get
        Set(ByVal Value As Integer)
            ' Stored unchecked; a value that matches no entry makes GetIndex return -1 on the next
            ' lookup.
            m_eFanSpeed = CType(Value, CCommon.EFanSpeed)
        End Set
    End Property

#End Region


#Region " PUBLIC METHODES TOPVENT4, TH 9A-9C "

    ''' <summary>
    ''' Overridable, and ValueDbl calls it through the instance, so a subclass override also changes
    ''' what ValueDbl returns. A missing key or a -1 index throws and is rethrown with the key and
    ''' index in the message.
    ''' </summary>
    Public Overridable Overloads Function Value(ByVal i_strValue As String) As Object Implements IData.Value
        Dim nIndex As Integer
        Try
            nIndex = GetIndex(Me.m_eGeraeteGroesse, Me.m_eRegisterTyp, Me.m_eFanSpeed)
            Return CFDataTC.dicValues(i_strValue)(nIndex)
        Catch ex As Exception
            Throw New Exception(String.Format("Value('{0}'), Index:'{1}', Exc:{2}", i_strValue, nIndex, ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' CDbl on a text entry such as Spannung throws outside the Try, so that error reaches the
    ''' caller unwrapped.
    ''' </summary>
    Public Overridable Overloads Function ValueDbl(ByVal i_strValue As String) As Double Implements IData.ValueDbl
        Return CDbl(Value(i_strValue))
    End Function

    ''' <summary>
    ''' Returns the nIndex of the first entry that matches all three arguments, or -1 when none
    ''' does.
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
