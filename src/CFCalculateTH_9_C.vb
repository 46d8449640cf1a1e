''' <summary>
''' Binds CFCalculateTH_Base to device size GROESSE_9 and register TYP_C by passing both constants
''' to its constructor. It adds no other behaviour.
''' </summary>
Public Class CFCalculateTH_9_C
  Inherits TopVent.CFCalculateTH_Base

#Region "Member"
  Private Const GERAETE_GROESSE As CFDataTopVent.EGeraeteGroessen = CFDataTopVent.EGeraeteGroessen.GROESSE_9
  Private Const REGISTER_TYP As CFDataTopVent.ERegisterTyp = CFDataTopVent.ERegisterTyp.TYP_C
#End Region


#Region "TH_9_C"

#Region "New"
  Public Sub New()
    MyBase.New(CFCalculateTH_9_C.GERAETE_GROESSE, CFCalculateTH_9_C.REGISTER_TYP)
  End Sub
#End Region

#End Region
End Class
