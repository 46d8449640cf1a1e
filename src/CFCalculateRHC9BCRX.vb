' Selects GROESSE_9 with GROESSE_RX, TYP_B for the heating register and TYP_C for the cooling
' register; the four constants go unchanged to CFCalculateRHCBase.
Imports Milazo.RenteRa.CFDataRoofVent

Public Class CFCalculateRHC9BCRX
    Inherits CFCalculateRHCBase


    Private Const GERAETE_GROESSE As EGeraeteGroessen = EGeraeteGroessen.GROESSE_9
    Private Const PWT_GROESSE As ERueckwaermzahl = ERueckwaermzahl.GROESSE_RX
    Private Const REGISTER_TYP As ERegisterTyp = ERegisterTyp.TYP_B
    Private Const REGISTER_TYP2 As ERegisterTyp = ERegisterTyp.TYP_C


    Public Sub New()
        MyBase.New(GERAETE_GROESSE, PWT_GROESSE, REGISTER_TYP, REGISTER_TYP2)
    End Sub

End Class
