' Fixes one configuration of the TopVent.CFCalculateTPBase calculation: size 9, register type A,
' cooling register type K and no electric register, so callers create it without arguments.
Option Strict On
Option Explicit On
Public Class CFCalculateTP9AK
    Inherits TopVent.CFCalculateTPBase

    Private Const TP_TYPE As CFDataTopVent.ETPTyp = CFDataTopVent.ETPTyp.TP_AK
    Private Const GERAETE_GROESSE As CFDataTopVent.EGeraeteGroessen = CFDataTopVent.EGeraeteGroessen.GROESSE_9
    Private Const REGISTERTYP As CFDataTopVent.ERegisterTyp = CFDataTopVent.ERegisterTyp.TYP_A
    Private Const ELREGISTERTYP As CFDataTopVent.EELRegisterTyp = CFDataTopVent.EELRegisterTyp.NONE
    Private Const REGISTERTYPKUEHLEN As CFDataTopVent.ERegisterTypKuehlen = CFDataTopVent.ERegisterTypKuehlen.TYP_K

    Public Sub New()
        ' Hands the five constants to the base constructor in its parameter order.
        MyBase.New(TP_TYPE, GERAETE_GROESSE, REGISTERTYP, ELREGISTERTYP, REGISTERTYPKUEHLEN)
    End Sub


End Class
