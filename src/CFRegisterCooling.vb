''' <summary>
''' Computes the outlet air state and loads of a cooling coil, writing every result into the shared
''' result store through Add and raising notes through AddHinweis. There are two kinds of Calculate
''' overload. The water-coil overloads predict supply temperature and condensate from linear
''' coefficient fits, turn them into sensible, latent and total capacity, then derive water flow and
''' pressure drop. The heat-pump overloads fit a nominal outlet state from DataAsDbl coefficients
''' and scale it by the ratio of heat-pump capacity (from CFRegisterWP) to coil capacity.
''' Coefficients come from overridable lookups whose base versions return 0, so useful numbers need
''' a subclass that overrides them.
''' </summary>
Public MustInherit Class CFRegisterCooling
	Inherits CFRegisterBase

	''' <summary>
	''' Lower bound for the computed supply temperature. Both sides are rounded to one decimal
	''' before comparing, so 11.96 (rounds to 12.0) passes, while 11.94 (rounds to 11.9) adds the
	''' HinweisZuluft_Kuehlen note carrying this value. The calculation continues either way.
	''' </summary>
	Private Const LIMIT_MIN_T_ZUL As Double = 12.0


	#Region " Constructors "

	''' <summary>
	''' Only passes the result dictionary and data source on to CFRegisterBase; this class keeps no
	''' state of its own.
	''' </summary>
	Public Sub New(ByVal i_dicResults As CDictObject, _
								 ByVal i_oData As IData)
		MyBase.New(i_dicResults, _
							 i_oData)
	End Sub

	#End Region


	#Region " Gibt den Zuluftkoeffizienten zurück, egal welcher Wert im Key übergeben wird "

	''' <summary>
	''' Base lookup for the supply-temperature coefficients kT, kF, kV, kS and k used by the
	''' PWT-based water-coil overload. It ignores the key and returns 0, so without an override
	''' T_Zuluft_Kuehlen_Nom reduces to kM_MediumK * yFK.
	''' </summary>
	Protected Overridable Function GetValueZuluftTemperatur(ByVal i_strKey As String) As Double
		Return 0
	End Function

	#End Region


	#Region " Gibt den Kondensatmengen-Koeffizienten zurück, egal welcher Wert im Key übergeben wird "

	''' <summary>
	''' Key-only condensate lookup used by the PWT-based overload for kTKm to kKm and
	''' MaxKondensatMenge. Returning 0 makes Kondensatmenge_Nom equal kMkK_Medium * yFK clipped at
	''' zero, and a MaxKondensatMenge of 0 raises the condensate note for any amount that rounds
	''' above 0.0.
	''' </summary>
	Protected Overridable Function GetValueKondensatMenge(ByVal i_strKey As String) As Double
		Return 0
	End Function

	#End Region


	#Region " Gibt den Druckverlust des Kühlers zurück, egal welcher Wert im Key übergeben wird "

	''' <summary>
	''' Base lookup for the pressure-drop coefficient, read under key kP by the PWT-based overload;
	''' a result of 0 gives zero pressure drop.
	''' </summary>
	Protected Overridable Function GetValueDruckverlustWasser(ByVal i_strKey As String) As Double
		Return 0
	End Function

	#End Region


	#Region " Gibt die Leistung des Usrpungsregisters zurück "

	''' <summary>
	''' V_Nenn-dependent lookup used by the outside-air overload for kTK, kFK, kVK, kSK, kK and the
	''' pressure-drop coefficient kPK; the base version returns 0.
	''' </summary>
	Protected Overridable Function GetValueKuehlen(ByVal i_strKey As String, ByVal i_dblVNenn As Double) As Double
		Return 0
	End Function

	#End Region


	#Region " Gibt die Kondensatmengen des Ursprungregisters zurück "

	''' <summary>
	''' V_Nenn-dependent condensate lookup, used only by the outside-air overload. It is a separate
	''' overridable member from the key-only version, so overriding one leaves the other at 0.
	''' </summary>
	Protected Overridable Function GetValueKondensatMenge(ByVal i_strKey As String, ByVal i_dblVNenn As Double) As Double
		Return 0
	End Function

	#End Region


	#Region " Berechnung der Zuluft über Aussenluftanteil: 2018 "

	''' <summary>
	''' Overload without outside air. It forwards Aussenluftanteil, T_Aussenluft_Kuehlen and
	''' Rh_Aussenluft_Kuehlen as 0, so both mixing branches are skipped, the coil inlet equals the
	''' extract air, and the outside-air intermediates are stored as NaN.
	''' </summary>
	Public Sub Calculate(ByVal V_Nenn As Double _
											, ByVal T_Vorlauf_Kuehlen As Double _
											, ByVal T_Ruecklauf_Kuehlen As Double _
											, ByVal Medium_Kuehlen As CCommon.EMedium _
											, ByVal T_Raumluft_Kuehlen As Double _
											, ByVal Rh_Raumluft_Kuehlen As Double _
											, ByVal T_Abluft_Kuehlen As Double _
											, ByVal Volumenstrom As Double _
											, ByVal Luftvolumenfaktor As Double _
											, ByVal i_strT_Zuluft_Kuehlen As String _
											, ByVal i_strRh_Zuluft_Kuehlen_Nom As String _
											, ByVal i_strKuehlleistung As String _
											, ByVal i_strKuehlleistung_sensibel As String _
											, ByVal i_strKuehlleistung_latent As String _
											, ByVal i_strKondensatmenge As String _
											, ByVal i_strWassermenge_Kuehlen As String _
											, ByVal i_strDruckverlust_Kuehlen As String)
		Me.Calculate(V_Nenn _
								 , T_Vorlauf_Kuehlen _
								 , T_Ruecklauf_Kuehlen _
								 , Medium_Kuehlen _
								 , T_Raumluft_Kuehlen _
								 , Rh_Raumluft_Kuehlen _
								 , T_Abluft_Kuehlen _
								 , 0 _
								 , 0 _
								 , 0 _
								 , Volumenstrom _
								 , Luftvolumenfaktor _
								 , i_strT_Zuluft_Kuehlen _
								 , i_strRh_Zuluft_Kuehlen_Nom _
								 , i_strKuehlleistung _
								 , i_strKuehlleistung_sensibel _
								 , i_strKuehlleistung_latent _
								 , i_strKondensatmenge _
								 , i_strWassermenge_Kuehlen _
								 , i_strDruckverlust_Kuehlen)
	End Sub

	''' <summary>
	''' Water-coil calculation with optional outside-air mixing. It builds the coil inlet state from
	''' extract and outside air, predicts nominal supply temperature and condensate from linear fits
	''' at V_Nenn, and turns these into nominal sensible and latent loads. It scales the loads by
	''' Luftvolumenfaktor^0.65, then derives the actual supply temperature for Volumenstrom, the
	''' water flow and the pressure drop.
	''' </summary>
	Public Sub Calculate(ByVal V_Nenn As Double _
											, ByVal T_Vorlauf_Kuehlen As Double _
											, ByVal T_Ruecklauf_Kuehlen As Double _
											, ByVal Medium_Kuehlen As CCommon.EMedium _
											, ByVal T_Raumluft_Kuehlen As Double _
											, ByVal Rh_Raumluft_Kuehlen As Double _
											, ByVal T_Abluft_Kuehlen As Double _
											, ByVal Aussenluftanteil As Double _
											, ByVal T_Aussenluft_Kuehlen As Double _
											, ByVal Rh_Aussenluft_Kuehlen As Double _
											, ByVal Volumenstrom As Double _
											, ByVal Luftvolumenfaktor As Double _
											, ByVal i_strT_Zuluft_Kuehlen As String _
											, ByVal i_strRh_Zuluft_Kuehlen_Nom As String _
											, ByVal i_strKuehlleistung As String _
											, ByVal i_strKuehlleistung_sensibel As String _
											, ByVal i_strKuehlleistung_latent As String _
											, ByVal i_strKondensatmenge As String _
											, ByVal i_strWassermenge_Kuehlen As String _
											, ByVal i_strDruckverlust_Kuehlen As String)

		' Exponent applied to Luftvolumenfaktor. A factor of 0.8 gives 0.8^0.65 ≈ 0.865, so every
		' corrected capacity drops by about 13.5 %; a factor of 1 leaves them unchanged.
		Dim yH_Register_Kuehlen As Double = 0.65
		' Fit coefficients for the nominal supply temperature, looked up per key for the given
		' V_Nenn. kM_MediumK is a fixed glycol constant rather than a lookup.
		Dim kTK As Double = Me.GetValueKuehlen("kTK", V_Nenn)
		Dim kFK As Double = Me.GetValueKuehlen("kFK", V_Nenn)
		Dim kVK As Double = Me.GetValueKuehlen("kVK", V_Nenn)
		Dim kSK As Double = Me.GetValueKuehlen("kSK", V_Nenn)
		Dim kM_MediumK As Double = CConstants.KMK_ETHYLENGLYKOL
		Dim kK As Double = Me.GetValueKuehlen("kK", V_Nenn)
		Dim yFK As Double

		' Maps the coolant to a glycol fraction yFK that feeds both linear fits and the coolant
		' heat capacity. For example, EthyleneGlycol30 gives 0.3, while Water and any unlisted
		' value give 0.
		Select Case Medium_Kuehlen
			Case CCommon.EMedium.Water
				yFK = 0
			Case CCommon.EMedium.EthyleneGlycol20
				yFK = 0.2
			Case CCommon.EMedium.EthyleneGlycol30
				yFK = 0.3
			Case CCommon.EMedium.EthyleneGlycol40
				yFK = 0.4
			Case Else
				yFK = 0
		End Select

		Dim T_In_Register_Kuehlen As Double
		Dim phi_Aussenluft_Kuehlen As Double = Double.NaN
		Dim ps_Aussenluft_Kuehlen As Double = Double.NaN
		Dim x_Aussenluft_Kuehlen As Double = Double.NaN
		' Fixed total pressure in Pa, used in every conversion between relative humidity and
		' humidity ratio below.
		Dim p_Register_Kuehlen As Double = 101000
		' Aussenluftanteil is a percentage and mixing is linear in it: a share of 30 with extract
		' air at 26 and outside air at 32 gives 26*0.7 + 32*0.3 = 27.8. The outside-air humidity
		' ratio uses the Magnus-type saturation pressure and x = 0.622*pv/(p - pv). With a share
		' of 0 or less, phi, ps and x of the outside air stay NaN.
		If Aussenluftanteil > 0 Then
			T_In_Register_Kuehlen = T_Abluft_Kuehlen * (1 - Aussenluftanteil / 100) + T_Aussenluft_Kuehlen * (Aussenluftanteil / 100)
			phi_Aussenluft_Kuehlen = Rh_Aussenluft_Kuehlen
			ps_Aussenluft_Kuehlen = 610.78 * Math.Exp(T_Aussenluft_Kuehlen / (T_Aussenluft_Kuehlen + 238.3) * 17.2964)
			x_Aussenluft_Kuehlen = 0.622 * (phi_Aussenluft_Kuehlen / 100 * ps_Aussenluft_Kuehlen) / (p_Register_Kuehlen - phi_Aussenluft_Kuehlen / 100 * ps_Aussenluft_Kuehlen)
		Else
			T_In_Register_Kuehlen = T_Abluft_Kuehlen
		End If

		' Extract air is assigned the room air's humidity ratio; only its temperature comes from
		' T_Abluft_Kuehlen.
		Dim phi_Raumluft_Kuehlen As Double = Rh_Raumluft_Kuehlen
		Dim ps_Raumluft_Kuehlen As Double = 610.78 * Math.Exp(T_Raumluft_Kuehlen / (T_Raumluft_Kuehlen + 238.3) * 17.2964)
		Dim x_Raumluft_Kuehlen As Double = 0.622 * (phi_Raumluft_Kuehlen / 100 * ps_Raumluft_Kuehlen) / (p_Register_Kuehlen - phi_Raumluft_Kuehlen / 100 * ps_Raumluft_Kuehlen)
		Dim x_Abluft_Kuehlen As Double = x_Raumluft_Kuehlen
		Dim x_In_Register_Kuehlen As Double
		' Humidity ratio is mixed with the same percentage weights as temperature, so the mixed
		' inlet state stays consistent.
		If Aussenluftanteil > 0 Then
			x_In_Register_Kuehlen = x_Abluft_Kuehlen * (1 - Aussenluftanteil / 100) + x_Aussenluft_Kuehlen * (Aussenluftanteil / 100)
		Else
			x_In_Register_Kuehlen = x_Abluft_Kuehlen
		End If

		Dim ps_Register As Double = 610.78 * Math.Exp(T_In_Register_Kuehlen / (T_In_Register_Kuehlen + 238.3) * 17.2964)
		Dim x_Register As Double = x_In_Register_Kuehlen
		' Relative humidity of the inlet is recovered by inverting x = 0.622*pv/(p - pv) at the
		' mixed temperature. It is not clipped, so a supersaturated mix yields more than 100.
		Dim Rh_In_Register_Kuehlen As Double = p_Register_Kuehlen / ps_Register * (x_Register / (0.622 + x_Register)) * 100

		' Linear fit for the nominal supply temperature at V_Nenn. The kSK term uses the water
		' temperature spread, Ruecklauf minus Vorlauf.
		Dim T_Zuluft_Kuehlen_Nom As Double = kTK * T_In_Register_Kuehlen _
																				 + kFK * Rh_In_Register_Kuehlen _
																				 + kVK * T_Vorlauf_Kuehlen _
																				 + kSK * (T_Ruecklauf_Kuehlen - T_Vorlauf_Kuehlen) _
																				 + kM_MediumK * yFK _
																				 + kK

		Dim kTKm As Double = Me.GetValueKondensatMenge("kTKm", V_Nenn)
		Dim kFKm As Double = Me.GetValueKondensatMenge("kFKm", V_Nenn)
		Dim kVKm As Double = Me.GetValueKondensatMenge("kVKm", V_Nenn)
		Dim kSKm As Double = Me.GetValueKondensatMenge("kSKm", V_Nenn)
		Dim kMkK_Medium As Double = CConstants.KMKK_ETHYLENGLYKOL
		Dim kKm As Double = Me.GetValueKondensatMenge("kKm", V_Nenn)
		' Condensate ceiling, used only for the note near the end; it never clips a value.
		Dim MaxKondensatMenge As Double = Me.GetValueKondensatMenge("MaxKondensatMenge", V_Nenn)

		Dim Kondensatmenge_Nom As Double = kTKm * T_In_Register_Kuehlen _
																			 + kFKm * Rh_In_Register_Kuehlen _
																			 + kVKm * T_Vorlauf_Kuehlen _
																			 + kSKm * (T_Ruecklauf_Kuehlen - T_Vorlauf_Kuehlen) _
																			 + kMkK_Medium * yFK _
																			 + kKm
		' Negative fitted condensate is clipped to 0, so the coil never adds moisture; dx and the
		' nominal latent load then become 0.
		If Kondensatmenge_Nom < 0 Then Kondensatmenge_Nom = 0

		' Condensate per hour divided by the nominal air mass per hour gives the drop in humidity
		' ratio across the coil. A V_Nenn of 0 yields Infinity or NaN, as Double division does,
		' rather than an exception.
		Dim dx_Register_Kuehlen As Double = Kondensatmenge_Nom / (V_Nenn * CConstants.DICHTE_LUFT)
		Dim ps_Zuluft As Double = 610.78 * Math.Exp(T_Zuluft_Kuehlen_Nom / (T_Zuluft_Kuehlen_Nom + 238.3) * 17.2964)
		Dim x_Zuluft As Double = x_In_Register_Kuehlen - dx_Register_Kuehlen
		' Supply relative humidity uses the nominal supply temperature and the dried humidity
		' ratio, with the same inversion as for the inlet.
		Dim Rh_Zuluft_Kuehlen_Nom As Double = p_Register_Kuehlen / ps_Zuluft * (x_Zuluft / (0.622 + x_Zuluft)) * 100

		Dim dh_Register_Kuehlen As Double = 2450
		' Both nominal loads use the nominal air flow V_Nenn/3600: the latent load from dx times
		' 2450, the sensible load from the inlet-to-supply temperature drop.
		Dim Kuehlleistung_latent_nom As Double = V_Nenn / 3600 * CConstants.DICHTE_LUFT * dx_Register_Kuehlen * dh_Register_Kuehlen
		Dim Kuehlleistung_sensibel_Nom As Double = V_Nenn / 3600 * CConstants.DICHTE_LUFT * CConstants.WAERMEKAPAZITAET_LUFT * (T_In_Register_Kuehlen - T_Zuluft_Kuehlen_Nom)
		Dim Kuehlleistung_Nom As Double = Kuehlleistung_sensibel_Nom + Kuehlleistung_latent_nom
		' Total and sensible loads are scaled by the same factor and latent is taken as their
		' difference, so the three corrected values always add up exactly.
		Dim Kuehlleistung_Nom_gekorrigert As Double = Kuehlleistung_Nom * Luftvolumenfaktor ^ yH_Register_Kuehlen
		Dim Kuehlleistung_sensibel_Nom_gekorrigert As Double = Kuehlleistung_sensibel_Nom * Luftvolumenfaktor ^ yH_Register_Kuehlen
		Dim Kuehlleistung_latent_nom_gekorrigert As Double = Kuehlleistung_Nom_gekorrigert - Kuehlleistung_sensibel_Nom_gekorrigert

		' The actual temperature drop uses the corrected sensible load with the actual
		' Volumenstrom rather than V_Nenn; a Volumenstrom of 0 makes the drop infinite.
		Dim dT_Register_Kuehlen As Double = Kuehlleistung_sensibel_Nom_gekorrigert / (Volumenstrom / 3600 * CConstants.DICHTE_LUFT * CConstants.WAERMEKAPAZITAET_LUFT)
		Dim T_Zuluft_Kuehlen As Double = T_In_Register_Kuehlen - dT_Register_Kuehlen


		' Only records a note; the computed supply temperature is kept even when it is below the
		' limit.
		If Math.Round(T_Zuluft_Kuehlen, 1) < Math.Round(Milazo.RenteRa.CFRegisterCooling.LIMIT_MIN_T_ZUL, 1) Then
			Me.AddHinweis("HinweisZuluft_Kuehlen", CFormatHelper.Format(CFRegisterCooling.LIMIT_MIN_T_ZUL, CFormatHelper.EStdFormat.Strom))
		End If
		' Actual condensate per hour is back-calculated from the corrected latent load, clipped at
		' 0, and then compared after rounding against MaxKondensatMenge.
		Dim Kondensatmenge As Double = Kuehlleistung_latent_nom_gekorrigert / dh_Register_Kuehlen * 3600
		If Kondensatmenge < 0 Then Kondensatmenge = 0
		If Math.Round(Kondensatmenge, 1) > Math.Round(MaxKondensatMenge, 1) Then
			Me.AddHinweis("HinweisKondensatMengeKuehlen", CFormatHelper.Format(MaxKondensatMenge, CFormatHelper.EStdFormat.Strom))
		End If

		Dim kF_Ethylen_Register_Kuehlen As Double = CConstants.KFK_ETHYLENGLYKOL
		' Coolant heat capacity falls linearly with the glycol fraction; a yFK of 0 uses the plain
		' water value.
		Dim Waermekapazitaet_Register_Kuehlen As Double = CConstants.WAERMEKAPAZITAET_WASSER * (1 - kF_Ethylen_Register_Kuehlen * yFK)
		' Water flow per hour is the corrected total load over heat capacity times temperature
		' spread. Equal Vorlauf and Ruecklauf temperatures make the divisor 0 and the result
		' Infinity or NaN.
		Dim Wassermenge_Kuehlen As Double = Kuehlleistung_Nom_gekorrigert / (Waermekapazitaet_Register_Kuehlen * (T_Ruecklauf_Kuehlen - T_Vorlauf_Kuehlen)) * 3600

		' In this overload, kPK comes from the V_Nenn-dependent cooling lookup and not from
		' GetValueDruckverlustWasser.
		Dim kPK As Double = Me.GetValueKuehlen("kPK", V_Nenn)
		' Pressure drop is quadratic in water flow: doubling Wassermenge_Kuehlen quadruples
		' Druckverlust_Kuehlen.
		Dim Druckverlust_Kuehlen As Double = kPK * Wassermenge_Kuehlen * Wassermenge_Kuehlen

		' Main results go under caller-chosen keys. The intermediates after them use fixed names,
		' several of which the PWT-based overload also writes.
		Me.Add(i_strT_Zuluft_Kuehlen, T_Zuluft_Kuehlen)
		Me.Add(i_strRh_Zuluft_Kuehlen_Nom, Rh_Zuluft_Kuehlen_Nom)
		Me.Add(i_strKuehlleistung, Kuehlleistung_Nom_gekorrigert)
		Me.Add(i_strKuehlleistung_sensibel, Kuehlleistung_sensibel_Nom_gekorrigert)
		Me.Add(i_strKuehlleistung_latent, Kuehlleistung_latent_nom_gekorrigert)
		Me.Add(i_strKondensatmenge, Kondensatmenge)
		Me.Add(i_strWassermenge_Kuehlen, Wassermenge_Kuehlen)
		Me.Add(i_strDruckverlust_Kuehlen, Druckverlust_Kuehlen)

		' These fixed-name intermediates include the NaN outside-air values when no outside air is
		' mixed.
		Me.Add("yH_Register_Kuehlen", yH_Register_Kuehlen)
		Me.Add("kTK", kTK)
		Me.Add("kFK", kFK)
		Me.Add("kVK", kVK)
		Me.Add("kSK", kSK)
		Me.Add("kM_MediumK", kM_MediumK)
		Me.Add("kK", kK)
		Me.Add("yFK", yFK)
		Me.Add("T_In_Register_Kuehlen", T_In_Register_Kuehlen)
		Me.Add("phi_Aussenluft_Kuehlen", phi_Aussenluft_Kuehlen)
		Me.Add("ps_Aussenluft_Kuehlen", ps_Aussenluft_Kuehlen)
		Me.Add("x_Aussenluft_Kuehlen", x_Aussenluft_Kuehlen)
		Me.Add("p_Register_Kuehlen", p_Register_Kuehlen)
		Me.Add("phi_Raumluft_Kuehlen", phi_Raumluft_Kuehlen)
		Me.Add("ps_Raumluft_Kuehlen", ps_Raumluft_Kuehlen)
		Me.Add("x_Raumluft_Kuehlen", x_Raumluft_Kuehlen)
		Me.Add("x_Abluft_Kuehlen", x_Abluft_Kuehlen)
		Me.Add("x_In_Register_Kuehlen", x_In_Register_Kuehlen)
		Me.Add("ps_Register", ps_Register)
		Me.Add("x_Register", x_Register)
		Me.Add("Rh_In_Register_Kuehlen", Rh_In_Register_Kuehlen)
		Me.Add("T_Zuluft_Kuehlen_Nom", T_Zuluft_Kuehlen_Nom)
		Me.Add("kTKm", kTKm)
		Me.Add("kFKm", kFKm)
		Me.Add("kVKm", kVKm)
		Me.Add("kSKm", kSKm)
		Me.Add("kMkK_Medium", kMkK_Medium)
		Me.Add("kKm", kKm)
		Me.Add("MaxKondensatMenge", MaxKondensatMenge)
		Me.Add("Kondensatmenge_Nom", Kondensatmenge_Nom)
		Me.Add("dx_Register_Kuehlen", dx_Register_Kuehlen)
		Me.Add("ps_Zuluft", ps_Zuluft)
		Me.Add("x_Zuluft", x_Zuluft)
		Me.Add("dh_Register_Kuehlen", dh_Register_Kuehlen)
		Me.Add("Kuehlleistung_latent_nom", Kuehlleistung_latent_nom)
		Me.Add("Kuehlleistung_sensibel_Nom", Kuehlleistung_sensibel_Nom)
		Me.Add("Kuehlleistung_Nom", Kuehlleistung_Nom)
		Me.Add("dT_Register_Kuehlen", dT_Register_Kuehlen)
		Me.Add("kF_Ethylen_Register_Kuehlen", kF_Ethylen_Register_Kuehlen)
		Me.Add("Waermekapazitaet_Register_Kuehlen", Waermekapazitaet_Register_Kuehlen)
		Me.Add("kPK", kPK)

	End Sub

	#End Region


	#Region " Berechnung der Zuluft über Aussenluftanteil berechnung WP: wird nicht benutzt außerhalb der Dll für Wahlkomponenten: 2016 "

	''' <summary>
	''' Heat-pump cooling with extract air at the coil. It fits a nominal coil outlet state from
	''' DataAsDbl coefficients and gets the coil's nominal load from the enthalpy drop. It reads the
	''' heat pump's capacity and electrical power from CFRegisterWP at the outside-air and wet-bulb
	''' temperatures, then scales the temperature and humidity drops by the capacity ratio, capped
	''' at 1.
	''' </summary>
	Public Sub Calculate(ByVal V_Nenn As Double _
											, ByVal T_Raumluft_Kuehlen As Double _
											, ByVal Rh_Raumluft_Kuehlen As Double _
											, ByVal T_Abluft_Kuehlen As Double _
											, ByVal T_Aussenluft_Kuehlen As Double _
											, ByVal i_strT_Zuluft_Kuehlen As String _
											, ByVal i_strRh_Zuluft_Kuehlen As String _
											, ByVal i_strKuehlleistung As String _
											, ByVal i_strKuehlleistung_sensibel As String _
											, ByVal i_strKuehlleistung_latent As String _
											, ByVal i_strKondensatmenge As String _
											, ByVal i_strElektrischeLeistungKuehlen_WP As String _
											, ByVal i_strEER As String)

		' Fixed total pressure in Pa for the humidity conversions in this overload.
		Dim p_Kuehlen As Double = 101000

		Dim m As Double = V_Nenn
		' The coil inlet is the extract air temperature with the room air's humidity ratio; this
		' overload does no outside-air mixing.
		Dim T_In_Register_Kuehlen As Double = T_Abluft_Kuehlen
		Dim phi_Raumluft_Kuehlen As Double = Rh_Raumluft_Kuehlen
		Dim ps_Raumluft_Kuehlen As Double = 610.78 * Math.Exp(T_Raumluft_Kuehlen / (T_Raumluft_Kuehlen + 238.3) * 17.2964)
		Dim x_Raumluft_Kuehlen As Double = 0.622 * (phi_Raumluft_Kuehlen / 100 * ps_Raumluft_Kuehlen) / (p_Kuehlen - phi_Raumluft_Kuehlen / 100 * ps_Raumluft_Kuehlen)
		Dim x_Abluft_Kuehlen As Double = x_Raumluft_Kuehlen
		Dim x_In_Register_Kuehlen As Double = x_Abluft_Kuehlen
		'beim Berechnen des gekühlten Wärmeübertragers wird vorausgesetzt, dass die abgeluft bei T_FK an die Kühlschlange strömt
		'für die Berechnung der Wärmepumpe strömt die Aussenluft mit T_Aussenluft an die Kühlschlange
		Dim ps_Kuehlen As Double = 610.78 * Math.Exp(T_In_Register_Kuehlen / (T_In_Register_Kuehlen + 238.3) * 17.2964)
		Dim x_Kuehlen As Double = x_In_Register_Kuehlen
		Dim Rh_In_Register_Kuehlen As Double = p_Kuehlen / ps_Kuehlen * (x_Kuehlen / (0.622 + x_Kuehlen)) * 100
		' Wet-bulb input for the heat-pump curves, computed from inlet relative humidity and
		' temperature, in that argument order.
		Dim T_FK_In_Register_Kuehlen As Double = CFFeuchtkugeltemperatur.Calculate(Rh_In_Register_Kuehlen, T_In_Register_Kuehlen)


		' The heat-pump inlet takes the same temperature and humidity ratio as the coil inlet.
		Dim T_In_Register_WP As Double = T_Abluft_Kuehlen
		Dim x_In_Register_WP As Double = x_In_Register_Kuehlen

		Dim kT_Kuehlen As Double = Me.DataAsDbl("kT")
		Dim AT_Kuehlen As Double = Me.DataAsDbl("AT")
		Dim BT_Kuehlen As Double = Me.DataAsDbl("BT")
		' Linear fit for the nominal outlet temperature from inlet relative humidity and
		' temperature, with coefficients read from the data source.
		Dim T_Zuluft_Kuehlen_nom As Double = kT_Kuehlen + AT_Kuehlen * Rh_In_Register_Kuehlen + BT_Kuehlen * T_In_Register_Kuehlen

		Dim kx_Kuehlen As Double = Me.DataAsDbl("kx")
		Dim Ax_Kuehlen As Double = Me.DataAsDbl("Ax")
		Dim Bx_Kuehlen As Double = Me.DataAsDbl("Bx")
		Dim dh_Kuehlen As Double = 2450
		' The humidity fit is divided by 1000, so its coefficients give g/kg while x stays in
		' kg/kg like the other humidity ratios.
		Dim x_Zuluft_Kuehlen_nom As Double = (kx_Kuehlen + Ax_Kuehlen * Rh_In_Register_Kuehlen + Bx_Kuehlen * T_In_Register_Kuehlen) / 1000

		Dim ps_Zuluft_Kuehlen_nom As Double = 610.78 * Math.Exp(T_Zuluft_Kuehlen_nom / (T_Zuluft_Kuehlen_nom + 238.3) * 17.2964)
		Dim phi_Kuehlen As Double = 100
		' Saturated humidity ratio (phi 100) at the nominal outlet temperature, used as an upper
		' bound for the fitted outlet humidity.
		Dim x_Zuluft_Kuehlen_nom_gesaettigt As Double = 0.622 * (phi_Kuehlen / 100 * ps_Zuluft_Kuehlen_nom) / (p_Kuehlen - phi_Kuehlen / 100 * ps_Zuluft_Kuehlen_nom)

		' Caps the outlet humidity ratio first at the inlet value, so there is no humidification,
		' then at saturation. For example, a fit of 11 g/kg with an inlet of 10 g/kg becomes 10
		' g/kg, which means no condensate.
		If x_Zuluft_Kuehlen_nom >= x_In_Register_Kuehlen Then x_Zuluft_Kuehlen_nom = x_In_Register_Kuehlen
		If x_Zuluft_Kuehlen_nom > x_Zuluft_Kuehlen_nom_gesaettigt Then x_Zuluft_Kuehlen_nom = x_Zuluft_Kuehlen_nom_gesaettigt
		' Moist-air enthalpy from h = 1.01*T + x*(2501 + 1.84*T), computed for both the outlet and
		' the inlet.
		Dim H_Zuluft_Kuehlen_nom As Double = 1.01 * T_Zuluft_Kuehlen_nom + x_Zuluft_Kuehlen_nom * (2501 + 1.84 * T_Zuluft_Kuehlen_nom)
		Dim H_In_RegisterKuehlen As Double = 1.01 * T_In_Register_Kuehlen + x_In_Register_Kuehlen * (2501 + 1.84 * T_In_Register_Kuehlen)

		Dim deltah As Double = H_In_RegisterKuehlen - H_Zuluft_Kuehlen_nom
		' Nominal coil load: 1.2 times the per-second volume flow times the enthalpy drop.
		Dim Kuehlleistung_Register_nom As Double = 1.2 * (m / 3600) * deltah

		' The heat-pump model shares this instance's result dictionary and data. Its capacity and,
		' later, its electrical power are multiplied by the Anzahl_WP data value.
		Dim kWPWT As New CFRegisterWP(Me.m_dicResults, Me.m_oData)
		Dim KuehlLeistung_WP_nom As Double = kWPWT.Kuehlleistung(T_Aussenluft_Kuehlen, T_FK_In_Register_Kuehlen) * Me.DataAsDbl("Anzahl_WP")

		' Part-load ratio of heat-pump capacity to coil load; for example, 8 kW against 10 kW
		' gives 0.8 and scales both drops to 80 %. Values above 1 are capped, and a zero coil load
		' gives Infinity and so becomes 1. Negative values are not bounded.
		Dim k_Kuehlen As Double = KuehlLeistung_WP_nom / Kuehlleistung_Register_nom
		If k_Kuehlen > 1 Then k_Kuehlen = 1

		Dim dT_Register_WP As Double = k_Kuehlen * (T_In_Register_Kuehlen - T_Zuluft_Kuehlen_nom)
		Dim T_Zuluft_Kuehlen As Double = T_In_Register_WP - dT_Register_WP

		' The humidity drop is scaled by the same ratio as the temperature drop, so the outlet
		' moves proportionally toward the nominal state.
		Dim dx_Register_WP As Double = k_Kuehlen * (x_In_Register_Kuehlen - x_Zuluft_Kuehlen_nom)
		Dim x_Zuluft_Kuehlen As Double = x_In_Register_Kuehlen - dx_Register_WP

		Dim ps_Zuluft_Kuehlen As Double = 610.78 * Math.Exp(T_Zuluft_Kuehlen / (T_Zuluft_Kuehlen + 238.3) * 17.2964)
		Dim phi_Zuluft_Kuehlen As Double = p_Kuehlen / ps_Zuluft_Kuehlen * (x_Zuluft_Kuehlen / (0.622 + x_Zuluft_Kuehlen)) * 100

		'Entfeuchtungsenergie
		Dim Kondensatmenge As Double = 1.2 * (m / 3600) * dx_Register_WP * 3600
		' The condensate above equals 1.2*m*dx per hour; the latent load converts it back with
		' 2450 per kg over 3600 s.
		Dim Kuehlleistung_latent As Double = Kondensatmenge * 2450 / 3600
		' Sensible load uses 1.01 per kelvin on the same 1.2-scaled air flow as the nominal coil
		' load.
		Dim Kuehlleistung_sensibel As Double = 1.2 * (m / 3600) * 1.01 * (T_In_Register_WP - T_Zuluft_Kuehlen)
		Dim Kuehlleistung As Double = Kuehlleistung_sensibel + Kuehlleistung_latent
		Dim KuehlLeistung_WP As Double = Kuehlleistung

		' Electrical power scales with delivered versus nominal capacity. So EER =
		' KuehlLeistung_WP / (kEl * Pel_nom) reduces to KuehlLeistung_WP_nom / Pel_nom whenever
		' the load is non-zero. For example, 8 kW nominal and 2 kW electric with 6 kW actual give
		' kEl 0.75, 1.5 kW and EER 4; a zero load gives 0/0, i.e. NaN.
		Dim kEl_kuehlen As Double = Kuehlleistung / KuehlLeistung_WP_nom
		Dim Elektrische_Leistung_Kuehlen_WP_nom As Double = kWPWT.LeistungsaufnahmeKuehlen(T_Aussenluft_Kuehlen, T_FK_In_Register_Kuehlen) * Me.DataAsDbl("Anzahl_WP")
		Dim Elektrische_Leistung_Kuehlen_WP As Double = kEl_kuehlen * Elektrische_Leistung_Kuehlen_WP_nom
		Dim EER As Double = KuehlLeistung_WP / Elektrische_Leistung_Kuehlen_WP

		' Main results go under caller-chosen keys, followed by the intermediates under fixed
		' names.
		Me.Add(i_strT_Zuluft_Kuehlen, T_Zuluft_Kuehlen)
		Me.Add(i_strRh_Zuluft_Kuehlen, phi_Zuluft_Kuehlen)
		Me.Add(i_strKuehlleistung, Kuehlleistung)
		Me.Add(i_strKuehlleistung_sensibel, Kuehlleistung_sensibel)
		Me.Add(i_strKuehlleistung_latent, Kuehlleistung_latent)
		Me.Add(i_strKondensatmenge, Kondensatmenge)
		Me.Add(i_strElektrischeLeistungKuehlen_WP, Elektrische_Leistung_Kuehlen_WP)
		Me.Add(i_strEER, EER)
		Me.Add("p_Kuehlen", p_Kuehlen)
		Me.Add("T_In_Register_Kuehlen", T_In_Register_Kuehlen)
		Me.Add("phi_Raumluft_Kuehlen", phi_Raumluft_Kuehlen)
		Me.Add("ps_Raumluft_Kuehlen", ps_Raumluft_Kuehlen)
		Me.Add("x_Raumluft_Kuehlen", x_Raumluft_Kuehlen)
		Me.Add("x_Abluft_Kuehlen", x_Abluft_Kuehlen)
		Me.Add("x_In_Register_Kuehlen", x_In_Register_Kuehlen)
		Me.Add("ps_Kuehlen", ps_Kuehlen)
		Me.Add("x_Kuehlen", x_Kuehlen)
		Me.Add("Rh_In_Register_Kuehlen", Rh_In_Register_Kuehlen)
		Me.Add("T_FK_In_Register_Kuehlen", T_FK_In_Register_Kuehlen)
		Me.Add("T_In_Register_WP", T_In_Register_WP)
		Me.Add("x_In_Register_WP", x_In_Register_WP)
		Me.Add("kT_Kuehlen", kT_Kuehlen)
		Me.Add("AT_Kuehlen", AT_Kuehlen)
		Me.Add("BT_Kuehlen", BT_Kuehlen)
		Me.Add("T_Zuluft_Kuehlen_nom", T_Zuluft_Kuehlen_nom)
		Me.Add("kx_Kuehlen", kx_Kuehlen)
		Me.Add("Ax_Kuehlen", Ax_Kuehlen)
		Me.Add("Bx_Kuehlen", Bx_Kuehlen)
		Me.Add("dh_Kuehlen", dh_Kuehlen)
		Me.Add("x_Zuluft_Kuehlen_nom", x_Zuluft_Kuehlen_nom)
		Me.Add("ps_Zuluft_Kuehlen_nom", ps_Zuluft_Kuehlen_nom)
		Me.Add("phi_Kuehlen", phi_Kuehlen)
		Me.Add("x_Zuluft_Kuehlen_nom_gesaettigt", x_Zuluft_Kuehlen_nom_gesaettigt)
		Me.Add("H_Zuluft_Kuehlen_nom", H_Zuluft_Kuehlen_nom)
		Me.Add("H_In_RegisterKuehlen", H_In_RegisterKuehlen)
		Me.Add("deltah", deltah)
		Me.Add("Kuehlleistung_Register_nom", Kuehlleistung_Register_nom)
		Me.Add("kEl_kuehlen", kEl_kuehlen)
		Me.Add("Elektrische_Leistung_Kuehlen_WP_nom", Elektrische_Leistung_Kuehlen_WP_nom)
		Me.Add("KuehlLeistung_WP_nom", KuehlLeistung_WP_nom)
		Me.Add("KuehlLeistung_WP", KuehlLeistung_WP)
		Me.Add("k_Kuehlen", k_Kuehlen)
		Me.Add("dT_Register_WP", dT_Register_WP)
		Me.Add("dx_Register_WP", dx_Register_WP)
		Me.Add("x_Zuluft_Kuehlen", x_Zuluft_Kuehlen)

	End Sub

	#End Region


	#Region " Berechnung der Zuluft über T_Zuluft_PWT (Abhängig von Vorlauftemperatur "

	''' <summary>
	''' Water-coil calculation whose inlet is the given PWT outlet state (temperature, humidity
	''' ratio and relative humidity) rather than a mix. It uses the key-only lookups and stores the
	''' temperature-fit coefficients under the kTK, kFK, kVK, kSK and kK names that the outside-air
	''' overload also uses.
	''' </summary>
	Public Sub Calculate(ByVal V_Nenn As Double _
											, ByVal T_ZuluftPWT_Kuehlen As Double _
											, ByVal x_ZuluftPWT_Kuehlen As Double _
											, ByVal Rh_ZuluftPWT_Kuehlen As Double _
											, ByVal T_Vorlauf_Kuehlen As Double _
											, ByVal T_Ruecklauf_Kuehlen As Double _
											, ByVal T_Raumluft_Kuehlen As Double _
											, ByVal Medium_Kuehlen As CCommon.EMedium _
											, ByVal Volumenstrom As Double _
											, ByVal Luftvolumenfaktor As Double _
											, ByVal i_strT_Zuluft_Kuehlen As String _
											, ByVal i_strRh_Zuluft_Kuehlen_Nom As String _
											, ByVal i_strKuehlleistung As String _
											, ByVal i_strKuehlleistung_sensibel As String _
											, ByVal i_strKuehlleistung_latent As String _
											, ByVal i_strKondensatmenge As String _
											, ByVal i_strWassermenge_Kuehlen As String _
											, ByVal i_strDruckverlust_Kuehlen As String)

		Dim yH_Register_Kuehlen As Double = 0.65

		' Key-only lookups: these coefficients do not depend on V_Nenn, unlike those in the
		' outside-air overload.
		Dim kT As Double = Me.GetValueZuluftTemperatur("kT")
		Dim kF As Double = Me.GetValueZuluftTemperatur("kF")
		Dim kV As Double = Me.GetValueZuluftTemperatur("kV")
		Dim kS As Double = Me.GetValueZuluftTemperatur("kS")
		Dim kM_MediumK As Double = CConstants.KMK_ETHYLENGLYKOL
		Dim k As Double = Me.GetValueZuluftTemperatur("k")
		Dim yFK As Double

		' Same glycol-fraction mapping as the outside-air overload; unlisted media count as water.
		Select Case Medium_Kuehlen
			Case CCommon.EMedium.Water
				yFK = 0
			Case CCommon.EMedium.EthyleneGlycol20
				yFK = 0.2
			Case CCommon.EMedium.EthyleneGlycol30
				yFK = 0.3
			Case CCommon.EMedium.EthyleneGlycol40
				yFK = 0.4
			Case Else
				yFK = 0
		End Select

		' Same linear fit shape as the outside-air overload, but it is driven by the PWT outlet
		' temperature and relative humidity.
		Dim T_Zuluft_Kuehlen_Nom As Double = kT * T_ZuluftPWT_Kuehlen _
																				 + kF * Rh_ZuluftPWT_Kuehlen _
																				 + kV * T_Vorlauf_Kuehlen _
																				 + kS * (T_Ruecklauf_Kuehlen - T_Vorlauf_Kuehlen) _
																				 + kM_MediumK * yFK _
																				 + k

		Dim kTKm As Double = Me.GetValueKondensatMenge("kTKm")
		Dim kFKm As Double = Me.GetValueKondensatMenge("kFKm")
		Dim kVKm As Double = Me.GetValueKondensatMenge("kVKm")
		Dim kSKm As Double = Me.GetValueKondensatMenge("kSKm")
		Dim kMkK_Medium As Double = CConstants.KMKK_ETHYLENGLYKOL
		Dim kKm As Double = Me.GetValueKondensatMenge("kKm")
		Dim MaxKondensatMenge As Double = Me.GetValueKondensatMenge("MaxKondensatMenge")

		Dim Kondensatmenge_Nom As Double = kTKm * T_ZuluftPWT_Kuehlen _
																			 + kFKm * Rh_ZuluftPWT_Kuehlen _
																			 + kVKm * T_Vorlauf_Kuehlen _
																			 + kSKm * (T_Ruecklauf_Kuehlen - T_Vorlauf_Kuehlen) _
																			 + kMkK_Medium * yFK _
																			 + kKm
		' Negative fitted condensate is clipped to 0, so dx and the nominal latent load cannot go
		' negative.
		If Kondensatmenge_Nom < 0 Then Kondensatmenge_Nom = 0

		Dim dx_Register_Kuehlen As Double = Kondensatmenge_Nom / (V_Nenn * CConstants.DICHTE_LUFT)

		Dim p_Register_Kuehlen As Double = 101000
		Dim ps_Register_Kuehlen As Double = 610.78 * Math.Exp(T_Zuluft_Kuehlen_Nom / (T_Zuluft_Kuehlen_Nom + 238.3) * 17.2964)
		' The humidity ratio is taken straight from x_ZuluftPWT_Kuehlen and is not re-derived from
		' the given temperature and relative humidity; the three inputs are not cross-checked.
		Dim x_Register_Kuehlen As Double = x_ZuluftPWT_Kuehlen - dx_Register_Kuehlen
		Dim Rh_Zuluft_Kuehlen_Nom As Double = p_Register_Kuehlen / ps_Register_Kuehlen * (x_Register_Kuehlen / (0.622 + x_Register_Kuehlen)) * 100

		Dim dh_Register_Kuehlen As Double = 2450
		Dim Kuehlleistung_latent_nom As Double = V_Nenn / 3600 * CConstants.DICHTE_LUFT * dx_Register_Kuehlen * dh_Register_Kuehlen
		' The sensible load uses the drop from the PWT outlet temperature to the nominal supply
		' temperature at V_Nenn.
		Dim Kuehlleistung_sensibel_Nom As Double = V_Nenn / 3600 * CConstants.DICHTE_LUFT * CConstants.WAERMEKAPAZITAET_LUFT * (T_ZuluftPWT_Kuehlen - T_Zuluft_Kuehlen_Nom)
		Dim Kuehlleistung_Nom As Double = Kuehlleistung_sensibel_Nom + Kuehlleistung_latent_nom
		' Same correction as in the outside-air overload: corrected latent is total minus
		' sensible, so the parts always sum to the total.
		Dim Kuehlleistung_Nom_gekorrigert As Double = Kuehlleistung_Nom * Luftvolumenfaktor ^ yH_Register_Kuehlen
		Dim Kuehlleistung_sensibel_Nom_gekorrigert As Double = Kuehlleistung_sensibel_Nom * Luftvolumenfaktor ^ yH_Register_Kuehlen
		Dim Kuehlleistung_latent_nom_gekorrigert As Double = Kuehlleistung_Nom_gekorrigert - Kuehlleistung_sensibel_Nom_gekorrigert

		Dim dT_Register_Kuehlen As Double = Kuehlleistung_sensibel_Nom_gekorrigert / (Volumenstrom / 3600 * CConstants.DICHTE_LUFT * CConstants.WAERMEKAPAZITAET_LUFT)
		' The actual supply temperature uses the actual Volumenstrom; the rounded check below only
		' adds a note.
		Dim T_Zuluft_Kuehlen As Double = T_ZuluftPWT_Kuehlen - dT_Register_Kuehlen
		If Math.Round(T_Zuluft_Kuehlen, 1) < Math.Round(Milazo.RenteRa.CFRegisterCooling.LIMIT_MIN_T_ZUL, 1) Then
			Me.AddHinweis("HinweisZuluft_Kuehlen", CFormatHelper.Format(CFRegisterCooling.LIMIT_MIN_T_ZUL, CFormatHelper.EStdFormat.Strom))
		End If
		' Condensate per hour from the corrected latent load, clipped at 0 and compared after
		' rounding against MaxKondensatMenge.
		Dim Kondensatmenge As Double = Kuehlleistung_latent_nom_gekorrigert / dh_Register_Kuehlen * 3600
		If Kondensatmenge < 0 Then Kondensatmenge = 0
		If Math.Round(Kondensatmenge, 1) > Math.Round(MaxKondensatMenge, 1) Then
			Me.AddHinweis("HinweisKondensatMengeKuehlen", CFormatHelper.Format(MaxKondensatMenge, CFormatHelper.EStdFormat.Strom))
		End If

		Dim kF_Ethylen_Register_Kuehlen As Double = CConstants.KFK_ETHYLENGLYKOL
		Dim Waermekapazitaet_Register_Kuehlen As Double = CConstants.WAERMEKAPAZITAET_WASSER * (1 - kF_Ethylen_Register_Kuehlen * yFK)
		' Equal Vorlauf and Ruecklauf temperatures make this division yield Infinity or NaN.
		Dim Wassermenge_Kuehlen As Double = Kuehlleistung_Nom_gekorrigert / (Waermekapazitaet_Register_Kuehlen * (T_Ruecklauf_Kuehlen - T_Vorlauf_Kuehlen)) * 3600

		' The pressure-drop coefficient comes from the dedicated lookup under key kP but is stored
		' as kPK, the same name the other water-coil overload uses.
		Dim kPK As Double = Me.GetValueDruckverlustWasser("kP")
		Dim Druckverlust_Kuehlen As Double = kPK * Wassermenge_Kuehlen * Wassermenge_Kuehlen

		Me.Add(i_strT_Zuluft_Kuehlen, T_Zuluft_Kuehlen)
		Me.Add(i_strRh_Zuluft_Kuehlen_Nom, Rh_Zuluft_Kuehlen_Nom)
		Me.Add(i_strKuehlleistung, Kuehlleistung_Nom_gekorrigert)
		Me.Add(i_strKuehlleistung_sensibel, Kuehlleistung_sensibel_Nom_gekorrigert)
		Me.Add(i_strKuehlleistung_latent, Kuehlleistung_latent_nom_gekorrigert)
		Me.Add(i_strKondensatmenge, Kondensatmenge)
		Me.Add(i_strWassermenge_Kuehlen, Wassermenge_Kuehlen)
		Me.Add(i_strDruckverlust_Kuehlen, Druckverlust_Kuehlen)

		Me.Add("yH_Register_Kuehlen", yH_Register_Kuehlen)
		Me.Add("kTK", kT)
		Me.Add("kFK", kF)
		Me.Add("kVK", kV)
		Me.Add("kSK", kS)
		Me.Add("kM_MediumK", kM_MediumK)
		Me.Add("kK", k)
		Me.Add("yFK", yFK)
		Me.Add("T_Zuluft_Kuehlen_Nom", T_Zuluft_Kuehlen_Nom)
		Me.Add("kTKm", kTKm)
		Me.Add("kFKm", kFKm)
		Me.Add("kVKm", kVKm)
		Me.Add("kSKm", kSKm)
		Me.Add("kMkK_Medium", kMkK_Medium)
		Me.Add("kKm", kKm)
		Me.Add("MaxKondensatMenge", MaxKondensatMenge)
		Me.Add("Kondensatmenge_Nom", Kondensatmenge_Nom)

		Me.Add("dx_Register_Kuehlen", dx_Register_Kuehlen)
		Me.Add("p_Register_Kuehlen", p_Register_Kuehlen)
		Me.Add("ps_Register_Kuehlen", ps_Register_Kuehlen)
		Me.Add("x_Register_Kuehlen", x_Register_Kuehlen)
		Me.Add("dh_Register_Kuehlen", dh_Register_Kuehlen)
		Me.Add("Kuehlleistung_latent_nom", Kuehlleistung_latent_nom)
		Me.Add("Kuehlleistung_sensibel_Nom", Kuehlleistung_sensibel_Nom)
		Me.Add("Kuehlleistung_Nom", Kuehlleistung_Nom)
		Me.Add("dT_Register_Kuehlen", dT_Register_Kuehlen)
		Me.Add("kF_Ethylen_Register_Kuehlen", kF_Ethylen_Register_Kuehlen)
		Me.Add("Waermekapazitaet_Register_Kuehlen", Waermekapazitaet_Register_Kuehlen)
		Me.Add("kPK", kPK)

	End Sub

	#End Region


	#Region " Berechnung der Zuluft über T_Zuluft_PWT (Abhängig von Vorlauftemperatur: wird von außerhalb aufgerufen "

	''' <summary>
	''' Heat-pump variant fed by the PWT outlet state. It follows the same steps as the extract-air
	''' heat-pump overload, but inlet temperature, humidity ratio and relative humidity come
	''' straight from the parameters rather than from room air.
	''' </summary>
	Public Sub Calculate(ByVal V_Nenn As Double _
											, ByVal T_ZuluftPWT_Kuehlen As Double _
											, ByVal x_ZuluftPWT_Kuehlen As Double _
											, ByVal Rh_ZuluftPWT_Kuehlen As Double _
											, ByVal T_Raumluft_Kuehlen As Double _
											, ByVal T_Aussenluft_Kuehlen As Double _
											, ByVal Rh_Aussenluft_Kuehlen As Double _
											, ByVal i_strT_Zuluft_Kuehlen As String _
											, ByVal i_strRh_Zuluft_Kuehlen As String _
											, ByVal i_strKuehlleistung As String _
											, ByVal i_strKuehlleistung_sensibel As String _
											, ByVal i_strKuehlleistung_latent As String _
											, ByVal i_strKondensatmenge As String _
											, ByVal i_strElektrischeLeistungKuehlen_WP As String _
											, ByVal i_strEER As String)

		Dim p_Kuehlen As Double = 101000

		Dim m As Double = V_Nenn
		' Inlet relative humidity is used as given and is not recomputed from the humidity ratio.
		Dim RH_In_Register_Kuehlen As Double = Rh_ZuluftPWT_Kuehlen
		Dim T_In_Register_Kuehlen As Double = T_ZuluftPWT_Kuehlen
		Dim x_In_Register_Kuehlen As Double = x_ZuluftPWT_Kuehlen
		'beim Berechnen des gekühlten Wärmeübertragers wird vorausgesetzt, dass die Abluft bei T_FK strömt
		'für die Berechnung der Wärmepumpe strömt die Aussenluft mit T_Aussenluft an die Kühlschlange
		Dim T_In_Register_WP As Double = T_In_Register_Kuehlen
		Dim x_In_Register_WP As Double = x_ZuluftPWT_Kuehlen

		' Wet-bulb input for the heat-pump curves, from the PWT relative humidity and temperature,
		' in that argument order.
		Dim T_FK_In_Register_Kuehlen As Double = CFFeuchtkugeltemperatur.Calculate(RH_In_Register_Kuehlen, T_In_Register_Kuehlen)

		Dim kT_Kuehlen As Double = Me.DataAsDbl("kT")
		Dim AT_Kuehlen As Double = Me.DataAsDbl("AT")
		Dim BT_Kuehlen As Double = Me.DataAsDbl("BT")
		' Same data-source fit as the extract-air heat-pump overload, now evaluated at the PWT
		' state.
		Dim T_Zuluft_Kuehlen_nom As Double = kT_Kuehlen + AT_Kuehlen * RH_In_Register_Kuehlen + BT_Kuehlen * T_In_Register_Kuehlen

		Dim kx_Kuehlen As Double = Me.DataAsDbl("kx")
		Dim Ax_Kuehlen As Double = Me.DataAsDbl("Ax")
		Dim Bx_Kuehlen As Double = Me.DataAsDbl("Bx")
		Dim dh_Kuehlen As Double = 2450
		Dim x_Zuluft_Kuehlen_nom As Double = (kx_Kuehlen + Ax_Kuehlen * RH_In_Register_Kuehlen + Bx_Kuehlen * T_In_Register_Kuehlen) / 1000

		Dim ps_Zuluft_Kuehlen_nom As Double = 610.78 * Math.Exp(T_Zuluft_Kuehlen_nom / (T_Zuluft_Kuehlen_nom + 238.3) * 17.2964)
		Dim phi_Kuehlen As Double = 100

		Dim x_Zuluft_Kuehlen_nom_gesaettigt As Double = 0.622 * (phi_Kuehlen / 100 * ps_Zuluft_Kuehlen_nom) / (p_Kuehlen - phi_Kuehlen / 100 * ps_Zuluft_Kuehlen_nom)
		' Outlet humidity ratio is capped at the inlet value and then at saturation, so the coil
		' neither humidifies nor exceeds 100 % at the nominal outlet.
		If x_Zuluft_Kuehlen_nom >= x_In_Register_Kuehlen Then x_Zuluft_Kuehlen_nom = x_In_Register_Kuehlen
		If x_Zuluft_Kuehlen_nom > x_Zuluft_Kuehlen_nom_gesaettigt Then x_Zuluft_Kuehlen_nom = x_Zuluft_Kuehlen_nom_gesaettigt
		Dim H_Zuluft_Kuehlen_nom As Double = 1.01 * T_Zuluft_Kuehlen_nom + x_Zuluft_Kuehlen_nom * (2501 + 1.84 * T_Zuluft_Kuehlen_nom)
		Dim H_In_RegisterKuehlen As Double = 1.01 * T_In_Register_Kuehlen + x_In_Register_Kuehlen * (2501 + 1.84 * T_In_Register_Kuehlen)

		Dim deltah As Double = H_In_RegisterKuehlen - H_Zuluft_Kuehlen_nom
		Dim Kuehlleistung_Register_nom As Double = 1.2 * (m / 3600) * deltah

		Dim kWPWT As New CFRegisterWP(Me.m_dicResults, Me.m_oData)
		' Heat-pump capacity at the outside-air and wet-bulb temperatures, multiplied by the
		' Anzahl_WP data value.
		Dim KuehlLeistung_WP_nom As Double = kWPWT.Kuehlleistung(T_Aussenluft_Kuehlen, T_FK_In_Register_Kuehlen) * Me.DataAsDbl("Anzahl_WP")

		' Part-load ratio capped at 1; a zero coil load gives Infinity and so becomes 1.
		Dim k_Kuehlen As Double = KuehlLeistung_WP_nom / Kuehlleistung_Register_nom
		If k_Kuehlen > 1 Then k_Kuehlen = 1
		Dim dT_Register_WP As Double = k_Kuehlen * (T_In_Register_Kuehlen - T_Zuluft_Kuehlen_nom)
		Dim T_Zuluft_Kuehlen As Double = T_In_Register_WP - dT_Register_WP

		Dim dx_Register_WP As Double = k_Kuehlen * (x_In_Register_Kuehlen - x_Zuluft_Kuehlen_nom)
		Dim x_Zuluft_Kuehlen As Double = x_In_Register_Kuehlen - dx_Register_WP

		Dim ps_Zuluft_Kuehlen As Double = 610.78 * Math.Exp(T_Zuluft_Kuehlen / (T_Zuluft_Kuehlen + 238.3) * 17.2964)
		Dim RH_Zuluft_Kuehlen As Double = p_Kuehlen / ps_Zuluft_Kuehlen * (x_Zuluft_Kuehlen / (0.622 + x_Zuluft_Kuehlen)) * 100

		'Entfeuchtungsenergie
		Dim Kondensatmenge As Double = 1.2 * (m / 3600) * dx_Register_WP * 3600
		Dim Kuehlleistung_latent As Double = Kondensatmenge * 2450 / 3600
		Dim Kuehlleistung_sensibel As Double = 1.2 * (m / 3600) * 1.01 * (T_In_Register_WP - T_Zuluft_Kuehlen)
		Dim Kuehlleistung As Double = Kuehlleistung_sensibel + Kuehlleistung_latent
		Dim KuehlLeistung_WP As Double = Kuehlleistung

		' As in the other heat-pump overload, the EER reduces to nominal capacity over nominal
		' electrical power whenever the load is non-zero.
		Dim kEl_kuehlen As Double = Kuehlleistung / KuehlLeistung_WP_nom
		Dim Elektrische_Leistung_Kuehlen_WP_nom As Double = kWPWT.LeistungsaufnahmeKuehlen(T_Aussenluft_Kuehlen, T_FK_In_Register_Kuehlen) * Me.DataAsDbl("Anzahl_WP")
		Dim Elektrische_Leistung_Kuehlen_WP As Double = kEl_kuehlen * Elektrische_Leistung_Kuehlen_WP_nom
		Dim EER As Double = KuehlLeistung_WP / Elektrische_Leistung_Kuehlen_WP

		' Main results go under caller-chosen keys, followed by the intermediates under fixed
		' names.
		Me.Add(i_strT_Zuluft_Kuehlen, T_Zuluft_Kuehlen)
		Me.Add(i_strRh_Zuluft_Kuehlen, RH_Zuluft_Kuehlen)
		Me.Add(i_strKuehlleistung, Kuehlleistung)
		Me.Add(i_strKuehlleistung_sensibel, Kuehlleistung_sensibel)
		Me.Add(i_strKuehlleistung_latent, Kuehlleistung_latent)
		Me.Add(i_strKondensatmenge, Kondensatmenge)
		Me.Add(i_strElektrischeLeistungKuehlen_WP, Elektrische_Leistung_Kuehlen_WP)
		Me.Add(i_strEER, EER)
		Me.Add("p_Kuehlen", p_Kuehlen)
		Me.Add("RH_In_Register_Kuehlen", RH_In_Register_Kuehlen)
		Me.Add("T_In_Register_Kuehlen", T_In_Register_Kuehlen)
		Me.Add("x_In_Register_Kuehlen", x_In_Register_Kuehlen)
		Me.Add("T_In_Register_WP", T_In_Register_WP)
		Me.Add("x_In_Register_WP", x_In_Register_WP)
		Me.Add("T_FK_In_Register_Kuehlen", T_FK_In_Register_Kuehlen)
		Me.Add("kT_Kuehlen", kT_Kuehlen)
		Me.Add("AT_Kuehlen", AT_Kuehlen)
		Me.Add("BT_Kuehlen", BT_Kuehlen)
		Me.Add("T_Zuluft_Kuehlen_nom", T_Zuluft_Kuehlen_nom)
		Me.Add("kx_Kuehlen", kx_Kuehlen)
		Me.Add("Ax_Kuehlen", Ax_Kuehlen)
		Me.Add("Bx_Kuehlen", Bx_Kuehlen)
		Me.Add("dh_Kuehlen", dh_Kuehlen)
		Me.Add("x_Zuluft_Kuehlen_nom", x_Zuluft_Kuehlen_nom)
		Me.Add("ps_Zuluft_Kuehlen_nom", ps_Zuluft_Kuehlen_nom)
		Me.Add("phi_Kuehlen", phi_Kuehlen)
		Me.Add("x_Zuluft_Kuehlen_nom_gesaettigt", x_Zuluft_Kuehlen_nom_gesaettigt)
		Me.Add("H_Zuluft_Kuehlen_nom", H_Zuluft_Kuehlen_nom)
		Me.Add("H_In_RegisterKuehlen", H_In_RegisterKuehlen)
		Me.Add("deltah", deltah)
		Me.Add("Kuehlleistung_Register_nom", Kuehlleistung_Register_nom)
		Me.Add("kEl_kuehlen", kEl_kuehlen)
		Me.Add("Elektrische_Leistung_Kuehlen_WP_nom", Elektrische_Leistung_Kuehlen_WP_nom)
		Me.Add("KuehlLeistung_WP_nom", KuehlLeistung_WP_nom)
		Me.Add("KuehlLeistung_WP", KuehlLeistung_WP)
		Me.Add("k_Kuehlen", k_Kuehlen)
		Me.Add("dT_Register_WP", dT_Register_WP)
		Me.Add("dx_Register_WP", dx_Register_WP)
		Me.Add("x_Zuluft_Kuehlen", x_Zuluft_Kuehlen)
		Me.Add("ps_Zuluft_Kuehlen", ps_Zuluft_Kuehlen)
		Me.Add("RH_Zuluft_Kuehlen", RH_Zuluft_Kuehlen)

	End Sub

	#End Region

End Class
