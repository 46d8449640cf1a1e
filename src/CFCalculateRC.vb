''' <summary>
''' Fixes unit size 6, heat recovery size RX and register type C for CFCalculateRCBase, so the
''' constructor needs no arguments.
''' </summary>
Public Class CFCalculateRC6CRX
    Inherits CFCalculateRCBase

    ' ===================================================================================================================================================
    ' ================================================================= CONSTANTS =======================================================================
    ' ===================================================================================================================================================
    Private Const GERAETE_GROESSE As CFDataRoofVent.EGeraeteGroessen = CFDataRoofVent.EGeraeteGroessen.GROESSE_6
    ''' <summary>
    ''' The type is CFDataRoofVent.ERueckwaermzahl, not a size enum like the one above, and the
    ''' value reaches the base class as the second constructor argument.
    ''' </summary>
    Private Const PWT_GROESSE As CFDataRoofVent.ERueckwaermzahl = CFDataRoofVent.ERueckwaermzahl.GROESSE_RX
    ''' <summary>
    ''' The register type goes to the base class as the third constructor argument, after unit size
    ''' and the RX value.
    ''' </summary>
    Private Const REGISTER_TYP As CFDataRoofVent.ERegisterTyp = CFDataRoofVent.ERegisterTyp.TYP_C


    '###################################################################################################################################################
    '################################################################## CONSTRUCTORS ###################################################################
    '###################################################################################################################################################  
    Public Sub New()
        ' VB requires MyBase.New to be the first statement, and instance fields cannot be used in
        ' its arguments; the Const values work there because they are fixed at compile time. The
        ' base class receives the size, RX value and register type in that order, and this class
        ' adds no further state.
        MyBase.New(GERAETE_GROESSE, PWT_GROESSE, REGISTER_TYP)

    End Sub

End Class

''' <summary>
''' Same combination as CFCalculateRC6CRX except for unit size 9.
''' </summary>
Public Class CFCalculateRC9CRX
    Inherits CFCalculateRCBase

    ' ===================================================================================================================================================
    ' ================================================================= CONSTANTS =======================================================================
    ' ===================================================================================================================================================
    Private Const GERAETE_GROESSE As CFDataRoofVent.EGeraeteGroessen = CFDataRoofVent.EGeraeteGroessen.GROESSE_9
    ''' <summary>
    ''' RX and TYP_C match CFCalculateRC6CRX, so GERAETE_GROESSE is the only difference between the
    ''' two classes.
    ''' </summary>
    Private Const PWT_GROESSE As CFDataRoofVent.ERueckwaermzahl = CFDataRoofVent.ERueckwaermzahl.GROESSE_RX
    Private Const REGISTER_TYP As CFDataRoofVent.ERegisterTyp = CFDataRoofVent.ERegisterTyp.TYP_C


    '###################################################################################################################################################
    '################################################################## CONSTRUCTORS ###################################################################
    '################################################################################################################################################### 
    Public Sub New()
        ' The call is the same as in CFCalculateRC6CRX, so any behaviour difference between the
        ' two classes comes only from the base class handling GROESSE_9 instead of GROESSE_6.
        MyBase.New(GERAETE_GROESSE, PWT_GROESSE, REGISTER_TYP)

    End Sub

End Class
