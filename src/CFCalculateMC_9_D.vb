' Pins the MC calculation to device size 9 and register type D by passing both constants to
' CFCalculateMC_Base; these use the TopVent enums rather than the TopVentGas ones.
Option Strict On

Imports Milazo.RenteRa.TopVent

Public Class CFCalculateMC_9_D
    Inherits CFCalculateMC_Base

#Region "Declaration"
    Private Const GERAETE_GROESSE As CFDataTopVent.EGeraeteGroessen = CFDataTopVent.EGeraeteGroessen.GROESSE_9
    Private Const REGISTER_TYP As CFDataTopVent.ERegisterTyp = CFDataTopVent.ERegisterTyp.TYP_D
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
