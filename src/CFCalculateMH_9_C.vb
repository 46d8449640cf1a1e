' Pins the MH calculation to device size 9 and register type C by passing both constants to
' CFCalculateMH_Base; these use the TopVent enums rather than the TopVentGas ones.
Option Strict On

Imports Milazo.RenteRa.TopVent

Public Class CFCalculateMH_9_C
    Inherits CFCalculateMH_Base

#Region "Declaration"
    Private Const GERAETE_GROESSE As CFDataTopVent.EGeraeteGroessen = CFDataTopVent.EGeraeteGroessen.GROESSE_9
    Private Const REGISTER_TYP As CFDataTopVent.ERegisterTyp = CFDataTopVent.ERegisterTyp.TYP_C
#End Region

#Region "constructor"
    ''' <summary>
    ''' kleinstanzeigen Konstruktor
    ''' </summary>
    Sub New()
        MyBase.New(GERAETE_GROESSE, REGISTER_TYP)
    End Sub
#End Region
End Class
