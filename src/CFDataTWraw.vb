' Rows of CFDataTWraw.dicValuesRaw (the fields are in CFDataTWraw.RawData.vb): no catalogue figures exist
' for the coil series. The shared constructor derives one row for every choice the TW panel offers:
' - Keys: the series ("W100", "W150", "W200" for the TW-2, TW-3, TW-5 columns of CFDataTW), the
'   airflow of each speed (V_Input of CFDataTW), the room temperatures of CCommon.GetTRaumList_TW and
'   the flow/return pairs of CCommon.GetFlowReturnList_TW. TW offers water only (its medium field
'   is locked) and CFCalculateTWBase does not match the medium: antifreeze share 0.
' - Capacity, outlet temperature, water flow and pressure drop: CFDataTVraw.CreateRow, the same
'   relations as the TV rows (see the top of CFDataTVraw.vb): Q = airflow * rho * c * (T_out - T_in)
'   = water flow * c_w * (T_flow - T_return), with the coil UA from the water content of CFDataTW.
' - nTempDrop: the water temperature drop, flow minus return.
Partial Public Class CFDataTWraw

	'
	' Definitionen
	'
	Public Const ROW_LENGTH As Integer = 6 + 6 + 1

	'
	' Member-Attribute
	'
    Public Shared dicValuesRaw(,) As Object

	'
	' Member-Methoden
	'
	''' <summary>
	''' Coil series of the CFDataTW columns, three speed columns per size (TW-2, TW-3, TW-5).
	''' </summary>
	Private Shared ReadOnly SERIES() As String = {"W100", "W150", "W200"}

	''' <summary>
	''' Fills dicValuesRaw with one row per series, speed, room temperature and flow/return pair,
	''' numbered from 1 in that order.
	''' </summary>
	Shared Sub New()
		Dim lstRows As New List(Of Object())
		For nCol As Integer = 0 To CFDataTW.dicValues("Gtyp").Length - 1
			For Each strRaum As String In CCommon.GetTRaumList_TW().Values
				For Each strVorRuecklauf As String In CCommon.GetFlowReturnList_TW().Values
					Dim arrtemp() As String = strVorRuecklauf.Split("/"c)
					Dim nVorlauf As Integer = Integer.Parse(arrtemp(0))
					Dim nRuecklauf As Integer = Integer.Parse(arrtemp(1))
					Dim arrRow() As Object = CFDataTVraw.CreateRow(lstRows.Count + 1, SERIES(nCol \ 3),
					                                                CDbl(CFDataTW.dicValues("V_Nenn")(nCol)), CInt(CFDataTW.dicValues("V_Input")(nCol)),
					                                                CDbl(CFDataTW.dicValues("Wasserinhalt_Register")(nCol)), Integer.Parse(strRaum),
					                                                nVorlauf, nRuecklauf, 0)
					lstRows.Add(arrRow.Concat({CObj(nVorlauf - nRuecklauf)}).ToArray())
				Next
			Next
		Next

		dicValuesRaw = New Object(lstRows.Count - 1, ROW_LENGTH - 1) {}
		For nRow As Integer = 0 To lstRows.Count - 1
			For nField As Integer = 0 To ROW_LENGTH - 1
				dicValuesRaw(nRow, nField) = lstRows(nRow)(nField)
			Next
		Next
	End Sub

End Class
