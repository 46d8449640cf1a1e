' Pins the GV calculation to device size 5 and register type 50; the parameterless constructor
' hands both constants to CFCalculateGVBase, which does all the work.
Option Strict On

Imports Milazo.RenteRa.TopVentGas

Public Class CFCalculateGV_5_50
    Inherits CFCalculateGVBase

#Region "Declaration"
    Private Const GERAETE_GROESSE As CFDataTopVentGas.EGeraeteGroessen = CFDataTopVentGas.EGeraeteGroessen.GROESSE_5
    Private Const REGISTER_TYP As CFDataTopVentGas.ERegisterTyp = CFDataTopVentGas.ERegisterTyp.TYP_50
#End Region

#Region "constructor"
    Sub New()
        MyBase.New(GERAETE_GROESSE, REGISTER_TYP)
    End Sub
#End Region

End Class
