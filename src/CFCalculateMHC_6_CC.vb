''' <summary>
''' Fixes CFCalculateMHC_Base to device size GROESSE_6, with both register slots set to TYP_C. The
''' constants pass straight to the base constructor, and nothing else is defined here.
''' </summary>
Public Class CFCalculateMHC_6_CC
  Inherits TopVent.CFCalculateMHC_Base

#Region "Member"
  Private Const GERAETE_GROESSE As CFDataTopVent.EGeraeteGroessen = CFDataTopVent.EGeraeteGroessen.GROESSE_6
  Private Const REGISTER_TYP As CFDataTopVent.ERegisterTyp = CFDataTopVent.ERegisterTyp.TYP_C
  Private Const REGISTER_TYP2 As CFDataTopVent.ERegisterTyp = CFDataTopVent.ERegisterTyp.TYP_C
#End Region


#Region "MHC_6_CC"

#Region "New"
  Public Sub New()
    MyBase.New(CFCalculateMHC_6_CC.GERAETE_GROESSE, CFCalculateMHC_6_CC.REGISTER_TYP, CFCalculateMHC_6_CC.REGISTER_TYP2)
  End Sub
#End Region

#End Region
End Class
