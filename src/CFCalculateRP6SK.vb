' Configures CFCalculateRPBase with RP_R_SK, GROESSE_6, register type NONE, EL register TYP_S and
' cooling register TYP_K, given to the base constructor in that order.
Imports Milazo.RenteRa.CFDataRoofVent

Public Class CFCalculateRP6SK
    Inherits CFCalculateRPBase

    Private Const RP_TYPE As ERPTyp = ERPTyp.RP_R_SK
    Private Const GERAETE_GROESSE As EGeraeteGroessen = EGeraeteGroessen.GROESSE_6
    Private Const REGISTERTYP As ERegisterTyp = ERegisterTyp.NONE
    Private Const ELREGISTERTYP As EELRegisterTyp = EELRegisterTyp.TYP_S
    Private Const REGISTERTYPKUEHLEN As ERegisterTypKuehlen = ERegisterTypKuehlen.TYP_K

    Public Sub New()
        MyBase.New(RP_TYPE, GERAETE_GROESSE, REGISTERTYP, ELREGISTERTYP, REGISTERTYPKUEHLEN)
    End Sub

End Class
