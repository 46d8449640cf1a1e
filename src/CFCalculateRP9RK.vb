' Configures CFCalculateRPBase with RP_R_SK, GROESSE_9, register NONE, EL register TYP_R and
' cooling register TYP_K; CFCalculateRP9SK shares everything except the EL register type.
Imports Milazo.RenteRa.CFDataRoofVent

Public Class CFCalculateRP9RK
    Inherits CFCalculateRPBase

    Private Const RP_TYPE As ERPTyp = ERPTyp.RP_R_SK
    Private Const GERAETE_GROESSE As EGeraeteGroessen = EGeraeteGroessen.GROESSE_9
    Private Const REGISTERTYP As ERegisterTyp = ERegisterTyp.NONE
    Private Const ELREGISTERTYP As EELRegisterTyp = EELRegisterTyp.TYP_R
    Private Const REGISTERTYPKUEHLEN As ERegisterTypKuehlen = ERegisterTypKuehlen.TYP_K

    Public Sub New()
        MyBase.New(RP_TYPE, GERAETE_GROESSE, REGISTERTYP, ELREGISTERTYP, REGISTERTYPKUEHLEN)
    End Sub

End Class
