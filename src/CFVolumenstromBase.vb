''' <summary>
''' Works out the air volume flow used in later calculations. One overload either takes the nominal
''' flow or limits the requested flow to the range V_min to V_Nenn, adds a note when it has to limit
''' it, and stores the flow together with its ratio to nominal. The other overload reduces the
''' nominal flow in proportion to an extra pressure drop.
''' </summary>
Public Class CFVolumenstromBase
  Inherits CFCalculateResults

  Public Sub New(ByVal i_dicResults As CDictObject, _
                 ByVal i_oData As IData)

    MyBase.New(i_dicResults, i_oData)

  End Sub

  ''' <summary>
  ''' The limits are checked on rounded values, so an input of 1499.6 against a V_min of 1500 is not
  ''' raised and is stored as 1499.6. With V_min 1500 and V_Nenn 6000, an input of 7000 becomes 6000
  ''' with a factor of 1.0, and 1000 becomes 1500 with a factor of 0.25.
  ''' </summary>
  Public Overridable Sub Calculate(ByVal V_input As Double, _
                                   ByVal Use_V_Nenn As Boolean, _
                                   ByVal i_strVolumenstrom As String, _
                                   ByVal i_strLuftvolumenfaktor As String)

    Dim dblV_Nenn As Double = DataAsDbl("V_Nenn")
    Dim dblV_Min As Double = DataAsDbl("V_min")
    Dim dblVolumenstrom As Double

    If Use_V_Nenn Then
      dblVolumenstrom = dblV_Nenn
    Else
      dblVolumenstrom = V_input

      If Math.Round(V_input) < Math.Round(dblV_Min) Then
        AddHinweis("HinweisVolumenstromMin", CFormatHelper.Format(dblV_Min, CFormatHelper.EStdFormat.VNenn))
        dblVolumenstrom = dblV_Min
      End If
      If Math.Round(V_input) > Math.Round(dblV_Nenn) Then
        AddHinweis("HinweisVolumenstromMax", CFormatHelper.Format(dblV_Nenn, CFormatHelper.EStdFormat.VNenn))
        dblVolumenstrom = dblV_Nenn
      End If
    End If

    ' This is a Double division, so a V_Nenn of 0 gives Infinity or NaN rather than an exception.
    Dim dblLuftvolumenfaktor As Double = dblVolumenstrom / dblV_Nenn

    Add(i_strVolumenstrom, dblVolumenstrom)
    Add(i_strLuftvolumenfaktor, dblLuftvolumenfaktor)
    Add("V_min", dblV_Min)

  End Sub

  ''' <summary>
  ''' The flow falls linearly with the pressure drop. Example: V_Nenn 6000, FaktorZusDruckverlust 10
  ''' and dp 100 give 6000 − 10 × 100 = 5000. The factor itself is also stored under the key "k".
  ''' </summary>
  Public Overridable Sub Calculate(ByVal V_Nenn As Double, ByVal dp As Double, ByVal i_strV_ext As String)

    Dim dblK As Double = DataAsDbl("FaktorZusDruckverlust")
    Dim dblV_Ext As Double = V_Nenn - dblK * dp

    Add(i_strV_ext, dblV_Ext)
    Add("k", dblK)

  End Sub

End Class
