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

#End Region 'attributes & properties


End Class 'CFDataTVraw
