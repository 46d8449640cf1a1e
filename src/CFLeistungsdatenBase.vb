Option Explicit On
Option Strict On

Imports Microsoft.VisualBasic

''' -----------------------------------------------------------------------------
''' Project	 : RenteRa
''' Class	 : CFLeistungsdatenBase
''' 
''' -----------------------------------------------------------------------------
''' <summary>
''' 	Basisklasse zur Berechnung der Leistungsdaten
''' </summary>
''' <remarks>
''' </remarks>
Public Class CFLeistungsdatenBase
    Inherits Milazo.RenteRa.CFCalculateResults

    ''' <summary>
    ''' Adds no behaviour of its own. The heating and cooling classes derive from it and pass
    ''' results and data through.
    ''' </summary>
    Public Sub New(ByVal i_dicResults As CDictObject, ByVal i_oData As IData)
        MyBase.New(i_dicResults, i_oData)
    End Sub

End Class
