' Computes the electrical power input of a unit's fans through several Calculate overloads, one
' per unit family and option set. Each overload reads unit data with DataAsDbl and writes to the
' shared results with Add. All overloads except the one taking only a volume factor first cap the
' entered supply-side pressure at a data maximum, adding a Hinweis when it is exceeded. Fan power
' is a nominal value times the cube of the air volume factor, plus ke times the summed pressure
' drops and a fixed extra load. The total goes under the caller's key, and intermediate values go
' under fixed keys.
Option Strict On
Option Explicit On
Imports Milazo.Core

''' -------------------------------------------------------------------------------------------------
''' <summary>   Calculate elektrische Leistung. </summary>
''' 
''' <remarks>   , 10.05.2011. </remarks>
''' -------------------------------------------------------------------------------------------------
Public Class CFElektrischeLeistungBase
    Inherits CFCalculateResults

#Region "Methods"

#Region "Construction/Destruction/Initialisation"

    ''' -------------------------------------------------------------------------------------------------
    ''' <summary>   Initializes a new instance of the <see cref="CFElektrischeLeistungBase"></see> 
    ''' class. </summary>
    ''' 
    ''' <remarks>   , 10.05.2011. </remarks>
    ''' 
    ''' <param name="i_dicResults"> Result collection which holds all relevant values from calculation.
    '''                             Here also in and output. </param>
    ''' <param name="i_oData">     Generic data of the unit. </param>
    ''' -------------------------------------------------------------------------------------------------
    Public Sub New(ByVal i_dicResults As CDictObject, ByVal i_oData As IData)
        MyBase.New(i_dicResults, i_oData)
    End Sub

#End Region

#End Region

#Region "Maxime Methods"

    ''' -------------------------------------------------------------------------------------------------
    ''' <remarks>   , 10.05.2011. </remarks>
    ''' -------------------------------------------------------------------------------------------------
    Public Sub Calculate(ByVal dP_ZUL As Double, ByVal Luftvolumenfaktor As Double, ByVal i_strElektrischeLeistung As String)

        ' Both values are rounded to one decimal before the comparison, so a value only slightly
        ' above the maximum still counts as within it. For example, 150.04 against 150.0 rounds to
        ' 150.0 on both sides, is not greater, and 150.04 is used unchanged with no Hinweis.
        Dim dPMax As Double = DataAsDbl("dp_ZUL_Max_Optionen")
        Dim dPMaxUsed As Double

        If Math.Round(dP_ZUL, 1) > Math.Round(dPMax, 1) Then
            dPMaxUsed = dPMax

            ' The message carries the maximum formatted with the Strom format. From here on the
            ' capped value, not the entered one, enters the power sum.
            AddHinweis("HinweisZUL_Max", CFormatHelper.Format(dPMax, CFormatHelper.EStdFormat.Strom))
        Else
            dPMaxUsed = dP_ZUL
        End If

        ' ke-Wert

        Dim ke As Double = DataAsDbl("ke-Wert")

        ' Ventilator

        Dim nP_Ventilator As Double = DataAsDbl("Pel_Ventilator")
        ' The fan term grows with the cube of the volume factor. With Pel_Ventilator 1000 and
        ' Luftvolumenfaktor 0.8 it is 1000 × 0.512 = 512.
        Dim dPel_Ventilator As Double = nP_Ventilator * (Luftvolumenfaktor ^ 3)

        ' ZULUFT

        Dim dPel_ZUL As Double = ke * dPMaxUsed

        ' Steuerung

        Dim nP_STE As Double = DataAsDbl("Pel_Steuerung")

        ' Leistungsaufnahme

        Dim nPel As Double = (dPel_Ventilator + dPel_ZUL + nP_STE) / 1000


        ' Results

        Add(i_strElektrischeLeistung, nPel)


        ' Dependencies

        Add("dp_ZUL_Max_Optionen", dPMax)
        ' dp_Zul_Optionen records the pressure actually used, which equals dp_ZUL_Max_Optionen
        ' whenever the cap applied.
        Add("dp_Zul_Optionen", dPMaxUsed)

        Add("ke-Wert", ke)

        Add("Pel_Ventilator_Nom", nP_Ventilator)
        Add("Pel_Ventilator_Real", dPel_Ventilator)

        Add("dPel", dPel_ZUL)

        Add("Pel_Steuerung", nP_STE)

        ' Pel repeats the total also stored under the caller's key. For example, a fan term of
        ' 512, ke 2 times 100 and Pel_Steuerung 50 sum to 762, which divided by 1000 gives 0.762.
        Add("Pel", nPel)

    End Sub

    ''' -------------------------------------------------------------------------------------------------
    ''' <remarks>   , 10.05.2011. </remarks>
    ''' -------------------------------------------------------------------------------------------------
    Public Sub Calculate(ByVal dP_ZUL As Double, ByVal Filter As CCommon.EFilter, ByVal Schalldaempfer As Boolean, ByVal Luftvolumenfaktor As Double, ByVal i_strElektrischeLeistung As String)

        ' Applies the same one-decimal cap as the first overload. The filter and silencer drops
        ' below are added on top of the capped pressure, so dp_ZUL_Max_Optionen never limits them.
        Dim dPMax As Double = DataAsDbl("dp_ZUL_Max_Optionen")
        Dim dPMaxUsed As Double

        If Math.Round(dP_ZUL, 1) > Math.Round(dPMax, 1) Then
            dPMaxUsed = dPMax

            AddHinweis("HinweisZUL_Max", CFormatHelper.Format(dPMax, CFormatHelper.EStdFormat.Strom))
        Else
            dPMaxUsed = dP_ZUL
        End If

        ' Filter

        Dim nFilterFlag As Integer

        ' nFilterFlag is 0 only for EFilter.None and 1 for every other value.
        Select Case Filter
            Case CCommon.EFilter.None
                nFilterFlag = 0
            Case Else
                nFilterFlag = 1
        End Select

        Dim dpFiter As Double

        ' Filter and FlatFilter each read their own pressure-drop key. Any other EFilter value
        ' leaves dpFiter at its default 0 while the flag stays 1, so the filter term then adds
        ' nothing.
        Select Case Filter
            Case CCommon.EFilter.None
                dpFiter = 0
            Case CCommon.EFilter.Filter
                dpFiter = DataAsDbl("dp_Filterung_FK")
            Case CCommon.EFilter.FlatFilter
                dpFiter = DataAsDbl("dp_Filterung_FFK")
        End Select

        ' Schalldaempfer

        Dim nSchalldaempfer As Integer = CType(IIf(Schalldaempfer = True, 1, 0), Integer)

        ' dp_SD is always read but enters the sum only when the silencer flag is 1. For example,
        ' ke 2, capped pressure 100, a flat filter drop of 30 and a silencer drop of 20 give 2 ×
        ' (100 + 30 + 20) = 300.
        Dim dpSD As Double = DataAsDbl("dp_SD")

        ' ke-Wert

        Dim ke As Double = DataAsDbl("ke-Wert")

        ' Ventilator

        Dim nP_Ventilator As Double = DataAsDbl("Pel_Ventilator")
        Dim dPel_Ventilator As Double = nP_Ventilator * (Luftvolumenfaktor ^ 3)

        ' ZULUFT

        Dim dPel_ZUL As Double = ke * (dPMaxUsed + nFilterFlag * dpFiter + nSchalldaempfer * dpSD)

        ' Steuerung

        Dim nP_STE As Double = DataAsDbl("Pel_Steuerung")

        ' Leistungsaufnahme

        Dim nPel As Double = (dPel_Ventilator + dPel_ZUL + nP_STE) / 1000

        ' Results

        Add(i_strElektrischeLeistung, nPel)


        ' Dependencies

        Add("dp_ZUL_Max_Optionen", dPMax)
        Add("dp_Zul_Optionen", dPMaxUsed)

        ' The 0/1 flags are stored under keys ending in (PEL) next to the raw drops, so the
        ' results show both whether a drop applied and its size.
        Add("FilterFlag(PEL)", nFilterFlag)
        Add("dp_Filter", dpFiter)

        Add("SchalldaempferFlag(PEL)", nSchalldaempfer)
        Add("dp_SD", dpSD)

        Add("ke-Wert", ke)

        Add("Pel_Ventilator_Nom", nP_Ventilator)
        Add("Pel_Ventilator_Real", dPel_Ventilator)

        Add("dPel", dPel_ZUL)

        Add("Pel_Steuerung", nP_STE)

        Add("Pel", nPel)

    End Sub

    ''' <summary>
    ''' TopVent variant of the filter overload. The fan's nominal power comes from Pel_ZUL_Nom
    ''' instead of Pel_Ventilator, and the heating register and electric register drops join the ke
    ''' sum.
    ''' </summary>
    Public Sub Calculate(i_eRegister As CFDataTopVent.ERegisterTyp, i_eELRegister As CFDataTopVent.EELRegisterTyp, ByVal dP_ZUL As Double, ByVal Filter As CCommon.EFilter, ByVal Schalldaempfer As Boolean, ByVal Luftvolumenfaktor As Double, ByVal i_strElektrischeLeistung As String)

        Dim dPMax As Double = DataAsDbl("dp_ZUL_Max_Optionen")
        ' Each register drop stays 0.0 when its enum is NONE, and both drops are written to the
        ' results either way.
        Dim dPRegister As Double = 0.0
        Dim dPElRegister As Double = 0.0

        '--- TopVent
        If i_eRegister <> CFDataTopVent.ERegisterTyp.NONE Then
            dPRegister = DataAsDbl("dp_Register_Heizen")
        End If
        If i_eELRegister <> CFDataTopVent.EELRegisterTyp.NONE Then
            dPElRegister = DataAsDbl("dp_Elektroregister")
        End If
        '---

        Dim dPMaxUsed As Double

        If Math.Round(dP_ZUL, 1) > Math.Round(dPMax, 1) Then
            dPMaxUsed = dPMax

            AddHinweis("HinweisZUL_Max", CFormatHelper.Format(dPMax, CFormatHelper.EStdFormat.Strom))
        Else
            dPMaxUsed = dP_ZUL
        End If

        ' Filter

        Dim nFilterFlag As Integer

        Select Case Filter
            Case CCommon.EFilter.None
                nFilterFlag = 0
            Case Else
                nFilterFlag = 1
        End Select

        Dim dpFiter As Double

        Select Case Filter
            Case CCommon.EFilter.None
                dpFiter = 0
            Case CCommon.EFilter.Filter
                dpFiter = DataAsDbl("dp_Filterung_FK")
            Case CCommon.EFilter.FlatFilter
                dpFiter = DataAsDbl("dp_Filterung_FFK")
        End Select

        ' Schalldaempfer

        Dim nSchalldaempfer As Integer = CType(IIf(Schalldaempfer = True, 1, 0), Integer)

        Dim dpSD As Double = DataAsDbl("dp_SD")

        ' ke-Wert

        Dim ke As Double = DataAsDbl("ke-Wert")

        ' Ventilator

        Dim nP_Ventilator As Double = DataAsDbl("Pel_ZUL_Nom")
        Dim dPel_Ventilator As Double = nP_Ventilator * (Luftvolumenfaktor ^ 3)

        ' ZULUFT

        Dim dPel_ZUL As Double = ke * (dPMaxUsed + nFilterFlag * dpFiter + nSchalldaempfer * dpSD + dPRegister + dPElRegister)

        ' Steuerung

        Dim nP_STE As Double = DataAsDbl("Pel_Steuerung")

        ' Leistungsaufnahme

        Dim nPel As Double = (dPel_Ventilator + dPel_ZUL + nP_STE) / 1000

        ' Results

        Add(i_strElektrischeLeistung, nPel)


        ' Dependencies
        '--- TopVent
        Add("dp_Register_Heizen", dPRegister)
        Add("dp_Elektroregister", dPElRegister)
        '---
        Add("dp_ZUL_Max_Optionen", dPMax)
        Add("dp_Zul_Optionen", dPMaxUsed)

        Add("FilterFlag(PEL)", nFilterFlag)
        Add("dp_Filter", dpFiter)

        Add("SchalldaempferFlag(PEL)", nSchalldaempfer)
        Add("dp_SD", dpSD)

        Add("ke-Wert", ke)

        Add("Pel_Ventilator_Nom", nP_Ventilator)
        Add("Pel_Ventilator_Real", dPel_Ventilator)

        Add("dPel", dPel_ZUL)

        Add("Pel_Steuerung", nP_STE)

        Add("Pel", nPel)

    End Sub

    ''' -------------------------------------------------------------------------------------------------
    ''' <remarks>   , 10.05.2011. </remarks>
    ''' -------------------------------------------------------------------------------------------------
    Public Sub Calculate(ByVal dP_ZUL As Double, ByVal dP_FOL As Double, ByVal SchalldaempferAussen As Boolean, ByVal SchalldaempferInnen As Boolean, ByVal Luftvolumenfaktor As Double, ByVal i_strElektrischeLeistung As String)

        ' Two-fan overload, the one CFCalculateRCBase calls. Supply and exhaust pressures are
        ' capped separately, against dp_ZUL_Max_Optionen and dp_FOL_Max_Optionen, and each cap has
        ' its own Hinweis.
        Dim dPMax As Double = DataAsDbl("dp_ZUL_Max_Optionen")
        Dim dPMaxUsed As Double

        If Math.Round(dP_ZUL, 1) > Math.Round(dPMax, 1) Then
            dPMaxUsed = dPMax

            AddHinweis("HinweisZUL_Max", CFormatHelper.Format(dPMax, CFormatHelper.EStdFormat.Strom))
        Else
            dPMaxUsed = dP_ZUL
        End If

        Dim dPfoMax As Double = DataAsDbl("dp_FOL_Max_Optionen")
        Dim dPfoMaxUsed As Double

        If Math.Round(dP_FOL, 1) > Math.Round(dPfoMax, 1) Then
            dPfoMaxUsed = dPfoMax

            AddHinweis("HinweisFOL_Max", CFormatHelper.Format(dPfoMax, CFormatHelper.EStdFormat.Strom))
        Else
            dPfoMaxUsed = dP_FOL
        End If

        ' ke-Wert

        Dim ke As Double = DataAsDbl("ke")

        ' Schalldampeferwerte
        Dim nP_SD_AUL As Double = DataAsDbl("dp_SD_AUL")
        Dim nP_SD_FOL As Double = DataAsDbl("dp_SD_FOL")
        Dim nP_SD_ZUL As Double = DataAsDbl("dp_SD_ZUL")
        Dim nP_SD_ABL As Double = DataAsDbl("dp_SD_ABL")


        ' Schalldämpfer
        Dim nSD_AUL As Integer = CType(IIf(SchalldaempferAussen = True, 1, 0), Integer)
        ' The outer silencer flag switches both the AUL and FOL drops and the inner flag switches
        ' both the ZUL and ABL drops, so one input flag adds two drops at once.
        Dim nSD_FOL As Integer = CType(IIf(SchalldaempferAussen = True, 1, 0), Integer)
        Dim nSD_ZUL As Integer = CType(IIf(SchalldaempferInnen = True, 1, 0), Integer)
        Dim nSD_ABL As Integer = CType(IIf(SchalldaempferInnen = True, 1, 0), Integer)

        ' Ventilator

        Dim nP_ZUL As Double = DataAsDbl("Pel_ZUL_Nom")
        Dim dPel_ZUL As Double = nP_ZUL * (Luftvolumenfaktor ^ 3)

        ' The supply side adds the AUL and ZUL silencer drops to the capped supply pressure, and
        ' the exhaust side below uses the ABL and FOL drops. For example, ke 2, pressure 100,
        ' outer drop 15 and inner drop 10 with both flags set give 2 × (100 + 15 + 10) = 250.
        Dim dPel_ZUL_SD As Double = ke * (dPMaxUsed + nSD_AUL * nP_SD_AUL + nSD_ZUL * nP_SD_ZUL)

        Dim nP_FOL As Double = DataAsDbl("Pel_FOL_Nom")
        Dim dPel_FOL As Double = nP_FOL * (Luftvolumenfaktor ^ 3)

        Dim dPel_FOL_SD As Double = ke * (dPfoMaxUsed + nSD_ABL * nP_SD_ABL + nSD_FOL * nP_SD_FOL)

        ' Registerzusatz
        Dim nP_REG As Double = DataAsDbl("Pel_reg")
        
        ' Leistungsaufnahme

        Dim nPel As Double = (dPel_ZUL + dPel_FOL + dPel_ZUL_SD + dPel_FOL_SD + nP_REG) / 1000

        ' Results

        Add(i_strElektrischeLeistung, nPel)


        ' Dependencies
        Add("dp_ZUL_Max_Optionen", dPMax)
        Add("dp_Zul_Optionen", dPMaxUsed)

        ' The capped exhaust values are stored under dp_ABL keys, while the maximum was read from
        ' dp_FOL_Max_Optionen.
        Add("dp_ABL_Max_Optionen", dPfoMax)
        Add("dp_Abl_Optionen", dPfoMaxUsed)

        ' ke is read and stored here under the key ke, not ke-Wert as in the one-fan filter
        ' overloads, so the unit data must supply that name.
        Add("ke", ke)

        ' Schalldampferwerte
        Add("dp_SD_AUL", nP_SD_AUL)
        Add("dp_SD_FOL", nP_SD_FOL)
        Add("dp_SD_ZUL", nP_SD_ZUL)
        Add("dp_SD_ABL", nP_SD_ABL)

        ' Schalldämpfer
        Add("SD_AUL(PEL)", nSD_AUL)
        Add("SD_FOL(PEL)", nSD_FOL)
        Add("SD_ZUL(PEL)", nSD_ZUL)
        Add("SD_ABL(PEL)", nSD_ABL)

        Add("Pel_ZUL_Nom", nP_ZUL)
        Add("Pel_ZUL_Real", dPel_ZUL)
        Add("dPel_ZUL", dPel_ZUL_SD)
        Add("Pel_FOL_Nom", nP_FOL)
        Add("Pel_FOL_Real", dPel_FOL)
        Add("dPel_FOL", dPel_FOL_SD)
        Add("Pel_reg", nP_REG)
        Add("Pel", nPel)

    End Sub

    ''' <summary>
    ''' RoofVent variant of the two-fan overload. Heating register and electric register drops, each
    ''' 0.0 when its type is NONE, are added to the supply ke sum and to the exhaust ke sum.
    ''' </summary>
    Public Sub Calculate(i_eRegister As CFDataRoofVent.ERegisterTyp, i_eELRegister As CFDataRoofVent.EELRegisterTyp, ByVal dP_ZUL As Double, ByVal dP_FOL As Double, ByVal SchalldaempferAussen As Boolean, ByVal SchalldaempferInnen As Boolean, ByVal Luftvolumenfaktor As Double, ByVal i_strElektrischeLeistung As String)

        Dim dPMax As Double = DataAsDbl("dp_ZUL_Max_Optionen")
        Dim dPRegister As Double = 0.0
        Dim dPElRegister As Double = 0.0

        If i_eRegister <> CFDataRoofVent.ERegisterTyp.NONE Then
            dPRegister = DataAsDbl("dp_Register_Heizen")
        End If

        If i_eELRegister <> CFDataRoofVent.EELRegisterTyp.NONE Then
            dPElRegister = DataAsDbl("dp_Elektroregister")
        End If

        Dim dPMaxUsed As Double

        If Math.Round(dP_ZUL, 1) > Math.Round(dPMax, 1) Then
            dPMaxUsed = dPMax

            AddHinweis("HinweisZUL_Max", CFormatHelper.Format(dPMax, CFormatHelper.EStdFormat.Strom))
        Else
            dPMaxUsed = dP_ZUL
        End If

        Dim dPfoMax As Double = DataAsDbl("dp_FOL_Max_Optionen")
        Dim dPfoMaxUsed As Double

        If Math.Round(dP_FOL, 1) > Math.Round(dPfoMax, 1) Then
            dPfoMaxUsed = dPfoMax

            AddHinweis("HinweisFOL_Max", CFormatHelper.Format(dPfoMax, CFormatHelper.EStdFormat.Strom))
        Else
            dPfoMaxUsed = dP_FOL
        End If

        ' ke-Wert

        Dim ke As Double = DataAsDbl("ke")

        ' Schalldampeferwerte
        Dim nP_SD_AUL As Double = DataAsDbl("dp_SD_AUL")
        Dim nP_SD_FOL As Double = DataAsDbl("dp_SD_FOL")
        Dim nP_SD_ZUL As Double = DataAsDbl("dp_SD_ZUL")
        Dim nP_SD_ABL As Double = DataAsDbl("dp_SD_ABL")

        ' Schalldämpfer
        Dim nSD_AUL As Integer = CType(IIf(SchalldaempferAussen = True, 1, 0), Integer)
        Dim nSD_FOL As Integer = CType(IIf(SchalldaempferAussen = True, 1, 0), Integer)
        Dim nSD_ZUL As Integer = CType(IIf(SchalldaempferInnen = True, 1, 0), Integer)
        Dim nSD_ABL As Integer = CType(IIf(SchalldaempferInnen = True, 1, 0), Integer)

        ' Leistungsaufnahme Ventilator ZUL

        Dim nP_ZUL As Double = DataAsDbl("Pel_ZUL_Nom")
        Dim dPel_ZUL As Double = nP_ZUL * (Luftvolumenfaktor ^ 3)
        Dim dPel_ZUL_SD As Double = ke * (dPMaxUsed + nSD_AUL * nP_SD_AUL + nSD_ZUL * nP_SD_ZUL + dPRegister + dPElRegister)

        ' Leistungsaufnahme Ventilator FOL

        Dim nP_FOL As Double = DataAsDbl("Pel_FOL_Nom")
        Dim dPel_FOL As Double = nP_FOL * (Luftvolumenfaktor ^ 3)
        ' Both register drops appear in this sum as well as in the supply sum above, so each drop
        ' counts twice in the total. For example, ke 2 and dp_Register_Heizen 40 add 2 × 40 = 80
        ' on each side, 160 in all.
        Dim dPel_FOL_SD As Double = ke * (dPfoMaxUsed + nSD_ABL * nP_SD_ABL + nSD_FOL * nP_SD_FOL + dPRegister + dPElRegister)

        ' Registerzusatz

        Dim nP_REG As Double = DataAsDbl("Pel_reg")

        ' Summerize Leistungsaufnahme Ventilatoren

        Dim nPel As Double = (dPel_ZUL + dPel_FOL + dPel_ZUL_SD + dPel_FOL_SD + nP_REG) / 1000

        ' Results

        Add(i_strElektrischeLeistung, nPel)


        ' Dependencies
        Add("dp_Register_Heizen", dPRegister)
        Add("dp_Elektroregister", dPElRegister)

        Add("dp_ZUL_Max_Optionen", dPMax)
        Add("dp_Zul_Optionen", dPMaxUsed)

        Add("dp_ABL_Max_Optionen", dPfoMax)
        Add("dp_Abl_Optionen", dPfoMaxUsed)

        Add("ke", ke)

        ' Schalldampferwerte
        Add("dp_SD_AUL", nP_SD_AUL)
        Add("dp_SD_FOL", nP_SD_FOL)
        Add("dp_SD_ZUL", nP_SD_ZUL)
        Add("dp_SD_ABL", nP_SD_ABL)

        ' Schalldämpfer
        Add("SD_AUL(PEL)", nSD_AUL)
        Add("SD_FOL(PEL)", nSD_FOL)
        Add("SD_ZUL(PEL)", nSD_ZUL)
        Add("SD_ABL(PEL)", nSD_ABL)

        Add("Pel_ZUL_Nom", nP_ZUL)
        Add("Pel_ZUL_Real", dPel_ZUL)
        Add("dPel_ZUL", dPel_ZUL_SD)
        Add("Pel_FOL_Nom", nP_FOL)
        Add("Pel_FOL_Real", dPel_FOL)
        Add("dPel_FOL", dPel_FOL_SD)
        Add("Pel_reg", nP_REG)
        Add("Pel", nPel)

    End Sub

    ''' -------------------------------------------------------------------------------------------------
    ''' <remarks>   , Zwischenkaelteaggregat. </remarks>
    ''' -------------------------------------------------------------------------------------------------
    Public Sub Calculate(ByVal Luftvolumenfaktor As Double, ByVal i_strElektrischeLeistung As String)

        ' Ventilator

        Dim nP_Ventilator As Double = DataAsDbl("Pel_Ventilator")
        ' Volume-factor-only overload: there is no pressure cap and no ke term, just the cubed fan
        ' power plus Pel_Steuerung.
        Dim dPel_Ventilator As Double = nP_Ventilator * (Luftvolumenfaktor ^ 3)

        ' Steuerung

        Dim nP_STE As Double = DataAsDbl("Pel_Steuerung")

        ' Leistungsaufnahme

        Dim nPel As Double = (dPel_Ventilator + nP_STE)

        ' Results

        Add(i_strElektrischeLeistung, nPel)

        Add("Pel_Ventilator_Nom", nP_Ventilator)
        Add("Pel_Ventilator_Real", dPel_Ventilator)

        Add("Pel_Steuerung", nP_STE)

        Add("Pel", nPel)

    End Sub

    ''' -------------------------------------------------------------------------------------------------
    ''' <remarks>   , R direkt Verdampfung. </remarks>
    ''' -------------------------------------------------------------------------------------------------
    Public Sub Calculate(ByVal dP_ZUL As Double, ByVal Luftvolumenfaktor As Double, ByVal Dummy As Boolean, ByVal i_strElektrischeLeistung As String)

        ' Supply-only variant that reads ke, Pel_ZUL_Nom and Pel_reg, the key names of the two-fan
        ' overloads, rather than ke-Wert and Pel_Ventilator of the first overload.
        Dim dPMax As Double = DataAsDbl("dp_ZUL_Max_Optionen")
        Dim dPMaxUsed As Double

        If Math.Round(dP_ZUL, 1) > Math.Round(dPMax, 1) Then
            dPMaxUsed = dPMax

            AddHinweis("HinweisZUL_Max", CFormatHelper.Format(dPMax, CFormatHelper.EStdFormat.Strom))
        Else
            dPMaxUsed = dP_ZUL
        End If

        ' ke-Wert

        Dim ke As Double = DataAsDbl("ke")

        ' Ventilator

        Dim nP_ZUL As Double = DataAsDbl("Pel_ZUL_Nom")
        Dim dPel_ZUL As Double = nP_ZUL * (Luftvolumenfaktor ^ 3)

        ' ZULUFT

        Dim dPel_ZUL_MAX As Double = ke * dPMaxUsed

        ' Registerzusatz

        Dim nP_REG As Double = DataAsDbl("Pel_reg")

        ' Leistungsaufnahme

        Dim nPel As Double = (dPel_ZUL + dPel_ZUL_MAX + nP_REG) / 1000

        ' Results

        Add(i_strElektrischeLeistung, nPel)

        ' Dependencies

        Add("dp_ZUL_Max_Optionen", dPMax)
        Add("dp_Zul_Optionen", dPMaxUsed)

        Add("ke", ke)

        Add("Pel_ZUL_Nom", nP_ZUL)
        Add("Pel_ZUL_Real", dPel_ZUL)

        ' Here dPel_ZUL holds ke times the capped supply pressure only, with no silencer or
        ' register drops.
        Add("dPel_ZUL", dPel_ZUL_MAX)

        Add("Pel_reg", nP_REG)

        Add("Pel", nPel)

    End Sub

#End Region

End Class
