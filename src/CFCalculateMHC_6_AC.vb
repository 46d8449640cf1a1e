''' <summary>
''' Fixes the shared CFCalculateMHC_Base calculation to device size GROESSE_6, with first register
''' TYP_A and second register TYP_C. The constants go straight to the base constructor, and nothing
''' else is added.
''' </summary>
Public Class CFCalculateMHC_6_AC
  Inherits TopVent.CFCalculateMHC_Base

#Region "Member"
  Private Const GERAETE_GROESSE As CFDataTopVent.EGeraeteGroessen = CFDataTopVent.EGeraeteGroessen.GROESSE_6
  Private Const REGISTER_TYP As CFDataTopVent.ERegisterTyp = CFDataTopVent.ERegisterTyp.TYP_A
  Private Const REGISTER_TYP2 As CFDataTopVent.ERegisterTyp = CFDataTopVent.ERegisterTyp.TYP_C
#End Region


#Region "MHC_6_AC"

#Region "New"
  Public Sub New()
    MyBase.New(CFCalculateMHC_6_AC.GERAETE_GROESSE, CFCalculateMHC_6_AC.REGISTER_TYP, CFCalculateMHC_6_AC.REGISTER_TYP2)
  End Sub
#End Region

#End Region
End Class
