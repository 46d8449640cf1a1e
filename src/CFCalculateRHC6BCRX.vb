'-----------------------------------------------------------------------------------------------------
'
'	RHC_6BCRX
'
'-----------------------------------------------------------------------------------------------------
Public Class CFCalculateRHC6BCRX
	Inherits CFCalculateRHCBase
	Private Const GERAETE_GROESSE As CFDataRoofVent.EGeraeteGroessen = CFDataRoofVent.EGeraeteGroessen.GROESSE_6
	Private Const PWT_GROESSE As CFDataRoofVent.ERueckwaermzahl = CFDataRoofVent.ERueckwaermzahl.GROESSE_RX
	Private Const REGISTER_TYP As CFDataRoofVent.ERegisterTyp = CFDataRoofVent.ERegisterTyp.TYP_B
	Private Const REGISTER_TYP2 As CFDataRoofVent.ERegisterTyp = CFDataRoofVent.ERegisterTyp.TYP_C

	''' <summary>
	''' Passes size 6, heat-recovery size RX and two register types. TYP_B comes first and TYP_C
	''' second, so their order must match the base constructor's two register parameters.
	''' </summary>
	Public Sub New()
		MyBase.New(CFDataRoofVent.EGeraeteGroessen.GROESSE_6, CFDataRoofVent.ERueckwaermzahl.GROESSE_RX, CFDataRoofVent.ERegisterTyp.TYP_B, CFDataRoofVent.ERegisterTyp.TYP_C)
	End Sub

End Class
