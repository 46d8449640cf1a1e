'-----------------------------------------------------------------------------------------------------
'
'	RC_9DRX
'
'-----------------------------------------------------------------------------------------------------
Public Class CFCalculateRC9DRX
	Inherits CFCalculateRCBase
	Private Const GERAETE_GROESSE As CFDataRoofVent.EGeraeteGroessen = CFDataRoofVent.EGeraeteGroessen.GROESSE_9
	Private Const PWT_GROESSE As CFDataRoofVent.ERueckwaermzahl = CFDataRoofVent.ERueckwaermzahl.GROESSE_RX
	Private Const REGISTER_TYP As CFDataRoofVent.ERegisterTyp = CFDataRoofVent.ERegisterTyp.TYP_D

	''' <summary>
	''' Passes size 9, heat-recovery size RX and register type D straight to the base constructor,
	''' in the same order as the constants above.
	''' </summary>
	Public Sub New()
		MyBase.New(CFDataRoofVent.EGeraeteGroessen.GROESSE_9, CFDataRoofVent.ERueckwaermzahl.GROESSE_RX, CFDataRoofVent.ERegisterTyp.TYP_D)
	End Sub
End Class
