''' <summary>
''' Works out the supply air temperature from a heat output, a volume flow and the temperature of
''' the incoming air, which is a mix of outside air and exhaust air. The short overload handles the
''' case with no outside-air share.
''' </summary>
Public Class CFZulufttemperaturBase

  Inherits CFCalculateResults

  Public Sub New(ByVal i_dicResults As CDictObject, _
                  ByVal i_oData As IData)

    MyBase.New(i_dicResults, i_oData)

  End Sub


  Public Overridable Sub Calculate(ByVal V As Double, _
        ByVal Q As Double, _
        ByVal x As Double, _
        ByVal T_AUL As Double, _
        ByVal T_ABL As Double, _
        ByVal i_strZulufttemperatur As String)

    Dim dblQ As Double = Q
    Const dblDichte As Double = 1.2     '--- kg/m3
    Const dblC As Double = 1.01         '--- kJ/kg K
    ' V/3600 turns m³/h into m³/s, and multiplying by density and specific heat gives kW per K. If
    ' Q is in kW, the first term is the temperature rise. It is added to the mixed temperature,
    ' where x is the outside-air percentage. Example: V 3600, Q 12.12, x 0 and T_ABL 20 give 12.12
    ' / 1.212 = 10, so 30.
    Dim dblT_Zuluft As Double = dblQ / (V / 3600 * dblDichte * dblC) + (T_ABL * (100 - x) / 100 + T_AUL * x / 100)

    Add(i_strZulufttemperatur, dblT_Zuluft)

  End Sub


  Public Overridable Sub Calculate(ByVal V As Double, _
        ByVal Q As Double, _
        ByVal T_ABL As Double, _
        ByVal i_strZulufttemperatur As String)

    ' With x set to 0, T_AUL has no effect and the mixed temperature equals T_ABL.
    Calculate(V, Q, 0, 0, T_ABL, i_strZulufttemperatur)

  End Sub

End Class ' CFZulufttemperaturBase
