' Shared TopVentGas base that forwards the results dictionary and data object to
' CFCalculateResults and holds the device size and register type, which the DGV, GV and MG base
' constructors overwrite.
Option Strict On

Imports Milazo.RenteRa.TopVentGas

Public Class CFCalculateTopVentGas
    Inherits CFCalculateResults

#Region "enums"
    Protected m_eGeraeteGroesse As CFDataTopVentGas.EGeraeteGroessen = CFDataTopVentGas.EGeraeteGroessen.GROESSE_3   'Geraetegroesse
    Protected m_eRegisterTyp As CFDataTopVentGas.ERegisterTyp = CFDataTopVentGas.ERegisterTyp.TYP_10                 'Registertyp falls ohne
#End Region

#Region "constructor"
    Public Sub New(ByVal i_dicResults As CDictObject, ByVal i_oData As IData)
        MyBase.New(i_dicResults, i_oData)
    End Sub
#End Region

End Class
