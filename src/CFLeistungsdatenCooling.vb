' Derives cooling performance figures for several unit types and records them as named results
' through Add. Each Calculate overload sums sensible and latent capacity into the installed
' cooling capacity. It then works out how much sensible capacity remains to cover transmission
' after the ventilation load, and the recovery variant adds heat-recovery output. The caller
' chooses the result keys, and every overload also writes the installed total under the fixed key
' Kuehlleistung_LeistungsDaten_Cooling. The overloads differ only in their parameter lists, so the
' arguments passed decide which formula runs.
Option Explicit On
Option Strict On

Imports Microsoft.VisualBasic

''' -----------------------------------------------------------------------------
''' Project	 : RenteRa
''' Class	 : CFLeistungsdatenCooling
''' 
''' -----------------------------------------------------------------------------
''' <summary>
''' 	Berechnung der Leistungsdaten
''' </summary>
''' <remarks>
''' </remarks>
Public Class CFLeistungsdatenCooling
    Inherits Milazo.RenteRa.CFLeistungsdatenBase

#Region " Public "

#Region " Constructor "

    ''' <summary>
    ''' Hands the shared results dictionary and data source to the base class; this type declares no
    ''' fields of its own.
    ''' </summary>
    Public Sub New(ByVal i_dicResults As CDictObject, ByVal i_oData As IData)
        MyBase.New(i_dicResults, i_oData)
    End Sub

