' Configures CFCalculateRPBase with RP_K_M, GROESSE_6, NONE for both register type and EL register
' type, and cooling register TYP_K; it holds only these constants and the constructor.
Imports Milazo.RenteRa.CFDataRoofVent

Public Class CFCalculateRP6K
    Inherits CFCalculateRPBase

    Private Const RP_TYPE As ERPTyp = ERPTyp.RP_K_M
    Private Const GERAETE_GROESSE As EGeraeteGroessen = EGeraeteGroessen.GROESSE_6
    Private Const REGISTERTYP As ERegisterTyp = ERegisterTyp.NONE
    Private Const ELREGISTERTYP As EELRegisterTyp = EELRegisterTyp.NONE
    Private Const REGISTERTYPKUEHLEN As ERegisterTypKuehlen = ERegisterTypKuehlen.TYP_K

    Public Sub New()
        MyBase.New(RP_TYPE, GERAETE_GROESSE, REGISTERTYP, ELREGISTERTYP, REGISTERTYPKUEHLEN)
    End Sub

End Class
