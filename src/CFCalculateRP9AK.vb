' Same as CFCalculateRP6AK except for GROESSE_9: RP_AK, register TYP_A, EL register NONE and
' cooling register TYP_K, all handed to CFCalculateRPBase unchanged.
Imports Milazo.RenteRa.CFDataRoofVent

Public Class CFCalculateRP9AK
    Inherits CFCalculateRPBase

    Private Const RP_TYPE As ERPTyp = ERPTyp.RP_AK
    Private Const GERAETE_GROESSE As EGeraeteGroessen = EGeraeteGroessen.GROESSE_9
    Private Const REGISTERTYP As ERegisterTyp = ERegisterTyp.TYP_A
    Private Const ELREGISTERTYP As EELRegisterTyp = EELRegisterTyp.NONE
    Private Const REGISTERTYPKUEHLEN As ERegisterTypKuehlen = ERegisterTypKuehlen.TYP_K

    Public Sub New()
        MyBase.New(RP_TYPE, GERAETE_GROESSE, REGISTERTYP, ELREGISTERTYP, REGISTERTYPKUEHLEN)
    End Sub

End Class
