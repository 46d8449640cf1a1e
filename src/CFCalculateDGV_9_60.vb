' Pins the DGV calculation to device size 9 and register type 60; the parameterless constructor
' hands both constants to CFCalculateDGVBase, which does all the work.
Option Strict On

Imports Milazo.RenteRa.TopVentGas

Public Class CFCalculateDGV_9_60
    Inherits CFCalculateDGVBase

#Region "Declaration"
    Private Const GERAETE_GROESSE As CFDataTopVentGas.EGeraeteGroessen = CFDataTopVentGas.EGeraeteGroessen.GROESSE_9
    Private Const REGISTER_TYP As CFDataTopVentGas.ERegisterTyp = CFDataTopVentGas.ERegisterTyp.TYP_60
#End Region

#Region "constructor"
    Sub New()
        MyBase.New(GERAETE_GROESSE, REGISTER_TYP)
    End Sub
#End Region

End Class
