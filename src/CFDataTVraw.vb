' Rows of CFDataTVraw.dicValuesRaw: no catalogue figures exist for the coil series. The shared
' constructor derives one row for every choice the TV panel offers:
' - Keys: the series ("VR MINI", "VR2", "VR3" for the TV-2, TV-4, TV-5 columns of CFDataTV), the
'   airflow of each speed (V_Input of CFDataTV), the room temperatures of CCommon.GetTRaumList_TV,
'   the flow/return pairs of CCommon.GetFlowReturnList_TV, and the antifreeze shares
'   CFCalculateTVBase looks up for MEDIUM_LIST_TV (0, 25, 30, 35).
' - Capacity: coil UA = 0.22 kW/K per litre of coil water content (Wasserinhalt_Register of
'   CFDataTV), the mean of the seven TopVent coils of CFRegisterBaseTopVent at 60/40 °C and 15 °C
'   air in (their UA over the mean water-to-air temperature difference, per litre of the TH/TC
'   water contents). At V_Nenn: Q = UA * (Tw_mean - T_in) / (1 + UA / (2 * C_air)), with
'   C_air = V / 3600 * DICHTE_LUFT * WAERMEKAPAZITAET_LUFT, plus the glycol shift of the heating
'   coils C_air * KMH_ETHYLENGLYKOL * yF; at other airflows scaled by (V / V_Nenn) ^ 0.65 as in
'   CFRegisterHeating.
' - Outlet temperature from Q = airflow * rho * c * (T_out - T_in); water flow [t/h] from
'   Q = water flow * c_w * (1 - KFH_ETHYLENGLYKOL * yF) * (T_flow - T_return), as in
'   CFRegisterHeating.
' - Pressure drop [kPa] = kP * (water flow [kg/h]) ^ 2 as in CFRegisterHeating, with
'   kP = 3.2E-5 / (water content [l]) ^ 1.5, the mean of kPH * water content ^ 1.5 over the same
'   seven TopVent coils.
Public Class CFDataTVraw


#Region " attributes & properties "
  ''' <summary>
  ''' One raw heating-performance result with twelve fields, the count held in ROW_LENGTH.
  ''' </summary>
  Public Structure RawData
    Dim nId As Integer
    Dim strVR As String
    Dim nAirFlow As Integer
    Dim nAirTempIn As Integer
    Dim nWaterTempIn As Integer
    Dim nWaterTempOut As Integer
    Dim dblCapacity As Double
    Dim dblAirTempOut As Double
    Dim dblFldMassFlow As Double
    Dim dblFldPressureDrop As Double
    Dim nAntiFreez As Integer
    Dim strCombtemp As String

    ''' <summary>
    ''' Each Object argument is converted when assigned, so a value that cannot become the field
    ''' type throws, and Nothing becomes 0 in numeric fields. A boxed 2.5 passed for nAirFlow
    ''' becomes 2, because VB rounds half to even.
    ''' </summary>
    Sub New(ByVal i_nId As Object, _
            ByVal i_strVR As Object, _
            ByVal i_nAirFlow As Object, _
            ByVal i_nAirTempIn As Object, _
            ByVal i_nWaterTempIn As Object, _
            ByVal i_nWaterTempOut As Object, _
            ByVal i_dblCapacity As Object, _
            ByVal i_dblAirTempOut As Object, _
            ByVal i_dblFldMassFlow As Object, _
            ByVal i_dblFldPressureDrop As Object, _
            ByVal i_nAntiFreez As Object, _
            ByVal i_strCombtemp As Object)
      nId = i_nId
      strVR = i_strVR
      nAirFlow = i_nAirFlow
      nAirTempIn = i_nAirTempIn
      nWaterTempIn = i_nWaterTempIn
      nWaterTempOut = i_nWaterTempOut
      dblCapacity = i_dblCapacity
      dblAirTempOut = i_dblAirTempOut
      dblFldMassFlow = i_dblFldMassFlow
      dblFldPressureDrop = i_dblFldPressureDrop
      nAntiFreez = i_nAntiFreez
      strCombtemp = i_strCombtemp
    End Sub


    ''' <summary>
    ''' With all arguments statically typed, this overload is chosen and no run-time conversion
    ''' happens. If any argument is typed Object, the other overload is used.
    ''' </summary>
    Sub New(ByVal i_nId As Integer, _
            ByVal i_strVR As String, _
            ByVal i_nAirFlow As Integer, _
            ByVal i_nAirTempIn As Integer, _
            ByVal i_nWaterTempIn As Integer, _
            ByVal i_nWaterTempOut As Integer, _
            ByVal i_dblCapacity As Double, _
            ByVal i_dblAirTempOut As Double, _
            ByVal i_dblFldMassFlow As Double, _
            ByVal i_dblFldPressureDrop As Double, _
            ByVal i_nAntiFreez As Integer, _
            ByVal i_strCombtemp As String)
      nId = i_nId
      strVR = i_strVR
      nAirFlow = i_nAirFlow
      nAirTempIn = i_nAirTempIn
      nWaterTempIn = i_nWaterTempIn
      nWaterTempOut = i_nWaterTempOut
      dblCapacity = i_dblCapacity
      dblAirTempOut = i_dblAirTempOut
      dblFldMassFlow = i_dblFldMassFlow
      dblFldPressureDrop = i_dblFldPressureDrop
      nAntiFreez = i_nAntiFreez
      strCombtemp = i_strCombtemp
    End Sub


  End Structure 'RawData


  ''' <summary>
  ''' Equals the number of fields in RawData, so keep both in step when fields change.
  ''' </summary>
  Public Const ROW_LENGTH As Integer = 12
  Public Shared dicValuesRaw(,) As Object

  ''' <summary>
  ''' Coil series of the CFDataTV columns, three speed columns per size (TV-2, TV-4, TV-5).
  ''' </summary>
  Private Shared ReadOnly SERIES() As String = {"VR MINI", "VR2", "VR3"}

  ''' <summary>
  ''' Antifreeze shares [%] that CFCalculateTVBase looks up for the media of MEDIUM_LIST_TV.
  ''' </summary>
  Private Shared ReadOnly ANTIFREEZ() As Integer = {0, 25, 30, 35}

  ''' <summary>
  ''' Coil UA [kW/K] per litre of water content, and the pressure-drop factor (top of the file).
  ''' </summary>
  Private Const UA_PER_LITRE As Double = 0.22
  Private Const KP_WATER_CONTENT As Double = 0.000032

