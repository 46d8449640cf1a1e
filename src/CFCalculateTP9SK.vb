' Fixes a size-9 TP_R_SK configuration of TopVent.CFCalculateTPBase with electric register type S
' and cooling register type K; it differs from CFCalculateTP9RK only in the electric register
' type.
Option Strict On
Option Explicit On
Public Class CFCalculateTP9SK
    Inherits TopVent.CFCalculateTPBase

    Private Const TP_TYPE As CFDataTopVent.ETPTyp = CFDataTopVent.ETPTyp.TP_R_SK
    Private Const GERAETE_GROESSE As CFDataTopVent.EGeraeteGroessen = CFDataTopVent.EGeraeteGroessen.GROESSE_9
    Private Const REGISTERTYP As CFDataTopVent.ERegisterTyp = CFDataTopVent.ERegisterTyp.NONE
    Private Const ELREGISTERTYP As CFDataTopVent.EELRegisterTyp = CFDataTopVent.EELRegisterTyp.TYP_S
    Private Const REGISTERTYPKUEHLEN As CFDataTopVent.ERegisterTypKuehlen = CFDataTopVent.ERegisterTypKuehlen.TYP_K

    Public Sub New()
        ' The five settings are constants, so every instance passes the same values to the base.
        MyBase.New(TP_TYPE, GERAETE_GROESSE, REGISTERTYP, ELREGISTERTYP, REGISTERTYPKUEHLEN)
    End Sub


End Class
