' Configures CFCalculateRPBase with RP_K_M, GROESSE_9, NONE for the register and EL register, and
' cooling register TYP_M, the only constant that distinguishes it from CFCalculateRP9K.
Imports Milazo.RenteRa.CFDataRoofVent

Public Class CFCalculateRP9M
    Inherits CFCalculateRPBase

    Private Const RP_TYPE As ERPTyp = ERPTyp.RP_K_M
    Private Const GERAETE_GROESSE As EGeraeteGroessen = EGeraeteGroessen.GROESSE_9
    Private Const REGISTERTYP As ERegisterTyp = ERegisterTyp.NONE
    Private Const ELREGISTERTYP As EELRegisterTyp = EELRegisterTyp.NONE
    Private Const REGISTERTYPKUEHLEN As ERegisterTypKuehlen = ERegisterTypKuehlen.TYP_M

    Public Sub New()
        MyBase.New(RP_TYPE, GERAETE_GROESSE, REGISTERTYP, ELREGISTERTYP, REGISTERTYPKUEHLEN)
    End Sub

End Class
