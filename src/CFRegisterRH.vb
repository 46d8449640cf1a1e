Option Explicit On
Option Strict On

''' <summary>
''' RoofVent register. It picks one column of the shared CFRegisterBaseRoofVent tables from unit
''' size, m_eRWZahl and register type.
''' </summary>
Public Class CFRegisterRH
  Inherits CFRegisterHeating

#Region "Membervariablen"
  ''' <summary>
  ''' Stored unit size. It is Protected, so a derived class can read or reassign it, and the next
  ''' call to GetIndex uses the new value because nothing is cached.
  ''' </summary>
  Protected m_eGeraeteGroesse As CFDataRoofVent.EGeraeteGroessen
  Protected m_eRWZahl As CFDataRoofVent.ERueckwaermzahl
  ''' <summary>
  ''' Register type. Together with m_eGeraeteGroesse and m_eRWZahl it must match one entry in
  ''' oIndexEntries; otherwise every lookup gets column -1.
  ''' </summary>
  Protected m_eRegisterTyp As CFDataRoofVent.ERegisterTyp

#End Region

#Region "Konstruktor"
  ''' <summary>
  ''' The results dictionary and data object go only to the base constructor. The three enum
  ''' arguments are kept here and set the column for every value lookup.
  ''' </summary>
  Public Sub New(ByVal i_dicResults As CDictObject,
                 ByVal i_oData As IData,
                 ByVal i_eGeraeteGroesse As CFDataRoofVent.EGeraeteGroessen,
                 ByVal i_eRWZahl As CFDataRoofVent.ERueckwaermzahl,
                 ByVal i_eRegisterTyp As CFDataRoofVent.ERegisterTyp)
    ' Visual Basic requires the base constructor call to come first, so the three fields are still
    ' at their default values while the base constructor runs.
    MyBase.New(i_dicResults, i_oData)

    ' GetIndex reads these three values on every lookup. Changing them later selects a different
    ' column.
    m_eGeraeteGroesse = i_eGeraeteGroesse
    m_eRWZahl = i_eRWZahl
    m_eRegisterTyp = i_eRegisterTyp
  End Sub

#End Region

#Region "Eigenschaften"
  Protected Overrides Function GetValueZuluftTemperatur(ByVal i_strKey As String) As Double
    ' The same index is used for every table. An unlisted combination yields -1, which is passed
    ' to Value unchanged.
    Dim i As Integer = GetIndex()
    ' The same key and column pair is used for the condensate and water pressure tables below. A
    ' single unit configuration therefore reads one consistent column across all three tables.
    Dim dbl As Double = CFRegisterBaseRoofVent.dicZuluftTemperatur.Value(i_strKey, i)
    Return dbl
  End Function

  ''' <summary>
  ''' Follows the same pattern as the supply air temperature lookup. GetIndex runs again on each
  ''' call instead of being cached, so any change to the three fields takes effect at once.
  ''' </summary>
  Protected Overrides Function GetValueKondensatMenge(ByVal i_strKey As String) As Double
    Dim i As Integer = GetIndex()
    Dim dblWert As Double = CFRegisterBaseRoofVent.dicKondensatMenge.Value(i_strKey, i)
    Return dblWert
  End Function

  ''' <summary>
  ''' Reads the water pressure loss from the shared table, using the key from the caller and the
  ''' column from GetIndex.
  ''' </summary>
  Protected Overrides Function GetValueDruckverlustWasser(ByVal i_strKey As String) As Double
    Dim i As Integer = GetIndex()
    Dim dblWert As Double = CFRegisterBaseRoofVent.dicDruckverlustWasser.Value(i_strKey, i)
    Return dblWert
  End Function

  ''' <summary>
  ''' Linear search over oIndexEntries where the first match wins. Returns -1 when no entry
  ''' matches all three values.
  ''' </summary>
  Private Function GetIndex() As Integer
    ' oIndexEntries is Shared, so every instance scans the same twelve entries. Each combination
    ' in the list is distinct, so the entry order does not change which column is found.
    For Each oIndexEntry As CFRegisterBaseRoofVent.IndexEntry In oIndexEntries
      ' VB's And does not short-circuit like AndAlso, so all three enum comparisons run for each
      ' entry. For these plain comparisons the result is the same either way.
      If oIndexEntry.eGeraeteGroesse = m_eGeraeteGroesse And
          oIndexEntry.eRWZahl = m_eRWZahl And
          oIndexEntry.eRegisterTyp = m_eRegisterTyp Then
        ' The column number stored in the entry is returned, not the loop position. For example,
        ' GROESSE_9 with GROESSE_R2 and TYP_C matches the sixth entry and returns 8.
        Return oIndexEntry.nIndex
      End If
    Next
    ' This is reached only after all twelve entries fail to match. For example, GROESSE_6 with
    ' GROESSE_RX and TYP_D ends here.
    Return -1
  End Function

