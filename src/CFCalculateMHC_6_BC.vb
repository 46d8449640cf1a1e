''' <summary>
''' Fixes CFCalculateMHC_Base to device size GROESSE_6, with register TYP_B and second register
''' TYP_C. All three constants pass straight to the base constructor, and there is no further
''' behaviour.
''' </summary>
Public Class CFCalculateMHC_6_BC
  Inherits TopVent.CFCalculateMHC_Base

#Region "Member"
  Private Const GERAETE_GROESSE As CFDataTopVent.EGeraeteGroessen = CFDataTopVent.EGeraeteGroessen.GROESSE_6
  Private Const REGISTER_TYP As CFDataTopVent.ERegisterTyp = CFDataTopVent.ERegisterTyp.TYP_B
  Private Const REGISTER_TYP2 As CFDataTopVent.ERegisterTyp = CFDataTopVent.ERegisterTyp.TYP_C
#End Region


#Region "MHC_6_BC"

#Region "New"
  Public Sub New()
    MyBase.New(CFCalculateMHC_6_BC.GERAETE_GROESSE, CFCalculateMHC_6_BC.REGISTER_TYP, CFCalculateMHC_6_BC.REGISTER_TYP2)
  End Sub
#End Region

#End Region
End Class
