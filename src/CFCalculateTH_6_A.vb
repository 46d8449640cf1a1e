''' <summary>
''' Binds CFCalculateTH_Base to device size GROESSE_6 and register TYP_A by passing both constants
''' to its constructor. It adds no other behaviour.
''' </summary>
Public Class CFCalculateTH_6_A
  Inherits TopVent.CFCalculateTH_Base

#Region "Member"
  Private Const GERAETE_GROESSE As CFDataTopVent.EGeraeteGroessen = CFDataTopVent.EGeraeteGroessen.GROESSE_6
  Private Const REGISTER_TYP As CFDataTopVent.ERegisterTyp = CFDataTopVent.ERegisterTyp.TYP_A
#End Region


#Region "TH_6_A"

#Region "New"
  Public Sub New()
    MyBase.New(CFCalculateTH_6_A.GERAETE_GROESSE, CFCalculateTH_6_A.REGISTER_TYP)
  End Sub
#End Region

#End Region
End Class