#End Region 'attributes & properties


#Region " methods "

  ''' <summary>
  ''' Fills dicValuesRaw with one row per series, speed, room temperature, flow/return pair and
  ''' antifreeze share, numbered from 1 in that order.
  ''' </summary>
  Shared Sub New()
    Dim lstRows As New List(Of Object())
    For nCol As Integer = 0 To CFDataTV.dicValues("Gtyp").Length - 1
      For Each strRaum As String In CCommon.GetTRaumList_TV().Values
        For Each strVorRuecklauf As String In CCommon.GetFlowReturnList_TV().Values
          Dim arrtemp() As String = strVorRuecklauf.Split("/"c)
          For Each nAntiFreez As Integer In ANTIFREEZ
            lstRows.Add(CreateRow(lstRows.Count + 1, SERIES(nCol \ 3),
                                  CDbl(CFDataTV.dicValues("V_Nenn")(nCol)), CInt(CFDataTV.dicValues("V_Input")(nCol)),
                                  CDbl(CFDataTV.dicValues("Wasserinhalt_Register")(nCol)), Integer.Parse(strRaum),
                                  Integer.Parse(arrtemp(0)), Integer.Parse(arrtemp(1)), nAntiFreez))
          Next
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

  ''' <summary>
  ''' One row in RawData field order, with capacity, outlet temperature, water flow and pressure
  ''' drop derived as the top of the file says. CFDataTWraw builds its rows with it too.
  ''' </summary>
  Friend Shared Function CreateRow(ByVal i_nId As Integer, ByVal i_strVR As String, ByVal i_dblVNenn As Double,
                                   ByVal i_nAirFlow As Integer, ByVal i_dblWasserinhalt As Double, ByVal i_nAirTempIn As Integer,
                                   ByVal i_nWaterTempIn As Integer, ByVal i_nWaterTempOut As Integer, ByVal i_nAntiFreez As Integer) As Object()
    Dim yF As Double = i_nAntiFreez / 100
    Dim dblUA As Double = UA_PER_LITRE * i_dblWasserinhalt
    Dim dblCAirNenn As Double = i_dblVNenn / 3600 * CConstants.DICHTE_LUFT * CConstants.WAERMEKAPAZITAET_LUFT
    Dim dblCAir As Double = i_nAirFlow / 3600 * CConstants.DICHTE_LUFT * CConstants.WAERMEKAPAZITAET_LUFT

    Dim dblCapacityNenn As Double = dblUA * ((i_nWaterTempIn + i_nWaterTempOut) / 2 - i_nAirTempIn) / (1 + dblUA / (2 * dblCAirNenn)) _
                                    + dblCAirNenn * CConstants.KMH_ETHYLENGLYKOL * yF
    Dim dblCapacity As Double = dblCapacityNenn * Math.Pow(i_nAirFlow / i_dblVNenn, 0.65)
    Dim dblAirTempOut As Double = i_nAirTempIn + dblCapacity / dblCAir
    ' t/h; CFCalculateTVBase shows it times 1000, in kg/h.
    Dim dblFldMassFlow As Double = dblCapacity / (CConstants.WAERMEKAPAZITAET_WASSER * (1 - CConstants.KFH_ETHYLENGLYKOL * yF) *
                                                  (i_nWaterTempIn - i_nWaterTempOut)) * 3600 / 1000
    Dim dblFldPressureDrop As Double = KP_WATER_CONTENT / Math.Pow(i_dblWasserinhalt, 1.5) * Math.Pow(dblFldMassFlow * 1000, 2)

    Return New Object() {i_nId, i_strVR, i_nAirFlow, i_nAirTempIn, i_nWaterTempIn, i_nWaterTempOut, dblCapacity, dblAirTempOut,
                         dblFldMassFlow, dblFldPressureDrop, i_nAntiFreez, String.Format("{0}/{1}", i_nWaterTempIn, i_nWaterTempOut)}
  End Function

#End Region 'methods


End Class 'CFDataTVraw
