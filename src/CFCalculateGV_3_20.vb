' Pins the GV calculation to device size 3 and register type 20; the parameterless constructor
' hands both constants to CFCalculateGVBase, which does all the work.
Option Strict On

Imports Milazo.RenteRa.TopVentGas

Public Class CFCalculateGV_3_20
    Inherits CFCalculateGVBase

#Region "Declaration"
    Private Const GERAETE_GROESSE As CFDataTopVentGas.EGeraeteGroessen = CFDataTopVentGas.EGeraeteGroessen.GROESSE_3
    Private Const REGISTER_TYP As CFDataTopVentGas.ERegisterTyp = CFDataTopVentGas.ERegisterTyp.TYP_20
#End Region

#Region "constructor"
    Sub New()
        MyBase.New(GERAETE_GROESSE, REGISTER_TYP)
    End Sub
#End Region
End Class
