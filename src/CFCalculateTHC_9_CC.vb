''' <summary>
''' Fixes CFCalculateTHC_Base to device size GROESSE_9, with both register slots set to TYP_C. The
''' three constants go straight to the base constructor, and no other behaviour is added.
''' </summary>
Public Class CFCalculateTHC_9_CC
  Inherits TopVent.CFCalculateTHC_Base

#Region "Member"
  Private Const GERAETE_GROESSE As CFDataTopVent.EGeraeteGroessen = CFDataTopVent.EGeraeteGroessen.GROESSE_9
  Private Const REGISTER_TYP As CFDataTopVent.ERegisterTyp = CFDataTopVent.ERegisterTyp.TYP_C
  Private Const REGISTER_TYP2 As CFDataTopVent.ERegisterTyp = CFDataTopVent.ERegisterTyp.TYP_C
#End Region


#Region "THC_9_CC"

#Region "New"
  Public Sub New()
    MyBase.New(CFCalculateTHC_9_CC.GERAETE_GROESSE, CFCalculateTHC_9_CC.REGISTER_TYP, CFCalculateTHC_9_CC.REGISTER_TYP2)
  End Sub
#End Region

#End Region
End Class
