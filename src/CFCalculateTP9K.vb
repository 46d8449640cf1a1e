' Fixes a size-9 configuration of TopVent.CFCalculateTPBase with no register, no electric register
' and cooling register type K; it differs from CFCalculateTP9M only in that cooling type.
Option Strict On
Option Explicit On
Public Class CFCalculateTP9K
    Inherits TopVent.CFCalculateTPBase

    Private Const TP_TYPE As CFDataTopVent.ETPTyp = CFDataTopVent.ETPTyp.TP_K_M
    Private Const GERAETE_GROESSE As CFDataTopVent.EGeraeteGroessen = CFDataTopVent.EGeraeteGroessen.GROESSE_9
    Private Const REGISTERTYP As CFDataTopVent.ERegisterTyp = CFDataTopVent.ERegisterTyp.NONE
    Private Const ELREGISTERTYP As CFDataTopVent.EELRegisterTyp = CFDataTopVent.EELRegisterTyp.NONE
    Private Const REGISTERTYPKUEHLEN As CFDataTopVent.ERegisterTypKuehlen = CFDataTopVent.ERegisterTypKuehlen.TYP_K

    Public Sub New()
        ' The five settings are constants, so every instance passes the same values to the base.
        MyBase.New(TP_TYPE, GERAETE_GROESSE, REGISTERTYP, ELREGISTERTYP, REGISTERTYPKUEHLEN)
    End Sub


End Class
