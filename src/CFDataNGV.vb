Option Explicit On
Option Strict On

' Where the figures come from. No catalogue figure for NGV units is in the repository. NGV shares
' the drawings of DGV (CFDataCommon: DGV_NGV_6_30, DGV_NGV_6_60, DGV_NGV_9_60) and runs the DGV
' calculation (CFCalculateNGVBase), so every figure is that of CFDataDGV; only Gtyp differs (the NGV
' type strings of CFDataCommon and CFResourceTextEntries). None of them is catalogue data.

''' <summary>
''' Technical data for NGV units: the columns of CFDataDGV under the NGV type names.
''' </summary>
Public Class CFDataNGV
    Inherits CFDataDGV

    Public Sub New(ByVal i_nGeraeteGroesse As CFDataTopVentGas.EGeraeteGroessen, _
                   ByVal i_nRegisterTyp As CFDataTopVentGas.ERegisterTyp)
        MyBase.New(i_nGeraeteGroesse, i_nRegisterTyp)
    End Sub

    Public Overrides Function Value(ByVal i_strValue As String) As Object
        If i_strValue = "Gtyp" Then
            Return CStr(MyBase.Value(i_strValue)).Replace("DGV", "NGV")
        End If
        Return MyBase.Value(i_strValue)
    End Function

End Class
