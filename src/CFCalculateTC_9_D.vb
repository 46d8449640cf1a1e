''' <summary>
''' Binds CFCalculateTC_Base to device size GROESSE_9 and register TYP_D by passing both constants
''' to its constructor. It adds no other behaviour.
''' </summary>
Public Class CFCalculateTC_9_D
  Inherits TopVent.CFCalculateTC_Base

#Region "Member"
  Private Const GERAETE_GROESSE As CFDataTopVent.EGeraeteGroessen = CFDataTopVent.EGeraeteGroessen.GROESSE_9
  Private Const REGISTER_TYP As CFDataTopVent.ERegisterTyp = CFDataTopVent.ERegisterTyp.TYP_D
#End Region


#Region "TC_9_D"

#Region "New"
  Public Sub New()
    MyBase.New(CFCalculateTC_9_D.GERAETE_GROESSE, CFCalculateTC_9_D.REGISTER_TYP)
  End Sub
#End Region

#End Region
End Class
