	'-----------------------------------------------------------------------------------------------------
	'
	'	CFCalculateRoofVent
	'
	'-----------------------------------------------------------------------------------------------------
Public Class CFCalculateRoofVent
	Inherits CFCalculateResults

	''' <summary>
	''' These defaults hold until something assigns them. The constructor in this class sets none of
	''' them.
	''' </summary>
	Protected m_eGeraeteGroesse As CFDataRoofVent.EGeraeteGroessen = CFDataRoofVent.EGeraeteGroessen.GROESSE_6
	Protected m_eRWZahl As CFDataRoofVent.ERueckwaermzahl = CFDataRoofVent.ERueckwaermzahl.GROESSE_RX
	Protected m_eRegisterTyp As CFDataRoofVent.ERegisterTyp = CFDataRoofVent.ERegisterTyp.TYP_A
	Protected m_eRegisterTyp2 As CFDataRoofVent.ERegisterTyp = CFDataRoofVent.ERegisterTyp.TYP_A

	''' <summary>
	''' The results dictionary and data object are handed on unchanged to CFCalculateResults.
	''' </summary>
	Public Sub New(ByVal i_dicResults As CDictObject, ByVal i_oData As IData)
		MyBase.New(i_dicResults, i_oData)
	End Sub
End Class
