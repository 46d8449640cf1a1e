Option Explicit On
Option Strict On

''' <summary>
''' ProcessVent heating register, used by PVH units and, with device type PVC, for the heating case
''' of PVC units. It picks one column of the shared CFRegisterBaseTopVent tables from device type,
''' unit size and register type.
''' </summary>
''' <remarks>
''' No coil coefficients for ProcessVent units are in the files. The PVH/PVC coils have the water
''' contents of the size-9 TopVent coils (CFDataPVH 7.4 / 7.4 / 12.4 for A / B / C as CFDataTH size 9;
''' CFDataPVC 12.4 / 19.4 for C / D against 12.4 / 19.2 in CFDataTC size 9), so the size-9 TopVent
''' columns at 9000 m³/h are used (the 7000 m³/h columns hold no values). These are borrowed
''' coefficients, not data measured for these units. SV and HV have the same coil and share a
''' column; they differ only in V_Nenn, by which CFRegisterHeating scales the output.
''' </remarks>
Public Class CFRegisterPVH
  Inherits CFRegisterHeating

#Region "Membervariablen"
  Protected m_eGeraeteTyp As CCommon.EProcessVentDeviceTypes
  Protected m_eGeraeteGroesse As CFDataProcessVent.EGeraeteGroessen
  Protected m_eRegisterTyp As CFDataProcessVent.ERegisterTyp

#End Region

#Region "Konstruktor"
  Public Sub New(ByVal i_dicResults As CDictObject,
                 ByVal i_oData As IData,
                 ByVal i_eGeraeteTyp As CCommon.EProcessVentDeviceTypes,
                 ByVal i_eGeraeteGroesse As CFDataProcessVent.EGeraeteGroessen,
                 ByVal i_eRegisterTyp As CFDataProcessVent.ERegisterTyp)
    MyBase.New(i_dicResults, i_oData)

    ' GetIndex reads these three values on every lookup.
    m_eGeraeteTyp = i_eGeraeteTyp
    m_eGeraeteGroesse = i_eGeraeteGroesse
    m_eRegisterTyp = i_eRegisterTyp
  End Sub

#End Region

#Region "Eigenschaften"
  ''' <summary>
  ''' The T_ZuluftPWT path asks for kT, kV, kS, k and kP. The TopVent heating table names the same
  ''' coefficients with an H suffix (kTH, kVH, kSH, kH, kPH), so the suffix is added here. A
  ''' missing key or index -1 yields 0 from CDictDblArray.Value.
  ''' </summary>
  Protected Overrides Function GetValueZuluftTemperatur(ByVal i_strKey As String) As Double
    Return CFRegisterBaseTopVent.dicHeizen.Value(i_strKey & "H", GetIndex())
  End Function

  Protected Overrides Function GetValueKondensatMenge(ByVal i_strKey As String) As Double
    Return CFRegisterBaseTopVent.dicKondensatMenge.Value(i_strKey, GetIndex())
  End Function

  Protected Overrides Function GetValueDruckverlustWasser(ByVal i_strKey As String) As Double
    Return CFRegisterBaseTopVent.dicHeizen.Value(i_strKey & "H", GetIndex())
  End Function

  ''' <summary>
  ''' Linear search over oIndexEntries where the first match wins. Returns -1 when no entry
  ''' matches all three values.
  ''' </summary>
  Private Function GetIndex() As Integer
    For Each oIndexEntry As IndexEntry In oIndexEntries
      If oIndexEntry.eGeraeteTyp = m_eGeraeteTyp And
          oIndexEntry.eGeraeteGroesse = m_eGeraeteGroesse And
          oIndexEntry.eRegisterTyp = m_eRegisterTyp Then
        Return oIndexEntry.nIndex
      End If
    Next
    Return -1
  End Function

#End Region

#Region "Structures"
  ''' <summary>
  ''' Holds a column nIndex of the CFRegisterBaseTopVent tables together with a ProcessVent device
  ''' type, unit size and register type. CFRegisterPVC uses it too.
  ''' </summary>
  Public Structure IndexEntry
    Public nIndex As Integer
    Public eGeraeteTyp As CCommon.EProcessVentDeviceTypes
    Public eGeraeteGroesse As CFDataProcessVent.EGeraeteGroessen
    Public eRegisterTyp As CFDataProcessVent.ERegisterTyp

    Public Sub New(ByVal i_nIndex As Integer, ByVal i_eGeraeteTyp As CCommon.EProcessVentDeviceTypes, ByVal i_eGeraeteGroesse As CFDataProcessVent.EGeraeteGroessen, ByVal i_eRegisterTyp As CFDataProcessVent.ERegisterTyp)
      nIndex = i_nIndex
      eGeraeteTyp = i_eGeraeteTyp
      eGeraeteGroesse = i_eGeraeteGroesse
      eRegisterTyp = i_eRegisterTyp
    End Sub
  End Structure
#End Region

  ''' <summary>
  ''' Entry numbers are CFRegisterBaseTopVent columns: 10 / 11 / 12 / 13 are the size-9 coils A / B /
  ''' C / D at 9000 m³/h. PVH has coils A, B, C and PVC has C, D; the PVC coil heats in winter,
  ''' so its heating case reads the heating column of the same coil.
  ''' </summary>
  Private Shared oIndexEntries() As IndexEntry = New IndexEntry() _
    {
          New IndexEntry(10, CCommon.EProcessVentDeviceTypes.PVH, CFDataProcessVent.EGeraeteGroessen.GROESSE_SV, CFDataProcessVent.ERegisterTyp.TYP_A),
          New IndexEntry(11, CCommon.EProcessVentDeviceTypes.PVH, CFDataProcessVent.EGeraeteGroessen.GROESSE_SV, CFDataProcessVent.ERegisterTyp.TYP_B),
          New IndexEntry(12, CCommon.EProcessVentDeviceTypes.PVH, CFDataProcessVent.EGeraeteGroessen.GROESSE_SV, CFDataProcessVent.ERegisterTyp.TYP_C),
          New IndexEntry(10, CCommon.EProcessVentDeviceTypes.PVH, CFDataProcessVent.EGeraeteGroessen.GROESSE_HV, CFDataProcessVent.ERegisterTyp.TYP_A),
          New IndexEntry(11, CCommon.EProcessVentDeviceTypes.PVH, CFDataProcessVent.EGeraeteGroessen.GROESSE_HV, CFDataProcessVent.ERegisterTyp.TYP_B),
          New IndexEntry(12, CCommon.EProcessVentDeviceTypes.PVH, CFDataProcessVent.EGeraeteGroessen.GROESSE_HV, CFDataProcessVent.ERegisterTyp.TYP_C),
          New IndexEntry(12, CCommon.EProcessVentDeviceTypes.PVC, CFDataProcessVent.EGeraeteGroessen.GROESSE_SV, CFDataProcessVent.ERegisterTyp.TYP_C),
          New IndexEntry(13, CCommon.EProcessVentDeviceTypes.PVC, CFDataProcessVent.EGeraeteGroessen.GROESSE_SV, CFDataProcessVent.ERegisterTyp.TYP_D),
          New IndexEntry(12, CCommon.EProcessVentDeviceTypes.PVC, CFDataProcessVent.EGeraeteGroessen.GROESSE_HV, CFDataProcessVent.ERegisterTyp.TYP_C),
          New IndexEntry(13, CCommon.EProcessVentDeviceTypes.PVC, CFDataProcessVent.EGeraeteGroessen.GROESSE_HV, CFDataProcessVent.ERegisterTyp.TYP_D)
    }

End Class
