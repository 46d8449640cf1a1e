''' <summary>
''' Fixes CFCalculateMHC_Base to device size GROESSE_9, with both register slots set to TYP_C. The
''' three constants go straight to the base constructor, and no other behaviour is added.
''' </summary>
Public Class CFCalculateMHC_9_CC
  Inherits TopVent.CFCalculateMHC_Base

#Region "Member"
  Private Const GERAETE_GROESSE As CFDataTopVent.EGeraeteGroessen = CFDataTopVent.EGeraeteGroessen.GROESSE_9
  Private Const REGISTER_TYP As CFDataTopVent.ERegisterTyp = CFDataTopVent.ERegisterTyp.TYP_C
  Private Const REGISTER_TYP2 As CFDataTopVent.ERegisterTyp = CFDataTopVent.ERegisterTyp.TYP_C
#End Region


#Region "MHC_9_CC"

#Region "New"
  Public Sub New()
    MyBase.New(CFCalculateMHC_9_CC.GERAETE_GROESSE, CFCalculateMHC_9_CC.REGISTER_TYP, CFCalculateMHC_9_CC.REGISTER_TYP2)
  End Sub
#End Region

#End Region
End Class
