Option Explicit On
Option Strict On

Namespace TopVentGas
    ''' <summary>
    ''' Area reached by the gas units, whose nominal airflow is Nennluftleistung; called with V_ext.
    ''' </summary>
    Public Class CFBeaufschlagteFlaecheBase
        Inherits Milazo.RenteRa.CFBeaufschlagteFlaecheBase

        Public Sub New(ByVal i_dicResults As CDictObject, ByVal i_oData As IData)
            MyBase.New(i_dicResults, i_oData)
        End Sub

        Protected Overrides Function KeyNennVolumenstrom() As String
            Return "Nennluftleistung"
        End Function
    End Class
End Namespace
