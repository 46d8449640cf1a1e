' Holds one row of coil performance data as a plain value type. It has two constructors with the
' same parameter order. The Object overload converts loosely typed inputs with the VB conversion
' functions. The typed overload copies the values unchanged.
Option Explicit On
Option Strict On

Partial Public Class CFDataTWraw

  ''' <summary>
  ''' Fields declared with Dim inside a Structure are Public, so callers read and write them
  ''' directly.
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
    Dim nTempDrop As Integer

    ''' <summary>
    ''' CInt rounds to the nearest even integer, so 2.5 becomes 2 and 3.5 becomes 4. A Nothing input
    ''' gives 0 for the numeric fields. A DBNull or non-numeric text makes the numeric conversions
    ''' throw InvalidCastException.
    ''' </summary>
    Public Sub New(ByVal i_nId As Object, ByVal i_strVR As Object, ByVal i_nAirFlow As Object, ByVal i_nAirTempIn As Object, ByVal i_nWaterTempIn As Object, ByVal i_nWaterTempOut As Object, ByVal i_dblCapacity As Object, ByVal i_dblAirTempOut As Object, ByVal i_dblFldMassFlow As Object, ByVal i_dblFldPressureDrop As Object, ByVal i_nAntiFreez As Object, ByVal i_strCombtemp As Object, ByVal i_nTempDrop As Object)
      nId = CInt(i_nId)
      strVR = CStr(i_strVR)
      nAirFlow = CInt(i_nAirFlow)
      nAirTempIn = CInt(i_nAirTempIn)
      nWaterTempIn = CInt(i_nWaterTempIn)
      nWaterTempOut = CInt(i_nWaterTempOut)
      dblCapacity = CDbl(i_dblCapacity)
      dblAirTempOut = CDbl(i_dblAirTempOut)
      dblFldMassFlow = CDbl(i_dblFldMassFlow)
      dblFldPressureDrop = CDbl(i_dblFldPressureDrop)
      nAntiFreez = CInt(i_nAntiFreez)
      strCombtemp = CStr(i_strCombtemp)
      nTempDrop = CInt(i_nTempDrop)
    End Sub

    ''' <summary>
    ''' No conversion is done here, so no rounding happens and no cast can fail.
    ''' </summary>
    Public Sub New(ByVal i_nId As Integer, ByVal i_strVR As String, ByVal i_nAirFlow As Integer, ByVal i_nAirTempIn As Integer, ByVal i_nWaterTempIn As Integer, ByVal i_nWaterTempOut As Integer, ByVal i_dblCapacity As Double, ByVal i_dblAirTempOut As Double, ByVal i_dblFldMassFlow As Double, ByVal i_dblFldPressureDrop As Double, ByVal i_nAntiFreez As Integer, ByVal i_strCombtemp As String, ByVal i_nTempDrop As Integer)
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
      nTempDrop = i_nTempDrop
    End Sub
  End Structure

End Class
