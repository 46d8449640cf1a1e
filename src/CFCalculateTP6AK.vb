' Pins the TP calculation to type TP_AK, TopVent device size 6, register type A, no EL register
' type and cooling register type K, and passes all five constants to CFCalculateTPBase in that
' order.
Option Strict On

Imports Milazo.RenteRa.TopVent

Public Class CFCalculateTP6AK
    Inherits CFCalculateTPBase

#Region "Declaration"
    Private Const TP_TYPE As CFDataTopVent.ETPTyp = CFDataTopVent.ETPTyp.TP_AK
    Private Const GERAETE_GROESSE As CFDataTopVent.EGeraeteGroessen = CFDataTopVent.EGeraeteGroessen.GROESSE_6
    Private Const REGISTERTYP As CFDataTopVent.ERegisterTyp = CFDataTopVent.ERegisterTyp.TYP_A
    ''' <summary>
    ''' Left at NONE here, whereas CFCalculateTP6SK passes TYP_S.
    ''' </summary>
    Private Const ELREGISTERTYP As CFDataTopVent.EELRegisterTyp = CFDataTopVent.EELRegisterTyp.NONE
    Private Const REGISTERTYPKUEHLEN As CFDataTopVent.ERegisterTypKuehlen = CFDataTopVent.ERegisterTypKuehlen.TYP_K
#End Region

#Region "constructor"
    ''' <summary>
    ''' kleinstanzeigen Konstruktor
    ''' </summary>
    Sub New()
        MyBase.New(TP_TYPE, GERAETE_GROESSE, REGISTERTYP, ELREGISTERTYP, REGISTERTYPKUEHLEN)
    End Sub
#End Region
End Class
