''' <summary>
''' Holds the protected size field i (initially GROESSE_6), two register types (initially TYP_A) and
''' a mixed-air flag. Its constructor only forwards the results dictionary and the data object to
''' CFCalculateResults.
''' </summary>
Public Class CFCalculateTopVent
  Inherits CFCalculateResults

#Region "Member"
  Protected i As CFDataTopVent.EGeraeteGroessen = CFDataTopVent.EGeraeteGroessen.GROESSE_6
  Protected m_eRegisterTyp As CFDataTopVent.ERegisterTyp = CFDataTopVent.ERegisterTyp.TYP_A
  Protected m_eRegisterTyp2 As CFDataTopVent.ERegisterTyp = CFDataTopVent.ERegisterTyp.TYP_A
  Protected m_bMischluftBerechnung As Boolean
#End Region


#Region "TopVent"

#Region "New"
  Public Sub New(ByVal i_dicResults As CDictObject, ByVal i_oData As IData)
    MyBase.New(i_dicResults, i_oData)
  End Sub
#End Region

#End Region
End Class
