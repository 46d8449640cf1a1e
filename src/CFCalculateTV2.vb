' Runs the CFCalculateTVBase calculation for size T_2, the only value this class supplies.
Option Strict On
Option Explicit On
Public Class CFCalculateTV2
    Inherits CFCalculateTVBase

    Private Const GERAETE_GROESSE As CFDataTopVent.ETV_TW_GeraeteGroessen = CFDataTopVent.ETV_TW_GeraeteGroessen.T_2

    Public Sub New()
        MyBase.New(GERAETE_GROESSE)

    End Sub


End Class
