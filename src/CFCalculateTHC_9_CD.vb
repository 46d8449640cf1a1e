''' <summary>
''' Fixes CFCalculateTHC_Base to device size GROESSE_9, with first register TYP_C and second
''' register TYP_D. The three constants go straight to the base constructor, and no other behaviour
''' is added.
''' </summary>
Public Class CFCalculateTHC_9_CD
  Inherits TopVent.CFCalculateTHC_Base

#Region "Member"
  Private Const GERAETE_GROESSE As CFDataTopVent.EGeraeteGroessen = CFDataTopVent.EGeraeteGroessen.GROESSE_9
  Private Const REGISTER_TYP As CFDataTopVent.ERegisterTyp = CFDataTopVent.ERegisterTyp.TYP_C
  Private Const REGISTER_TYP2 As CFDataTopVent.ERegisterTyp = CFDataTopVent.ERegisterTyp.TYP_D
#End Region


#Region "THC_9_CD"

#Region "New"
  Public Sub New()
    MyBase.New(CFCalculateTHC_9_CD.GERAETE_GROESSE, CFCalculateTHC_9_CD.REGISTER_TYP, CFCalculateTHC_9_CD.REGISTER_TYP2)
  End Sub
#End Region

#End Region
End Class
