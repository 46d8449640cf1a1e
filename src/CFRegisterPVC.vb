''' <summary>
''' ProcessVent cooling register of PVC units. Its coefficients come from the shared
''' CFRegisterBaseTopVent tables, chosen by device type, size and register type. Only the key-only
''' lookups are overridden, which the T_ZuluftPWT path of CFRegisterCooling reads; the V_Nenn
''' lookups keep the base value 0.
''' </summary>
''' <remarks>
''' No coil coefficients for ProcessVent units are in the files. The PVC coils have the water
''' contents of the size-9 TopVent cooling coils (CFDataPVC 12.4 / 19.4 for C / D against 12.4 /
''' 19.2 in CFDataTC size 9), so the size-9 TopVent cooling columns at 9000 m³/h are used. These
''' are borrowed coefficients, not data measured for these units. SV and HV have the same coil and
''' share a column; they differ only in V_Nenn, by which CFRegisterCooling scales the output.
''' </remarks>
Public Class CFRegisterPVC
	Inherits CFRegisterCooling


	#Region " ProcessVent "

	''' <summary>
	''' CFRegisterCooling computes a water coil from the lookups below, or a heat-pump coil from
	''' the heat-pump values of the data set (kT, AT, BT, kx, Ax, Bx, Anzahl_WP) in its WP
	''' overloads. The flag tells which kind this register is. PVC units have a water coil, so
	''' CFCalculatePVCBase passes False and calls the water overload; CFDataPVC has no heat-pump
	''' values.
	''' </summary>
	Protected m_bWaermepumpe As Boolean
	Protected m_eGeraeteTyp As CCommon.EProcessVentDeviceTypes
	Protected m_eGeraeteGroesse As CFDataProcessVent.EGeraeteGroessen
	Protected m_eRegisterTyp As CFDataProcessVent.ERegisterTyp
	''' <summary>
	''' Maps each supported combination to a CFRegisterBaseTopVent column: 12 / 13 are the size-9
	''' coils C / D at 9000 m³/h, the only columns of dicKuehlen and dicKondensatMenge with size-9
	''' values.
	''' </summary>
	Private Shared oIndexEntries As CFRegisterPVH.IndexEntry() = New CFRegisterPVH.IndexEntry() _
	{
	  New CFRegisterPVH.IndexEntry(12, CCommon.EProcessVentDeviceTypes.PVC, CFDataProcessVent.EGeraeteGroessen.GROESSE_SV, CFDataProcessVent.ERegisterTyp.TYP_C) _
	, New CFRegisterPVH.IndexEntry(13, CCommon.EProcessVentDeviceTypes.PVC, CFDataProcessVent.EGeraeteGroessen.GROESSE_SV, CFDataProcessVent.ERegisterTyp.TYP_D) _
	, New CFRegisterPVH.IndexEntry(12, CCommon.EProcessVentDeviceTypes.PVC, CFDataProcessVent.EGeraeteGroessen.GROESSE_HV, CFDataProcessVent.ERegisterTyp.TYP_C) _
	, New CFRegisterPVH.IndexEntry(13, CCommon.EProcessVentDeviceTypes.PVC, CFDataProcessVent.EGeraeteGroessen.GROESSE_HV, CFDataProcessVent.ERegisterTyp.TYP_D) _
	}


	#End Region


	#Region " Constructors "

	Public Sub New(ByVal i_dicResults As CDictObject _
								 , ByVal i_oData As IData _
								 , ByVal i_bWaermepumpe As Boolean _
								 , ByVal i_eGeraeteTyp As CCommon.EProcessVentDeviceTypes _
								 , ByVal i_eGeraeteGroesse As CFDataProcessVent.EGeraeteGroessen _
								 , ByVal i_eRegisterTyp As CFDataProcessVent.ERegisterTyp)
		MyBase.New(i_dicResults, i_oData)

		Me.m_bWaermepumpe = i_bWaermepumpe
		Me.m_eGeraeteTyp = i_eGeraeteTyp
		Me.m_eGeraeteGroesse = i_eGeraeteGroesse
		Me.m_eRegisterTyp = i_eRegisterTyp
	End Sub

	#End Region

	#Region " Gibt den Zuluftkoeffizienten zurück, egal welcher Wert im Key übergeben wird "

	''' <summary>
	''' The T_ZuluftPWT path asks for kT, kF, kV, kS and k; the TopVent cooling table names them with
	''' a K suffix (kTK, kFK, kVK, kSK, kK).
	''' </summary>
	Protected Overrides Function GetValueZuluftTemperatur(ByVal i_strKey As String) As Double
		Return CFRegisterBaseTopVent.dicKuehlen.Value(i_strKey & "K", Me.GetIndex)
	End Function

	#End Region


	#Region " Gibt den Kondensatmengen-Koeffizienten zurück, egal welcher Wert im Key übergeben wird "

	Protected Overrides Function GetValueKondensatMenge(ByVal i_strKey As String) As Double
		Return CFRegisterBaseTopVent.dicKondensatMenge.Value(i_strKey, Me.GetIndex)
	End Function

	#End Region


	#Region " Gibt den Druckverlust des Kühlers zurück, egal welcher Wert im Key übergeben wird "

	''' <summary>
	''' Asked for as kP; the TopVent cooling table holds it as kPK.
	''' </summary>
	Protected Overrides Function GetValueDruckverlustWasser(ByVal i_strKey As String) As Double
		Return CFRegisterBaseTopVent.dicKuehlen.Value(i_strKey & "K", Me.GetIndex)
	End Function

	#End Region


	#Region " private "

	Private Function GetIndex() As Integer

		For Each Entry As CFRegisterPVH.IndexEntry In CFRegisterPVC.oIndexEntries
			' Linear search on every coefficient lookup; the first matching entry wins.
			If (Entry.eGeraeteTyp = Me.m_eGeraeteTyp And Entry.eGeraeteGroesse = Me.m_eGeraeteGroesse And Entry.eRegisterTyp = Me.m_eRegisterTyp) Then
				Return Entry.nIndex
			End If
		Next

		' Combinations not listed return -1, which the table lookup turns into 0.
		Return -1

	End Function

	#End Region


End Class