#End Region

  ''' <summary>
  ''' Entry numbers are table columns, not positions in this array. Columns 4–6, 10–12, 16 and 17
  ''' are not listed. As a result GROESSE_9 with GROESSE_R2 and TYP_A, and any GROESSE_6 with
  ''' TYP_D, return -1.
  ''' </summary>
  Private Shared oIndexEntries() As CFRegisterBaseRoofVent.IndexEntry = New CFRegisterBaseRoofVent.IndexEntry() _
    {
          New CFRegisterBaseRoofVent.IndexEntry(0, CFDataRoofVent.EGeraeteGroessen.GROESSE_9,
                                                CFDataRoofVent.ERueckwaermzahl.GROESSE_RX,
                                                CFDataRoofVent.ERegisterTyp.TYP_A),
          New CFRegisterBaseRoofVent.IndexEntry(1, CFDataRoofVent.EGeraeteGroessen.GROESSE_9,
                                                CFDataRoofVent.ERueckwaermzahl.GROESSE_RX,
                                                CFDataRoofVent.ERegisterTyp.TYP_B),
          New CFRegisterBaseRoofVent.IndexEntry(2, CFDataRoofVent.EGeraeteGroessen.GROESSE_9,
                                                CFDataRoofVent.ERueckwaermzahl.GROESSE_RX,
                                                CFDataRoofVent.ERegisterTyp.TYP_C),
          New CFRegisterBaseRoofVent.IndexEntry(3, CFDataRoofVent.EGeraeteGroessen.GROESSE_9,
                                                CFDataRoofVent.ERueckwaermzahl.GROESSE_RX,
                                                CFDataRoofVent.ERegisterTyp.TYP_D),
          New CFRegisterBaseRoofVent.IndexEntry(7, CFDataRoofVent.EGeraeteGroessen.GROESSE_9,
                                                CFDataRoofVent.ERueckwaermzahl.GROESSE_R2,
                                                CFDataRoofVent.ERegisterTyp.TYP_B),
          New CFRegisterBaseRoofVent.IndexEntry(8, CFDataRoofVent.EGeraeteGroessen.GROESSE_9,
                                                CFDataRoofVent.ERueckwaermzahl.GROESSE_R2,
                                                CFDataRoofVent.ERegisterTyp.TYP_C),
          New CFRegisterBaseRoofVent.IndexEntry(9, CFDataRoofVent.EGeraeteGroessen.GROESSE_9,
                                                CFDataRoofVent.ERueckwaermzahl.GROESSE_R2,
                                                CFDataRoofVent.ERegisterTyp.TYP_D),
          New CFRegisterBaseRoofVent.IndexEntry(13, CFDataRoofVent.EGeraeteGroessen.GROESSE_6,
                                                CFDataRoofVent.ERueckwaermzahl.GROESSE_RX,
                                                CFDataRoofVent.ERegisterTyp.TYP_A),
          New CFRegisterBaseRoofVent.IndexEntry(14, CFDataRoofVent.EGeraeteGroessen.GROESSE_6,
                                                CFDataRoofVent.ERueckwaermzahl.GROESSE_RX,
                                                CFDataRoofVent.ERegisterTyp.TYP_B),
          New CFRegisterBaseRoofVent.IndexEntry(15, CFDataRoofVent.EGeraeteGroessen.GROESSE_6,
                                                CFDataRoofVent.ERueckwaermzahl.GROESSE_RX,
                                                CFDataRoofVent.ERegisterTyp.TYP_C),
          New CFRegisterBaseRoofVent.IndexEntry(18, CFDataRoofVent.EGeraeteGroessen.GROESSE_6,
                                                CFDataRoofVent.ERueckwaermzahl.GROESSE_R2,
                                                CFDataRoofVent.ERegisterTyp.TYP_B),
          New CFRegisterBaseRoofVent.IndexEntry(19, CFDataRoofVent.EGeraeteGroessen.GROESSE_6,
                                                CFDataRoofVent.ERueckwaermzahl.GROESSE_R2,
                                                CFDataRoofVent.ERegisterTyp.TYP_C)
    }

End Class
