' Returns fixed per-variant values for TV units from one shared dictionary whose arrays hold nine
' slots, one for each combination of unit size and fan speed. The constructor stores the size in
' this class's own m_eGeraeteGroesse, and Index2 sets the inherited m_eFanSpeed. Value turns both
' into a slot through oIndexEntries and then reads the named array. Every instance shares the same
' dictionary and index table.
Imports Milazo.Common
Imports System.Collections.Generic

Public Class CFDataTV : Inherits CFDataTopVent : Implements IData

  ' --- class constants ---
  Public Const NIM As Double = Double.NaN
  Public Const FEHLT As Double = 0

  ' --- class members ---
  Protected m_eGeraeteGroesse As ETV_TW_GeraeteGroessen

  ' --- class variables ---
  Protected Structure IndexEntry
    Dim nIndex As Integer
    Dim eGeraeteGroesse As ETV_TW_GeraeteGroessen
    Dim eFanSpeed As CCommon.EFanSpeed
    Public Sub New(ByVal i_nIndex As Integer, ByVal i_eGeraeteGroesse As ETV_TW_GeraeteGroessen, ByVal i_eFanSpeed As CCommon.EFanSpeed)
      nIndex = i_nIndex
      eGeraeteGroesse = i_eGeraeteGroesse
      eFanSpeed = i_eFanSpeed
    End Sub
  End Structure

  ' --- class variables ---
  Public Shared dicValues As New Dictionary(Of String, Object()) From {
    {"Gtyp", New Object() {"TV-2", "TV-2", "TV-2", "TV-4", "TV-4", "TV-4", "TV-5", "TV-5", "TV-5"}},
    {"V_Nenn", New Object() {2100, 2100, 2100, 4850, 4850, 4850, 5700, 5700, 5700}},
    {"V_min", New Object() {1100, 1100, 1100, 2400, 2400, 2400, 3000, 3000, 3000}},
    {"V_Input", New Object() {2100, 1650, 1100, 4850, 3600, 2400, 5700, 4100, 3000}},
    {"Pel_Ventilator", New Object() {0.1, 0.1, 0.1, 0.25, 0.25, 0.25, 0.37, 0.37, 0.37}},
    {"Pel_Steuerung", New Object() {0, 0, 0, 0, 0, 0, 0, 0, 0}},
    {"Anschlussleistung", New Object() {0.1, 0.1, 0.1, 0.25, 0.25, 0.25, 0.37, 0.37, 0.37}},
    {"Stromaufnahme", New Object() {0.51, 0.51, 0.51, 1.3, 1.3, 1.3, 1.7, 1.7, 1.7}},
    {"Spannung", New Object() {"230", "230", "230", "230", "230", "230", "230", "230", "230"}},
    {"Frequenz", New Object() {50, 50, 50, 50, 50, 50, 50, 50, 50}},
    {"Max_Ausblashoehe", New Object() {5.5, 5.5, 5.5, 5.5, 5.5, 5.5, 5.5, 5.5, 5.5}},
    {"Max_Wurfweite_hor", New Object() {14.0, 14.0, 14.0, 22.0, 22.0, 22.0, 25.0, 25.0, 25.0}},
    {"Geraeteabstand_min", New Object() {3, 3, 3, 6, 6, 6, 6, 6, 6}},
    {"Geraeteabstand_max", New Object() {7, 7, 7, 12, 12, 12, 12, 12, 12}},
    {"Wandabstand_min", New Object() {1.5, 1.5, 1.5, 3, 3, 3, 3, 3, 3}},
    {"Wandabstand_max", New Object() {3.5, 3.5, 3.5, 6, 6, 6, 6, 6, 6}},
    {"Schalldruckpegel_Nom", New Object() {50, 50, 50, 54, 54, 54, 56, 56, 56}},
    {"GesamtSchallleistungspegel", New Object() {72, 72, 72, 76, 76, 76, 78, 78, 78}},
    {"Wasserinhalt_Register", New Object() {1.12, 1.12, 1.12, 2.16, 2.16, 2.16, 3.1, 3.1, 3.1}},
    {"Gewicht", New Object() {16.2, 16.2, 16.2, 23.0, 23.0, 23.0, 24.4, 24.4, 24.4}}
  }

  ''' <summary>
  ''' For example, T_4 with Speed2 is entry 4, so Value("V_Input") returns 3600 and Value("Gtyp")
  ''' returns "TV-4".
  ''' </summary>
  Private Shared oIndexEntries() As IndexEntry = _
                      {
                        New IndexEntry(0, ETV_TW_GeraeteGroessen.T_2, CCommon.EFanSpeed.Speed3),
                        New IndexEntry(1, ETV_TW_GeraeteGroessen.T_2, CCommon.EFanSpeed.Speed2),
                        New IndexEntry(2, ETV_TW_GeraeteGroessen.T_2, CCommon.EFanSpeed.Speed1),
                        New IndexEntry(3, ETV_TW_GeraeteGroessen.T_4, CCommon.EFanSpeed.Speed3),
                        New IndexEntry(4, ETV_TW_GeraeteGroessen.T_4, CCommon.EFanSpeed.Speed2),
                        New IndexEntry(5, ETV_TW_GeraeteGroessen.T_4, CCommon.EFanSpeed.Speed1),
                        New IndexEntry(6, ETV_TW_GeraeteGroessen.T_5, CCommon.EFanSpeed.Speed3),
                        New IndexEntry(7, ETV_TW_GeraeteGroessen.T_5, CCommon.EFanSpeed.Speed2),
                        New IndexEntry(8, ETV_TW_GeraeteGroessen.T_5, CCommon.EFanSpeed.Speed1)
                      }

  ' --- constructors ---
  Public Sub New(ByVal i_nGeraeteGroesse As ETV_TW_GeraeteGroessen)
    ' The base receives a fixed GROESSE_6 and TYP_A, while the lookup in this class depends only
    ' on the TV size and the fan speed.
    MyBase.New(EGeraeteGroessen.GROESSE_6, ERegisterTyp.TYP_A)
    m_eGeraeteGroesse = i_nGeraeteGroesse
  End Sub
  ' --- public methods ---

  Public Property Index2 As Integer Implements IData.Index2
    Get
      Return m_eFanSpeed
    End Get
    Set(value As Integer)
      m_eFanSpeed = value
    End Set
  End Property
  Public Overloads Function Value(ByVal i_strValue As String) As Object Implements IData.Value
    Dim nIndex As Integer
    Try
      nIndex = GetIndex(m_eGeraeteGroesse, m_eFanSpeed)
      ' An unknown name throws KeyNotFoundException and a -1 index throws
      ' IndexOutOfRangeException. Both are rethrown with the name and the index in the message.
      Return dicValues(i_strValue)(nIndex)

    Catch ex As Exception
      Throw New Exception(String.Format("Value('{0}'), Index:'{1}', Exc:{2}", i_strValue, nIndex, ex.Message))
    End Try
  End Function

  Public Overloads Function ValueDbl(ByVal i_strValue As String) As Double Implements IData.ValueDbl
    ' Text rows such as Gtyp or Spannung cannot be converted and throw InvalidCastException here.
    Return CType(Value(i_strValue), Double)
  End Function
  ''' <summary>
  ''' The first entry matching both size and fan speed wins; the result is -1 when none does.
  ''' </summary>
  Private Shared Function GetIndex(ByVal i_eGeraeteGroesse As ETV_TW_GeraeteGroessen, _
                                   ByVal i_eFanSpeed As CCommon.EFanSpeed) As Integer
    For Each oEntry As IndexEntry In oIndexEntries
      If (oEntry.eGeraeteGroesse = i_eGeraeteGroesse) And (oEntry.eFanSpeed = i_eFanSpeed) Then
        Return oEntry.nIndex
      End If
    Next
    Return -1
  End Function
End Class