#End Region

    ' f.i.T. sind dafür die Kühlleistungen nach der in der Tabelle 
    ' angegebenen Vorgehensweise bereitzustellen 
    ' (Aerodata+: kWTab1_Nom*Volumenfaktor*DeltaT - WRG-Leistung)

    ' sensible Kühlleistung: z.B. 100% Luft
    ' latente Kühlleistung: Entfeuchtung

    ' Die Leistung welcher mit den Wärmerückgewinnern bereitgestellt wird, wird bei den 
    ' Techdaten RG bei einem Energierückgewinnungsgrad von 0% angegeben. 

    ' Deckung Kühlleistung (Transmission)
    '   Modul: SA
    Public Sub Calculate(ByVal Volumenstrom As Double, _
                         ByVal T_Aussenluft_Kuehlen As Double, _
                         ByVal T_Raumluft_Kuehlen As Double, _
                         ByVal Kuehleistung_sensibel As Double, _
                         ByVal Kuehleistung_latent As Double, _
                         ByVal i_strInstallierteKaelteleistung As String, _
                         ByVal i_strDeckungTransmission_Kuehlen As String)
        ' Installierte Kühlleistung
        Dim InstallierteKuehlleistung As Double = Kuehleistung_sensibel + Kuehleistung_latent

        ' Deckung Transmission
        Dim DeckungTransmission_Kuehlen As Double = Kuehleistung_sensibel

        ' Ergebnis:
        Me.Add(i_strInstallierteKaelteleistung, InstallierteKuehlleistung)
        ' In this variant the whole sensible capacity counts toward transmission, with no
        ' deduction for ventilation.
        Me.Add(i_strDeckungTransmission_Kuehlen, DeckungTransmission_Kuehlen)
        Me.Add("Kuehlleistung_LeistungsDaten_Cooling", Kuehleistung_sensibel + Kuehleistung_latent)
    End Sub

    '   Modul: WhinsAndCos
    Public Sub Calculate(ByVal Volumenstrom As Double, _
                      ByVal T_Aussenluft_Kuehlen As Double, _
                      ByVal T_Raumluft_Kuehlen As Double, _
                      ByVal Aussenluftanteil As Double, _
                      ByVal Kuehleistung_sensibel As Double, _
                      ByVal Kuehleistung_latent As Double, _
                      ByVal i_strInstallierteKaelteleistung As String, _
                      ByVal i_strLueftungsKaeltebedarf_sensibel As String, _
                      ByVal i_strDeckungTransmission_Kuehlen As String)

        ' Installierte Kühlleistung [W]
        Dim InstallierteKuehlleistung As Double = Kuehleistung_sensibel + Kuehleistung_latent

        ' Lüftungskältebedarf [W]
        Dim LueftungsKaeltebedarf_sensibel As Double = Volumenstrom / 3600 * (Aussenluftanteil / 100) * _
                                            CConstants.DICHTE_LUFT * CConstants.WAERMEKAPAZITAET_LUFT * _
                                            (T_Aussenluft_Kuehlen - T_Raumluft_Kuehlen)

        ' Deckung Transmissionswärmebedarf [W]
        Dim DeckungTransmission_Kuehlen As Double = Kuehleistung_sensibel - LueftungsKaeltebedarf_sensibel

        ' Ergebnis: InstalliereHeizleistung, LueftungsKaeltebedarf_sensibel, DeckungTransmission_Kuehlen
        Me.Add(i_strInstallierteKaelteleistung, InstallierteKuehlleistung)
        ' The ventilation load converts the flow from m³/h to m³/s and scales it by the
        ' outdoor-air share given in percent; for 3600 m³/h at 50 % that factor is 0.5 m³/s,
        ' before density, heat capacity and the outdoor-minus-room difference are applied. The
        ' load is positive when outdoor air is warmer than the room, and it is then subtracted
        ' from the sensible capacity.
        Me.Add(i_strLueftungsKaeltebedarf_sensibel, LueftungsKaeltebedarf_sensibel)
        Me.Add(i_strDeckungTransmission_Kuehlen, DeckungTransmission_Kuehlen)
        Me.Add("Kuehlleistung_LeistungsDaten_Cooling", Kuehleistung_sensibel + Kuehleistung_latent)
    End Sub


    '   Modul: RoofVent
    Public Sub Calculate(ByVal Volumenstrom As Double, _
                        ByVal T_Aussenluft_Kuehlen As Double, _
                        ByVal T_Raumluft_Kuehlen As Double, _
                        ByVal WRG_Leistung_Kuehlen As Double, _
                        ByVal Kuehleistung_sensibel As Double, _
                        ByVal Kuehleistung_latent As Double, _
                        ByVal i_strInstallierteKaelteleistung As String, _
                        ByVal i_strLueftungsKaeltebedarf_sensibel As String, _
                        ByVal i_strEnergieRueckgewinnung_Kuehlen As String, _
                        ByVal i_strDeckungTransmission_Kuehlen As String)

        ' Installierte Kühlleistung [W]
        Dim InstallierteKuehlleistung As Double = Kuehleistung_sensibel + Kuehleistung_latent

        ' Unlike the share-based variant, the full volume flow enters the ventilation load, with
        ' no outdoor-air percentage.
        Dim LueftungsKaeltebedarf_sensibel As Double = Volumenstrom / 3600 * _
                                            CConstants.DICHTE_LUFT * CConstants.WAERMEKAPAZITAET_LUFT * _
                                            (T_Aussenluft_Kuehlen - T_Raumluft_Kuehlen)

        ' The recovery output is taken as supplied by the caller and stored unchanged.
        Dim EnergieRueckgewinnung_Kuehlen As Double = WRG_Leistung_Kuehlen

        ' Coverage is sensible capacity plus recovery minus ventilation load; e.g. 10000 W
        ' sensible, 2000 W recovery and a 3000 W load leave 9000 W.
        Dim DeckungTransmission_Kuehlen As Double = Kuehleistung_sensibel + _
                                                    EnergieRueckgewinnung_Kuehlen - LueftungsKaeltebedarf_sensibel

        ' Ergebnis: 
        Me.Add(i_strInstallierteKaelteleistung, InstallierteKuehlleistung)
        Me.Add(i_strLueftungsKaeltebedarf_sensibel, LueftungsKaeltebedarf_sensibel)
        Me.Add(i_strEnergieRueckgewinnung_Kuehlen, EnergieRueckgewinnung_Kuehlen)
        Me.Add(i_strDeckungTransmission_Kuehlen, DeckungTransmission_Kuehlen)
        ' Latent capacity is left out of coverage but included in this fixed-key total, which
        ' equals the installed capacity stored above.
        Me.Add("Kuehlleistung_LeistungsDaten_Cooling", Kuehleistung_sensibel + Kuehleistung_latent)
    End Sub

#End Region

End Class
