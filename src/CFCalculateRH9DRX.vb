' Fixes one unit configuration, size GROESSE_9 with heat-recovery figure GROESSE_RX and register
' type TYP_D, and passes it to CFCalculateRHBase. Callers create this variant with a plain New and
' get the base calculation for exactly these settings.
Option Strict On
Option Explicit On
Imports Milazo.Core
Imports Milazo.RenteRa.HVAC

''' -------------------------------------------------------------------------------------------------
''' <summary>   Class is used to control the calculation process. </summary>
''' 
''' <remarks>  , 18.01.2011. </remarks>
''' -------------------------------------------------------------------------------------------------
Public Class CFCalculateRH9DRX
    Inherits CFCalculateRHBase

#Region "Fields"

    Private Const GERAETE_GROESSE As CFDataRoofVent.EGeraeteGroessen = CFDataRoofVent.EGeraeteGroessen.GROESSE_9
    Private Const PWT_GROESSE As CFDataRoofVent.ERueckwaermzahl = CFDataRoofVent.ERueckwaermzahl.GROESSE_RX
    ''' <summary>
    ''' Only this constant differs from the TYP_B class of the same size.
    ''' </summary>
    Private Const REGISTER_TYP As CFDataRoofVent.ERegisterTyp = CFDataRoofVent.ERegisterTyp.TYP_D

#End Region

#Region "Methods"

#Region "Construction/Destruction/Initialisation"

    ''' -------------------------------------------------------------------------------------------------
    ''' <summary>   Initializes a new instance of the <see cref="CFCalculateRH9DRX"/> class.</summary> 
    ''' 
    ''' <remarks>   , 18.01.2011. </remarks>
    ''' -------------------------------------------------------------------------------------------------
    Sub New()
        ' Hands the three constants to the base constructor unchanged.
        MyBase.New(GERAETE_GROESSE, PWT_GROESSE, REGISTER_TYP)
    End Sub

#End Region

#End Region

End Class
