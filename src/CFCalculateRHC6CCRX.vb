' Selects GROESSE_6 with GROESSE_RX and register TYP_C for both heating and cooling, differing
' from CFCalculateRHC9CCRX only in size; CFCalculateRHCBase does all the calculating.
Imports Milazo.RenteRa.CFDataRoofVent

Public Class CFCalculateRHC6CCRX
    Inherits CFCalculateRHCBase


    Private Const GERAETE_GROESSE As EGeraeteGroessen = EGeraeteGroessen.GROESSE_6
    Private Const PWT_GROESSE As ERueckwaermzahl = ERueckwaermzahl.GROESSE_RX
    Private Const REGISTER_TYP As ERegisterTyp = ERegisterTyp.TYP_C
    Private Const REGISTER_TYP2 As ERegisterTyp = ERegisterTyp.TYP_C


    Public Sub New()
        MyBase.New(GERAETE_GROESSE, PWT_GROESSE, REGISTER_TYP, REGISTER_TYP2)
    End Sub

End Class
