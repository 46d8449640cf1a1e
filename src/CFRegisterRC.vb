' Binds the cooling-coil calculation to RoofVent tables. A unit is identified by size,
' Rueckwaermzahl and register type; GetIndex turns that triple into a table index, and the three
' key-only lookups read the shared RoofVent dictionaries at that index. The constructor sets the
' triple, and every lookup reads it through GetIndex.
#Region " Imports "

#End Region


''' <summary>
''' Only the key-only lookups are overridden; the V_Nenn-dependent lookups keep the base return of
''' 0.
''' </summary>
Public Class CFRegisterRC
	Inherits CFRegisterCooling


	#Region " RoofVent "

	''' <summary>
	''' Set once in the constructor; together the three values select the entry in oIndexEntries.
	''' </summary>
	Protected m_eGeraeteGroesse As CFDataRoofVent.EGeraeteGroessen
	Protected m_eRWZahl As CFDataRoofVent.ERueckwaermzahl
	Protected m_eRegisterTyp As CFDataRoofVent.ERegisterTyp
	''' <summary>
	''' Shared table of supported combinations. GROESSE_9 has TYP_B to TYP_D for both RX and R2
	''' (indices 4–6 and 10–12), while GROESSE_6 has only TYP_B and TYP_C (16, 17, 20, 21).
	''' </summary>
	Private Shared oIndexEntries As CFRegisterBaseRoofVent.IndexEntry() = New CFRegisterBaseRoofVent.IndexEntry() _
	{
	  New CFRegisterBaseRoofVent.IndexEntry(4, CFDataRoofVent.EGeraeteGroessen.GROESSE_9, CFDataRoofVent.ERueckwaermzahl.GROESSE_RX, CFDataRoofVent.ERegisterTyp.TYP_B) _
	, New CFRegisterBaseRoofVent.IndexEntry(5, CFDataRoofVent.EGeraeteGroessen.GROESSE_9, CFDataRoofVent.ERueckwaermzahl.GROESSE_RX, CFDataRoofVent.ERegisterTyp.TYP_C) _
	, New CFRegisterBaseRoofVent.IndexEntry(6, CFDataRoofVent.EGeraeteGroessen.GROESSE_9, CFDataRoofVent.ERueckwaermzahl.GROESSE_RX, CFDataRoofVent.ERegisterTyp.TYP_D) _
	, New CFRegisterBaseRoofVent.IndexEntry(10, CFDataRoofVent.EGeraeteGroessen.GROESSE_9, CFDataRoofVent.ERueckwaermzahl.GROESSE_R2, CFDataRoofVent.ERegisterTyp.TYP_B) _
	, New CFRegisterBaseRoofVent.IndexEntry(11, CFDataRoofVent.EGeraeteGroessen.GROESSE_9, CFDataRoofVent.ERueckwaermzahl.GROESSE_R2, CFDataRoofVent.ERegisterTyp.TYP_C) _
	, New CFRegisterBaseRoofVent.IndexEntry(12, CFDataRoofVent.EGeraeteGroessen.GROESSE_9, CFDataRoofVent.ERueckwaermzahl.GROESSE_R2, CFDataRoofVent.ERegisterTyp.TYP_D) _
	, New CFRegisterBaseRoofVent.IndexEntry(16, CFDataRoofVent.EGeraeteGroessen.GROESSE_6, CFDataRoofVent.ERueckwaermzahl.GROESSE_RX, CFDataRoofVent.ERegisterTyp.TYP_B) _
	, New CFRegisterBaseRoofVent.IndexEntry(17, CFDataRoofVent.EGeraeteGroessen.GROESSE_6, CFDataRoofVent.ERueckwaermzahl.GROESSE_RX, CFDataRoofVent.ERegisterTyp.TYP_C) _
	, New CFRegisterBaseRoofVent.IndexEntry(20, CFDataRoofVent.EGeraeteGroessen.GROESSE_6, CFDataRoofVent.ERueckwaermzahl.GROESSE_R2, CFDataRoofVent.ERegisterTyp.TYP_B) _
	, New CFRegisterBaseRoofVent.IndexEntry(21, CFDataRoofVent.EGeraeteGroessen.GROESSE_6, CFDataRoofVent.ERueckwaermzahl.GROESSE_R2, CFDataRoofVent.ERegisterTyp.TYP_C) _
	}


	#End Region


	#Region " Constructors "

	Public Sub New(ByVal i_dicResults As CDictObject _
								 , ByVal i_oData As IData _
								 , ByVal i_eGeraeteGroesse As CFDataRoofVent.EGeraeteGroessen _
								 , ByVal i_eRWZahl As CFDataRoofVent.ERueckwaermzahl _
								 , ByVal i_eRegisterTyp As CFDataRoofVent.ERegisterTyp)
		MyBase.New(i_dicResults, i_oData)

		Me.m_eGeraeteGroesse = i_eGeraeteGroesse
		Me.m_eRWZahl = i_eRWZahl
		Me.m_eRegisterTyp = i_eRegisterTyp
	End Sub

	#End Region

	#Region " Gibt den Zuluftkoeffizienten zurück, egal welcher Wert im Key übergeben wird "

	''' <summary>
	''' Passes the key through unchanged and uses the index from GetIndex to pick the dictionary
	''' entry.
	''' </summary>
	Protected Overrides Function GetValueZuluftTemperatur(ByVal i_strKey As String) As Double
		Return CFRegisterBaseRoofVent.dicZuluftTemperatur.Value(i_strKey, Me.GetIndex)
	End Function

	#End Region


	#Region " Gibt den Kondensatmengen-Koeffizienten zurück, egal welcher Wert im Key übergeben wird "

	Protected Overrides Function GetValueKondensatMenge(ByVal i_strKey As String) As Double
		Return CFRegisterBaseRoofVent.dicKondensatMenge.Value(i_strKey, Me.GetIndex)
	End Function

	#End Region


	#Region " Gibt den Druckverlust des Kühlers zurück, egal welcher Wert im Key übergeben wird "

	Protected Overrides Function GetValueDruckverlustWasser(ByVal i_strKey As String) As Double
		Return CFRegisterBaseRoofVent.dicDruckverlustWasser.Value(i_strKey, Me.GetIndex)
	End Function

	#End Region


	#Region " private "

	''' <summary>
	''' Linear scan that returns the first entry matching all three fields; for example, GROESSE_6,
	''' R2, TYP_C gives 21.
	''' </summary>
	Private Function GetIndex() As Integer '2014 RoofVent

		For Each Entry As CFRegisterBaseRoofVent.IndexEntry In CFRegisterRC.oIndexEntries
			If (Entry.eGeraeteGroesse = Me.m_eGeraeteGroesse And Entry.eRWZahl = Me.m_eRWZahl And Entry.eRegisterTyp = Me.m_eRegisterTyp) Then
				Return Entry.nIndex
			End If
		Next

		' Reached when no entry matches, for example GROESSE_6 with TYP_D.
		Return -1

	End Function

	#End Region


End Class
