Option Strict On

Imports Milazo.RenteRa.TopVentGas

Namespace TopVentGas
''' <summary>
''' Klasse für CFCalculateNGV
''' </summary>
Public Class CFCalculateNGVBase
    Inherits CFCalculateDGVBase

#Region "constructor"
    ''' <summary>
    ''' Runs the inherited DGV calculation unchanged. Only the data object differs: a CFDataNGV
    ''' built for the same size and register type.
    ''' </summary>
    Public Sub New(ByVal i_eGeraeteGroesse As CFDataTopVentGas.EGeraeteGroessen, ByVal i_eRegisterTyp As CFDataTopVentGas.ERegisterTyp)
        'Uebergebe immer Typ ohne Register und eigenes Data
        MyBase.New(i_eGeraeteGroesse, i_eRegisterTyp, New CFDataNGV(i_eGeraeteGroesse, i_eRegisterTyp))
    End Sub
#End Region

End Class
End Namespace
