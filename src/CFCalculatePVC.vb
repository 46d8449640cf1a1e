'-----------------------------------------------------------------------------------------------------
'
'	CFCalculatePVC_10C_SV
'
'-----------------------------------------------------------------------------------------------------
Public Class CFCalculatePVC_10C_SV
	Inherits CFCalculatePVCBase

	Private Const GERAETE_GROESSE As CFDataProcessVent.EGeraeteGroessen = CFDataProcessVent.EGeraeteGroessen.GROESSE_SV
	Private Const REGISTER_TYP As CFDataProcessVent.ERegisterTyp = CFDataProcessVent.ERegisterTyp.TYP_C

	Public Sub New()
		' Fixes size GROESSE_SV and register type TYP_C. All calculation comes from
		' CFCalculatePVCBase.
		MyBase.New(CFDataProcessVent.EGeraeteGroessen.GROESSE_SV, CFDataProcessVent.ERegisterTyp.TYP_C)
	End Sub
End Class

'-----------------------------------------------------------------------------------------------------
'
'	CFCalculatePVC_10D_SV
'
'-----------------------------------------------------------------------------------------------------
Public Class CFCalculatePVC_10D_SV
	Inherits CFCalculatePVCBase

	Private Const GERAETE_GROESSE As CFDataProcessVent.EGeraeteGroessen = CFDataProcessVent.EGeraeteGroessen.GROESSE_SV
	Private Const REGISTER_TYP As CFDataProcessVent.ERegisterTyp = CFDataProcessVent.ERegisterTyp.TYP_D

	Public Sub New()
		' Fixes size GROESSE_SV and register type TYP_D. All calculation comes from
		' CFCalculatePVCBase.
		MyBase.New(CFDataProcessVent.EGeraeteGroessen.GROESSE_SV, CFDataProcessVent.ERegisterTyp.TYP_D)
	End Sub
End Class

'-----------------------------------------------------------------------------------------------------
'
'	CFCalculatePVC_10C_HV
'
'-----------------------------------------------------------------------------------------------------
Public Class CFCalculatePVC_10C_HV
	Inherits CFCalculatePVCBase

	Private Const GERAETE_GROESSE As CFDataProcessVent.EGeraeteGroessen = CFDataProcessVent.EGeraeteGroessen.GROESSE_HV
	Private Const REGISTER_TYP As CFDataProcessVent.ERegisterTyp = CFDataProcessVent.ERegisterTyp.TYP_C

	Public Sub New()
		' Fixes size GROESSE_HV and register type TYP_C. All calculation comes from
		' CFCalculatePVCBase.
		MyBase.New(CFDataProcessVent.EGeraeteGroessen.GROESSE_HV, CFDataProcessVent.ERegisterTyp.TYP_C)
	End Sub
End Class

'-----------------------------------------------------------------------------------------------------
'
'	CFCalculatePVC_10D_HV
'
'-----------------------------------------------------------------------------------------------------
Public Class CFCalculatePVC_10D_HV
	Inherits CFCalculatePVCBase

	Private Const GERAETE_GROESSE As CFDataProcessVent.EGeraeteGroessen = CFDataProcessVent.EGeraeteGroessen.GROESSE_HV
	Private Const REGISTER_TYP As CFDataProcessVent.ERegisterTyp = CFDataProcessVent.ERegisterTyp.TYP_D

	Public Sub New()
		' Fixes size GROESSE_HV and register type TYP_D. All calculation comes from
		' CFCalculatePVCBase.
		MyBase.New(CFDataProcessVent.EGeraeteGroessen.GROESSE_HV, CFDataProcessVent.ERegisterTyp.TYP_D)
	End Sub
End Class
