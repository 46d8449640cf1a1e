' Derives heating performance figures for several unit types and records them as named results
' through Add, under keys chosen by the caller. Each Calculate overload sets an installed heating
' capacity, either taken directly or summed from water, electric, gas and heat-pump sources. It
' then computes a transmission coverage from that capacity. Variants with ventilation subtract the
' heat needed to bring incoming air from outdoor to room temperature, and recovery variants add
' the heat-recovery output back. All overloads are named Calculate, so the argument list decides
' which formula runs.
Option Explicit On
Option Strict On

Imports Microsoft.VisualBasic

''' -----------------------------------------------------------------------------
''' Project	 : RenteRa
''' Class	 : CFLeistungsdatenHeating
''' 
''' -----------------------------------------------------------------------------
''' <summary>
''' 	Berechnung der Leistungsdaten
''' </summary>
''' <remarks>
''' </remarks>
''' -----------------------------------------------------------------------------
Public Class CFLeistungsdatenHeating
    Inherits CFLeistungsdatenBase

#Region " Public "

#Region " Constructor "

    ''' <summary>
    ''' Hands the shared results dictionary and data source to the base class; no other setup
    ''' happens here.
    ''' </summary>
    Public Sub New(ByVal i_dicResults As CDictObject, ByVal i_oData As IData)
        MyBase.New(i_dicResults, i_oData)
    End Sub

#End Region

    ' f.i.T. sind dafür die Heizleistungen nach der in der Tabelle 
    ' angegebenen Vorgehensweise bereitzustellen 
    ' (Aerodata+: kWTab1_Nom*Volumenfaktor*DeltaT - WRG-Leistung)

    ' Die Leistung welcher mit den Wärmerückgewinnern bereitgestellt wird, wird bei den 
    ' Techdaten RG bei einem Energierückgewinnungsgrad von 0% angegeben. 

    ' deltaT = Raumtemperatur - Aussenlufttemperatur

    '
    '   Modul: SA
    '
    Public Sub Calculate(ByVal Heizleistung As Double, _
                         ByVal i_strInstallierteHeizleistung As String, _
                         ByVal i_strDeckungTransmission_Heizen As String)

        ' Installierte Heizleistung
        Dim InstallierteHeizleistung As Double = Heizleistung

        ' Deckung Transmissionswärmebedarf
        Dim DeckungTransmission_Heizen As Double = InstallierteHeizleistung

        ' Ergebnis: InstallierteHeizleistung, DeckungTransmission_Heizen
        Me.Add(i_strInstallierteHeizleistung, InstallierteHeizleistung)
        ' With no ventilation term, coverage equals the installed capacity one to one.
        Me.Add(i_strDeckungTransmission_Heizen, DeckungTransmission_Heizen)
    End Sub

    '
    '   Modul: WhinsAndCos
    '
    Public Sub Calculate(ByVal Volumenstrom As Double, _
                     ByVal T_Aussenluft_Heizen As Double, _
                     ByVal T_Raumluft_Heizen As Double, _
                     ByVal Aussenluftanteil As Double, _
                     ByVal Heizleistung As Double, _
                     ByVal i_strInstallierteHeizleistung As String, _
                     ByVal i_strLueftungsWaermebedarf As String, _
                     ByVal i_strDeckungTransmission_Heizen As String)

        ' Installierte Heizleistung [W]
        Dim InstallierteHeizleistung As Double = Heizleistung

        ' Lüftungswärmebedarf [W]
        Dim LueftungsWaermebedarf As Double = Volumenstrom / 3600 * (Aussenluftanteil / 100) * _
                                        CConstants.DICHTE_LUFT * CConstants.WAERMEKAPAZITAET_LUFT * _
                                        (T_Raumluft_Heizen - T_Aussenluft_Heizen)

        ' Deckung Transmissionswärmebedarf [W]
        Dim DeckungTransmission_Heizen As Double = InstallierteHeizleistung - LueftungsWaermebedarf

        ' Ergebnis: InstalliereHeizleistung, LueftungsWaermebedarf, DeckungTransmission_Heizen
        Me.Add(i_strInstallierteHeizleistung, InstallierteHeizleistung)
        ' Ventilation demand uses room minus outdoor temperature, so it is positive in winter;
        ' e.g. 3600 m³/h at 30 % outdoor air with a 20 °C room and -10 °C outside gives 0.3 m³/s ×
        ' 30 K, times air density and heat capacity. Only the outdoor share of the flow is
        ' counted.
        Me.Add(i_strLueftungsWaermebedarf, LueftungsWaermebedarf)
        ' Coverage drops below zero when ventilation demand exceeds installed capacity, because no
        ' lower bound is applied.
        Me.Add(i_strDeckungTransmission_Heizen, DeckungTransmission_Heizen)
    End Sub


    ' Modul: Aerotop
    ' Modul: Airbox vitotrans 300 komfort
    '        Airbox vitotrans 200
    Public Sub Calculate(ByVal Volumenstrom As Double, _
                        ByVal T_Aussenluft_Heizen As Double, _
                        ByVal T_Raumluft_Heizen As Double, _
                        ByVal Heizleistung_Wasser As Double, _
                        ByVal Heizleistung_EL As Double, _
                        ByVal Heizleistung_Gas As Double, _
                        ByVal Heizleistung_WP As Double, _
                        ByVal i_strHeizleistung As String, _
                        ByVal i_strInstallierteHeizleistung As String, _
                        ByVal i_strDeckungTransmission_Heizen As String)

        ' Gross capacity is the plain sum of the four sources, so sources that are not fitted must
        ' be passed as 0; e.g. 8000 W water plus 2000 W electric gives 10000 W.
        Dim HeizleistungBrutto As Double = Heizleistung_Wasser + Heizleistung_EL + Heizleistung_Gas + Heizleistung_WP

        ' Installierte Heizleistung [W]
        Dim InstallierteHeizleistung As Double = HeizleistungBrutto

        ' This variant applies no ventilation or recovery correction, so coverage equals the gross
        ' sum.
        Dim DeckungTransmission_Heizen As Double = InstallierteHeizleistung

        ' Ergebnis: InstallierteHeizleistung, DeckungTransmission_Heizen
        Me.Add(i_strHeizleistung, HeizleistungBrutto)
        ' The same gross value is stored twice: once under the heating-capacity key and once as
        ' installed capacity.
        Me.Add(i_strInstallierteHeizleistung, InstallierteHeizleistung)
        Me.Add(i_strDeckungTransmission_Heizen, DeckungTransmission_Heizen)

    End Sub


    ' Modul: RoofVent SA
    Public Sub Calculate(ByVal Volumenstrom As Double, _
                         ByVal T_Aussenluft_Heizen As Double, _
                         ByVal T_Raumluft_Heizen As Double, _
                         ByVal WRG_Leistung_Heizen As Double, _
                         ByVal Heizleistung As Double, _
                         ByVal i_strInstallierteHeizleistung As String, _
                         ByVal i_strLueftungsWaermebedarf As String, _
                         ByVal i_strEnergieRueckgewinnung_Heizen As String, _
                         ByVal i_strDeckungTransmission_Heizen As String)

        ' Installierte Heizleistung [W]
        Dim InstallierteHeizleistung As Double = Heizleistung

        ' Lüftungswärmebedarf [W]
        Dim LueftungsWaermebedarf As Double = Volumenstrom / 3600 * _
                                        CConstants.DICHTE_LUFT * CConstants.WAERMEKAPAZITAET_LUFT * _
                                        (T_Raumluft_Heizen - T_Aussenluft_Heizen)

        ' Energierückgewinnung [W]
        Dim EnergieRueckgewinnung_Heizen As Double = WRG_Leistung_Heizen

        ' Deckung Transmissionswärmebedarf [W]
        Dim DeckungTransmission_Heizen As Double = InstallierteHeizleistung + _
                                                 EnergieRueckgewinnung_Heizen - LueftungsWaermebedarf

        ' Ergebnis: InstalliereHeizleistung, LueftungsWaermebedarf, 
        'EnergieRueckgewinnung_Heizen, DeckungTransmission_Heizen
        Me.Add(i_strInstallierteHeizleistung, InstallierteHeizleistung)
        ' Here the full volume flow is heated, with no outdoor-air share, before the demand is
        ' subtracted.
        Me.Add(i_strLueftungsWaermebedarf, LueftungsWaermebedarf)
        Me.Add(i_strEnergieRueckgewinnung_Heizen, EnergieRueckgewinnung_Heizen)
        ' Coverage is installed capacity plus recovery minus ventilation demand; e.g. 12000 W
        ' installed, 4000 W recovery and 9000 W demand leave 7000 W. A demand larger than
        ' installed plus recovery gives a negative coverage.
        Me.Add(i_strDeckungTransmission_Heizen, DeckungTransmission_Heizen)
    End Sub

    ' Modul: HaviOrganicCompact
    Public Sub Calculate(ByVal Volumenstrom As Double, _
                         ByVal T_Aussenluft_Heizen As Double, _
                         ByVal T_Raumluft_Heizen As Double, _
                         ByVal WRG_Leistung_Heizen As Double, _
                         ByVal Heizleistung_Wasser As Double, _
                         ByVal Heizleistung_EL As Double, _
                         ByVal Heizleistung_Gas As Double, _
                         ByVal Heizleistung_WP As Double, _
                         ByVal i_strHeizleistung As String, _
                         ByVal i_strInstallierteHeizleistung As String, _
                         ByVal i_strLueftungsWaermebedarf As String, _
                         ByVal i_strEnergieRueckgewinnung_Heizen As String, _
                         ByVal i_strDeckungTransmission_Heizen As String)

        ' Combines the gross source sum of the Aerotop variant with the ventilation and recovery
        ' terms of the RoofVent variant.
        Dim HeizleistungBrutto As Double = Heizleistung_Wasser + Heizleistung_EL + Heizleistung_Gas + Heizleistung_WP

        ' Installierte Heizleistung [W]
        Dim InstallierteHeizleistung As Double = HeizleistungBrutto

        ' Lüftungswärmebedarf [W]
        Dim LueftungsWaermebedarf As Double = Volumenstrom / 3600 * _
                                        CConstants.DICHTE_LUFT * CConstants.WAERMEKAPAZITAET_LUFT * _
                                        (T_Raumluft_Heizen - T_Aussenluft_Heizen)

        ' Energierückgewinnung
        Dim EnergieRueckgewinnung_Heizen As Double = WRG_Leistung_Heizen

        ' Deckung Transmissionswärmebedarf
        Dim DeckungTransmission_Heizen As Double = InstallierteHeizleistung + _
                                                 EnergieRueckgewinnung_Heizen - LueftungsWaermebedarf

        ' Ergebnis: InstalliereHeizleistung, LueftungsWaermebedarf, 
        '           EnergieRueckgewinnung_Heizen, DeckungTransmission_Heizen
        Me.Add(i_strHeizleistung, HeizleistungBrutto)
        Me.Add(i_strInstallierteHeizleistung, InstallierteHeizleistung)
        Me.Add(i_strLueftungsWaermebedarf, LueftungsWaermebedarf)
        Me.Add(i_strEnergieRueckgewinnung_Heizen, EnergieRueckgewinnung_Heizen)
        ' Five results are written: gross and installed capacity (identical values), ventilation
        ' demand, recovery and coverage.
        Me.Add(i_strDeckungTransmission_Heizen, DeckungTransmission_Heizen)

    End Sub
#End Region

End Class
