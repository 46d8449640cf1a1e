Option Strict On
Option Explicit On
Imports Milazo.Core
Imports Milazo.RenteRa.HVAC

''' -------------------------------------------------------------------------------------------------
''' <summary>   Class is used to control the calculation process. </summary>
''' 
''' <remarks>  , 18.01.2011. </remarks>
''' -------------------------------------------------------------------------------------------------
Public Class CFCalculateR9RX
    Inherits CFCalculateRBase

#Region "Fields"

    ''' <summary>
    ''' Size 9 with the RX heat exchanger. This base takes no coil type.
    ''' </summary>
    Private Const GERAETE_GROESSE As CFDataRoofVent.EGeraeteGroessen = CFDataRoofVent.EGeraeteGroessen.GROESSE_9
    Private Const PWT_GROESSE As CFDataRoofVent.ERueckwaermzahl = CFDataRoofVent.ERueckwaermzahl.GROESSE_RX

#End Region

#Region "Methods"

#Region "Construction/Destruction/Initialisation"

    ''' -------------------------------------------------------------------------------------------------
    ''' <summary>   Initializes a new instance of the <see cref="CFCalculateR9RX"/> class.</summary> 
    ''' 
    ''' <remarks>   , 18.01.2011. </remarks>
    ''' -------------------------------------------------------------------------------------------------
    Sub New()
        ' The constructor takes no arguments, so the size and heat exchanger cannot be changed
        ' by callers.
        MyBase.New(GERAETE_GROESSE, PWT_GROESSE)
    End Sub

#End Region

#End Region

End Class
