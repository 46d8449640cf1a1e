''' <summary>
''' Binds CFCalculateMH_Base to device size GROESSE_6 and register TYP_C by passing both constants
''' to its constructor. It adds no other behaviour.
''' </summary>
Public Class CFCalculateMH_6_C
  Inherits TopVent.CFCalculateMH_Base

#Region "Member"
  Private Const GERAETE_GROESSE As CFDataTopVent.EGeraeteGroessen = CFDataTopVent.EGeraeteGroessen.GROESSE_6
  Private Const REGISTER_TYP As CFDataTopVent.ERegisterTyp = CFDataTopVent.ERegisterTyp.TYP_C
#End Region


#Region "MH_6_C"

#Region "New"
  Public Sub New()
    MyBase.New(CFCalculateMH_6_C.GERAETE_GROESSE, CFCalculateMH_6_C.REGISTER_TYP)
  End Sub
#End Region

#End Region
End Class
