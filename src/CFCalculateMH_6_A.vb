''' <summary>
''' Binds CFCalculateMH_Base to device size GROESSE_6 and register TYP_A by passing both constants
''' to its constructor. It adds no other behaviour.
''' </summary>
Public Class CFCalculateMH_6_A
  Inherits TopVent.CFCalculateMH_Base

#Region "Member"
  Private Const GERAETE_GROESSE As CFDataTopVent.EGeraeteGroessen = CFDataTopVent.EGeraeteGroessen.GROESSE_6
  Private Const REGISTER_TYP As CFDataTopVent.ERegisterTyp = CFDataTopVent.ERegisterTyp.TYP_A
#End Region


#Region "MH_6_A"

#Region "New"
  Public Sub New()
    MyBase.New(CFCalculateMH_6_A.GERAETE_GROESSE, CFCalculateMH_6_A.REGISTER_TYP)
  End Sub
#End Region

#End Region
End Class
