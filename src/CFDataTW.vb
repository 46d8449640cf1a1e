''' <summary>
''' Serves the technical data of the TW units (sizes TW-2, TW-3 and TW-5, three fan speeds each)
''' through the IData interface. The shared dicValues table holds one array of nine columns per data
''' key, and the shared oIndexEntries table maps each size and fan speed pair to one column. Value
''' finds the column from the size stored by the constructor and the fan speed set through Index2,
''' then returns that key's entry; ValueDbl converts it to Double. Index2 has to be set before
''' reading, since the column depends on the current fan speed.
''' </summary>
Public Class CFDataTW
  Inherits CFDataTopVent
  Implements IData

#Region " values "
  ''' <summary>
  ''' NIM is NaN, which is unequal to every value, itself included, so comparing with it by = is
  ''' always False; Double.IsNaN is the test that works.
  ''' </summary>
  Public Const NIM As Double = Double.NaN
  Public Const FEHLT As Double = 0
#End Region 'values

#Region " attributes & properties "
  Protected m_eGeraeteGroesse As ETV_TW_GeraeteGroessen

  ''' <summary>
  ''' Each key holds nine entries: three per size in the order TW-2, TW-3, TW-5, and within a size
  ''' the fastest speed first. For example, column 4 (TW-3, Speed2) gives V_Input 2050. A key added
  ''' here needs all nine entries, or Value fails for the columns it lacks.
  ''' </summary>
  Public Shared dicValues As New Generic.Dictionary(Of String, Object()) From _
  {
    {"Gtyp", New Object() {"TW-2", "TW-2", "TW-2", _
                           "TW-3", "TW-3", "TW-3", _
                           "TW-5", "TW-5", "TW-5"}},
    {"V_Nenn", New Object() {1850, 1850, 1850, _
                             3100, 3100, 3100, _
                             4400, 4400, 4400}},
    {"V_min", New Object() {880, 880, 880, _
                            1420, 1420, 1420, _
                            2050, 2050, 2050}},
    {"V_Input", New Object() {1850, 1350, 880, _
                              3100, 2050, 1420, _
                              4400, 3150, 2050}},
    {"Pel_Ventilator", New Object() {0.15, 0.15, 0.15, _
                                     0.18, 0.18, 0.18, _
                                     0.26, 0.26, 0.26}},
    {"Pel_Steuerung", New Object() {0, 0, 0, _
                                    0, 0, 0, _
                                    0, 0, 0}},
    {"Anschlussleistung", New Object() {0.15, 0.15, 0.15, _
                                        0.18, 0.18, 0.18, _
                                        0.26, 0.26, 0.26}},
    {"Stromaufnahme", New Object() {1.1, 1.1, 1.1, _
                                    1.3, 1.3, 1.3, _
                                    1.9, 1.9, 1.9}},
    {"Spannung", New Object() {"230", "230", "230", _
                               "230", "230", "230", _
                               "230", "230", "230"}},
    {"Frequenz", New Object() {50, 50, 50, _
                               50, 50, 50, _
                               50, 50, 50}},
    {"Max_Ausblashoehe", New Object() {3.7, 3.7, 3.7, _
                                       3.7, 3.7, 3.7, _
                                       3.7, 3.7, 3.7}},
    {"Max_Wurfweite_hor", New Object() {3.7, 3.7, 3.7, _
                                        3.7, 3.7, 3.7, _
                                        3.7, 3.7, 3.7}},
    {"Schalldruckpegel_Nom", New Object() {57.5, 57.5, 57.5, _
                                           58.5, 58.5, 58.5, _
                                           58.5, 58.5, 58.5}},
    {"GesamtSchallleistungspegel", New Object() {79.5, 79.5, 79.5, _
                                                 80.5, 80.5, 80.5, _
                                                 80.5, 80.5, 80.5}},
    {"Wasserinhalt_Register", New Object() {1.6, 1.6, 1.6, _
                                            2.6, 2.6, 2.6, _
                                            3.6, 3.6, 3.6}},
    {"Gewicht", New Object() {22.6, 22.6, 22.6, _
                              31.2, 31.2, 31.2, _
                              38.8, 38.8, 38.8}}
  }


    Protected Structure IndexEntry
        Dim nIndex As Integer
        Dim eGeraeteGroesse As ETV_TW_GeraeteGroessen
        Dim eFanSpeed As CCommon.EFanSpeed
        Sub New(ByVal i_nIndex As Integer, _
                ByVal i_eGeraeteGroesse As ETV_TW_GeraeteGroessen, _
                ByVal i_eFanSpeed As CCommon.EFanSpeed)
            nIndex = i_nIndex
            eGeraeteGroesse = i_eGeraeteGroesse
            eFanSpeed = i_eFanSpeed
        End Sub
    End Structure

    ''' <summary>
    ''' nIndex must equal the column position in dicValues. Speed3 maps to the V_Input that equals
    ''' V_Nenn, and Speed1 to the one that equals V_min (TW-5: 4400 and 2050).
    ''' </summary>
    Private Shared oIndexEntries() As IndexEntry = { _
        New IndexEntry(0, ETV_TW_GeraeteGroessen.T_2, CCommon.EFanSpeed.Speed3), _
        New IndexEntry(1, ETV_TW_GeraeteGroessen.T_2, CCommon.EFanSpeed.Speed2), _
        New IndexEntry(2, ETV_TW_GeraeteGroessen.T_2, CCommon.EFanSpeed.Speed1), _
        New IndexEntry(3, ETV_TW_GeraeteGroessen.T_3, CCommon.EFanSpeed.Speed3), _
        New IndexEntry(4, ETV_TW_GeraeteGroessen.T_3, CCommon.EFanSpeed.Speed2), _
        New IndexEntry(5, ETV_TW_GeraeteGroessen.T_3, CCommon.EFanSpeed.Speed1), _
        New IndexEntry(6, ETV_TW_GeraeteGroessen.T_5, CCommon.EFanSpeed.Speed3), _
        New IndexEntry(7, ETV_TW_GeraeteGroessen.T_5, CCommon.EFanSpeed.Speed2), _
        New IndexEntry(8, ETV_TW_GeraeteGroessen.T_5, CCommon.EFanSpeed.Speed1) _
    }

#End Region 'attributes & properties


#Region " interface IData "

  ''' <summary>
  ''' The setter casts without a check, so an integer outside EFanSpeed is stored as is; Value then
  ''' finds no column and throws.
  ''' </summary>
  Property Index2() As Integer Implements IData.Index2
    Get
      Return CInt(m_eFanSpeed)
    End Get
    Set(ByVal value As Integer)
      m_eFanSpeed = CType(value, CCommon.EFanSpeed)
    End Set
  End Property


  Overloads Function Value(ByVal i_strValue As String) As Object Implements IData.Value
    Dim nIndex As Integer
    Try
      ' If no entry matches, GetIndex gives -1 and the array access fails. That error, like an
      ' unknown key, is rethrown with the key and the index in its message.
      nIndex = GetIndex(m_eGeraeteGroesse, m_eFanSpeed)
      Return dicValues(i_strValue)(nIndex)
    Catch e As System.Exception
      Throw New System.Exception(String.Format("Value('{0}'), Index:'{1}', Exc:{2}", _
                                               i_strValue, nIndex, e.Message))
    End Try
  End Function


  ''' <summary>
  ''' A numeric string such as the "230" of Spannung converts, but a text value such as Gtyp throws
  ''' here, outside Value's wrapping.
  ''' </summary>
  Function ValueDbl(ByVal i_strValue As String) As Double Implements IData.ValueDbl
    Return CType(Value(i_strValue), Double)
  End Function


#End Region 'interface IData


#Region " methods "
  ''' <summary>
  ''' Linear search in which the first matching entry wins; the result is -1 when the pair is
  ''' absent.
  ''' </summary>
  Private Shared Function GetIndex(ByVal i_eGeraeteGroesse As ETV_TW_GeraeteGroessen, _
                                   ByVal i_eFanSpeed As CCommon.EFanSpeed) As Integer
    Dim oIndexEntry As IndexEntry
    For Each oIndexEntry In CFDataTW.oIndexEntries
      If oIndexEntry.eGeraeteGroesse = i_eGeraeteGroesse And _
         oIndexEntry.eFanSpeed = i_eFanSpeed Then Return oIndexEntry.nIndex
    Next
    Return -1
  End Function
#End Region 'methods


#Region " class CFDataTW "
  Sub New(ByVal i_nGeraeteGroesse As ETV_TW_GeraeteGroessen)
    ' The base always gets GROESSE_6 and TYP_A, whatever the TW size; the lookups use only
    ' m_eGeraeteGroesse.
    MyBase.New(EGeraeteGroessen.GROESSE_6, ERegisterTyp.TYP_A)
    m_eGeraeteGroesse = i_nGeraeteGroesse
  End Sub 'New
#End Region


End Class
