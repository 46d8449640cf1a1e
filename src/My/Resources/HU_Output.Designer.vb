Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class HU_Output

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Milazo.RenteRa.HU_Output", GetType(HU_Output).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property _Language() As String
            Get
                Return ResourceManager.GetString("_Language", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _LanguageDate() As String
            Get
                Return ResourceManager.GetString("_LanguageDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _LanguageDE() As String
            Get
                Return ResourceManager.GetString("_LanguageDE", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _LanguageEN() As String
            Get
                Return ResourceManager.GetString("_LanguageEN", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _LanguageISO() As String
            Get
                Return ResourceManager.GetString("_LanguageISO", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property HinweisAusblasMax() As String
            Get
                Return ResourceManager.GetString("HinweisAusblasMax", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property HinweisAusblasMin() As String
            Get
                Return ResourceManager.GetString("HinweisAusblasMin", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property HinweisAusblasZuluft() As String
            Get
                Return ResourceManager.GetString("HinweisAusblasZuluft", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property HinweisAussenluftAnteilZuHoch() As String
            Get
                Return ResourceManager.GetString("HinweisAussenluftAnteilZuHoch", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property HinweisAussenluftWPMaxHeizen() As String
            Get
                Return ResourceManager.GetString("HinweisAussenluftWPMaxHeizen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property HinweisAussenluftWPMaxKuehlen() As String
            Get
                Return ResourceManager.GetString("HinweisAussenluftWPMaxKuehlen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property HinweisAussenluftWPMinHeizen() As String
            Get
                Return ResourceManager.GetString("HinweisAussenluftWPMinHeizen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property HinweisAussenluftWPMinKuehlen() As String
            Get
                Return ResourceManager.GetString("HinweisAussenluftWPMinKuehlen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property HinweisFOL_Max() As String
            Get
                Return ResourceManager.GetString("HinweisFOL_Max", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property HinweisGeraeteabmessungen() As String
            Get
                Return ResourceManager.GetString("HinweisGeraeteabmessungen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property HinweisKondensat() As String
            Get
                Return ResourceManager.GetString("HinweisKondensat", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property HinweisKondensatMengeKuehlen() As String
            Get
                Return ResourceManager.GetString("HinweisKondensatMengeKuehlen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property HinweisKuehlleistung() As String
            Get
                Return ResourceManager.GetString("HinweisKuehlleistung", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property HinweisLufteintrittRegisterWPMinHeizen() As String
            Get
                Return ResourceManager.GetString("HinweisLufteintrittRegisterWPMinHeizen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property HinweisLufteintrittVerfluessigerWPMaxHeizen() As String
            Get
                Return ResourceManager.GetString("HinweisLufteintrittVerfluessigerWPMaxHeizen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property HinweisLufteintrittVerfluessigerWPMaxKuehlen() As String
            Get
                Return ResourceManager.GetString("HinweisLufteintrittVerfluessigerWPMaxKuehlen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property HinweisLufteintrittVerfluessigerWPMinHeizen() As String
            Get
                Return ResourceManager.GetString("HinweisLufteintrittVerfluessigerWPMinHeizen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property HinweisLufteintrittVerfluessigerWPMinKuehlen() As String
            Get
                Return ResourceManager.GetString("HinweisLufteintrittVerfluessigerWPMinKuehlen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property HinweisRWZ() As String
            Get
                Return ResourceManager.GetString("HinweisRWZ", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property HinweisTempzu() As String
            Get
                Return ResourceManager.GetString("HinweisTempzu", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property HinweisVereisung() As String
            Get
                Return ResourceManager.GetString("HinweisVereisung", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property HinweisVolumenstromMax() As String
            Get
                Return ResourceManager.GetString("HinweisVolumenstromMax", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property HinweisVolumenstromMin() As String
            Get
                Return ResourceManager.GetString("HinweisVolumenstromMin", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property HinweisZUL_Max() As String
            Get
                Return ResourceManager.GetString("HinweisZUL_Max", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property HinweisZuluft_Heizen() As String
            Get
                Return ResourceManager.GetString("HinweisZuluft_Heizen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property HinweisZuluft_Kuehlen() As String
            Get
                Return ResourceManager.GetString("HinweisZuluft_Kuehlen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InputAussenluftModul() As String
            Get
                Return ResourceManager.GetString("InputAussenluftModul", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InputFilterGewaehlt() As String
            Get
                Return ResourceManager.GetString("InputFilterGewaehlt", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InputFilterung() As String
            Get
                Return ResourceManager.GetString("InputFilterung", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InputMedium() As String
            Get
                Return ResourceManager.GetString("InputMedium", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InputMediumHeizen() As String
            Get
                Return ResourceManager.GetString("InputMediumHeizen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InputMediumKuehlen() As String
            Get
                Return ResourceManager.GetString("InputMediumKuehlen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InputMindestaussenluftmenge() As String
            Get
                Return ResourceManager.GetString("InputMindestaussenluftmenge", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InputMischluft() As String
            Get
                Return ResourceManager.GetString("InputMischluft", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InputMontage() As String
            Get
                Return ResourceManager.GetString("InputMontage", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InputMontageDecke() As String
            Get
                Return ResourceManager.GetString("InputMontageDecke", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InputMontageWand() As String
            Get
                Return ResourceManager.GetString("InputMontageWand", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InputRFAbluft() As String
            Get
                Return ResourceManager.GetString("InputRFAbluft", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InputRFAussenluft() As String
            Get
                Return ResourceManager.GetString("InputRFAussenluft", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InputRFRaumluft() As String
            Get
                Return ResourceManager.GetString("InputRFRaumluft", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InputSeehoehe() As String
            Get
                Return ResourceManager.GetString("InputSeehoehe", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InputTempAbluft() As String
            Get
                Return ResourceManager.GetString("InputTempAbluft", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InputTempAussenluft() As String
            Get
                Return ResourceManager.GetString("InputTempAussenluft", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InputTempRaumluft() As String
            Get
                Return ResourceManager.GetString("InputTempRaumluft", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InputTempRuecklauf() As String
            Get
                Return ResourceManager.GetString("InputTempRuecklauf", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InputTempVorlauf() As String
            Get
                Return ResourceManager.GetString("InputTempVorlauf", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InputTitel() As String
            Get
                Return ResourceManager.GetString("InputTitel", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InputTitelHeizen() As String
            Get
                Return ResourceManager.GetString("InputTitelHeizen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InputTitelKuehlen() As String
            Get
                Return ResourceManager.GetString("InputTitelKuehlen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InputTitelSpezifisch() As String
            Get
                Return ResourceManager.GetString("InputTitelSpezifisch", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InputTorbreite() As String
            Get
                Return ResourceManager.GetString("InputTorbreite", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InputTorhoehe() As String
            Get
                Return ResourceManager.GetString("InputTorhoehe", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InputVolumenstrom() As String
            Get
                Return ResourceManager.GetString("InputVolumenstrom", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InputWindgeschwindigkeit() As String
            Get
                Return ResourceManager.GetString("InputWindgeschwindigkeit", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InputZusaetzlicherDruckverlustabluftseitig() As String
            Get
                Return ResourceManager.GetString("InputZusaetzlicherDruckverlustabluftseitig", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InputZusaetzlicherDruckverlustzuluftseitig() As String
            Get
                Return ResourceManager.GetString("InputZusaetzlicherDruckverlustzuluftseitig", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ProjektAdresse() As String
            Get
                Return ResourceManager.GetString("ProjektAdresse", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ProjektDaten() As String
            Get
                Return ResourceManager.GetString("ProjektDaten", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ProjektTitel() As String
            Get
                Return ResourceManager.GetString("ProjektTitel", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ProjektTitelAdresse() As String
            Get
                Return ResourceManager.GetString("ProjektTitelAdresse", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ProjektTitelBauherr() As String
            Get
                Return ResourceManager.GetString("ProjektTitelBauherr", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ProjektTitelPlaner() As String
            Get
                Return ResourceManager.GetString("ProjektTitelPlaner", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RegelungTitel() As String
            Get
                Return ResourceManager.GetString("RegelungTitel", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataAbgasleitungIsoliertMax() As String
            Get
                Return ResourceManager.GetString("TechDataAbgasleitungIsoliertMax", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataAbgasleitungMax() As String
            Get
                Return ResourceManager.GetString("TechDataAbgasleitungMax", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataAnlaufstromWP() As String
            Get
                Return ResourceManager.GetString("TechDataAnlaufstromWP", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataAnzahlGeraete() As String
            Get
                Return ResourceManager.GetString("TechDataAnzahlGeraete", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataAusblasmax() As String
            Get
                Return ResourceManager.GetString("TechDataAusblasmax", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataCOP() As String
            Get
                Return ResourceManager.GetString("TechDataCOP", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataDeckungTransmission_Heizen() As String
            Get
                Return ResourceManager.GetString("TechDataDeckungTransmission_Heizen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataDeckungTransmission_Kuehlen() As String
            Get
                Return ResourceManager.GetString("TechDataDeckungTransmission_Kuehlen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataDpwasser() As String
            Get
                Return ResourceManager.GetString("TechDataDpwasser", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataDrehzahl() As String
            Get
                Return ResourceManager.GetString("TechDataDrehzahl", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataEER() As String
            Get
                Return ResourceManager.GetString("TechDataEER", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataElektrischeAnschlussleistung() As String
            Get
                Return ResourceManager.GetString("TechDataElektrischeAnschlussleistung", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataElektrischeAnschlussleistungEL() As String
            Get
                Return ResourceManager.GetString("TechDataElektrischeAnschlussleistungEL", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataElektrischeAnschlussleistungLG() As String
            Get
                Return ResourceManager.GetString("TechDataElektrischeAnschlussleistungLG", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataElektrischeAnschlussleistungWP() As String
            Get
                Return ResourceManager.GetString("TechDataElektrischeAnschlussleistungWP", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataElektrischeLeistung() As String
            Get
                Return ResourceManager.GetString("TechDataElektrischeLeistung", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataElektrischeLeistungLG() As String
            Get
                Return ResourceManager.GetString("TechDataElektrischeLeistungLG", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataElektrischeLeistungWP() As String
            Get
                Return ResourceManager.GetString("TechDataElektrischeLeistungWP", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataEnergieRueckgewinnung_Heizen() As String
            Get
                Return ResourceManager.GetString("TechDataEnergieRueckgewinnung_Heizen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataEnergieRueckgewinnung_Kuehlen() As String
            Get
                Return ResourceManager.GetString("TechDataEnergieRueckgewinnung_Kuehlen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataFlaeche() As String
            Get
                Return ResourceManager.GetString("TechDataFlaeche", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataGabstandmax() As String
            Get
                Return ResourceManager.GetString("TechDataGabstandmax", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataGabstandmin() As String
            Get
                Return ResourceManager.GetString("TechDataGabstandmin", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataGasverbrauch() As String
            Get
                Return ResourceManager.GetString("TechDataGasverbrauch", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataGewicht() As String
            Get
                Return ResourceManager.GetString("TechDataGewicht", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataGewichtLG() As String
            Get
                Return ResourceManager.GetString("TechDataGewichtLG", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataGewichtWP() As String
            Get
                Return ResourceManager.GetString("TechDataGewichtWP", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataGtyp() As String
            Get
                Return ResourceManager.GetString("TechDataGtyp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataHinweis() As String
            Get
                Return ResourceManager.GetString("TechDataHinweis", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataInstallierteHeizleistung() As String
            Get
                Return ResourceManager.GetString("TechDataInstallierteHeizleistung", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataInstallierteKaelteleistung() As String
            Get
                Return ResourceManager.GetString("TechDataInstallierteKaelteleistung", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataKaeltemittelmenge() As String
            Get
                Return ResourceManager.GetString("TechDataKaeltemittelmenge", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataLeistungheiz() As String
            Get
                Return ResourceManager.GetString("TechDataLeistungheiz", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataLeistungheizEL() As String
            Get
                Return ResourceManager.GetString("TechDataLeistungheizEL", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataLeistungheizWasser() As String
            Get
                Return ResourceManager.GetString("TechDataLeistungheizWasser", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataLeistungheizWP() As String
            Get
                Return ResourceManager.GetString("TechDataLeistungheizWP", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataLeistungkuehl() As String
            Get
                Return ResourceManager.GetString("TechDataLeistungkuehl", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataLeistunglatentkuehl() As String
            Get
                Return ResourceManager.GetString("TechDataLeistunglatentkuehl", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataLeistungsensibelkuehl() As String
            Get
                Return ResourceManager.GetString("TechDataLeistungsensibelkuehl", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataLueftungsKaeltebedarf_sensibel() As String
            Get
                Return ResourceManager.GetString("TechDataLueftungsKaeltebedarf_sensibel", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataLueftungsWaermebedarf() As String
            Get
                Return ResourceManager.GetString("TechDataLueftungsWaermebedarf", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataMkondens() As String
            Get
                Return ResourceManager.GetString("TechDataMkondens", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataMwasser() As String
            Get
                Return ResourceManager.GetString("TechDataMwasser", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataNennwaermebelastung() As String
            Get
                Return ResourceManager.GetString("TechDataNennwaermebelastung", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataNennwaermeleistung() As String
            Get
                Return ResourceManager.GetString("TechDataNennwaermeleistung", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataNutzungsgrad() As String
            Get
                Return ResourceManager.GetString("TechDataNutzungsgrad", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataQelektrisch() As String
            Get
                Return ResourceManager.GetString("TechDataQelektrisch", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataQheizERG() As String
            Get
                Return ResourceManager.GetString("TechDataQheizERG", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataQheizlueftung() As String
            Get
                Return ResourceManager.GetString("TechDataQheizlueftung", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataQheiztransmission() As String
            Get
                Return ResourceManager.GetString("TechDataQheiztransmission", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataQheizverfuegbar() As String
            Get
                Return ResourceManager.GetString("TechDataQheizverfuegbar", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataQkuehlERG() As String
            Get
                Return ResourceManager.GetString("TechDataQkuehlERG", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataQkuehllueftung() As String
            Get
                Return ResourceManager.GetString("TechDataQkuehllueftung", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataQkuehltransmission() As String
            Get
                Return ResourceManager.GetString("TechDataQkuehltransmission", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataQkuehlverfuegbar() As String
            Get
                Return ResourceManager.GetString("TechDataQkuehlverfuegbar", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataRtemp() As String
            Get
                Return ResourceManager.GetString("TechDataRtemp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataRueckwaermzahl() As String
            Get
                Return ResourceManager.GetString("TechDataRueckwaermzahl", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataRueckwaermzahlNominal() As String
            Get
                Return ResourceManager.GetString("TechDataRueckwaermzahlNominal", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataSchall() As String
            Get
                Return ResourceManager.GetString("TechDataSchall", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataSchallAbluft() As String
            Get
                Return ResourceManager.GetString("TechDataSchallAbluft", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataSchallAussen() As String
            Get
                Return ResourceManager.GetString("TechDataSchallAussen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataSchallAussenluft() As String
            Get
                Return ResourceManager.GetString("TechDataSchallAussenluft", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataSchallFortluft() As String
            Get
                Return ResourceManager.GetString("TechDataSchallFortluft", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataSchallGesamt() As String
            Get
                Return ResourceManager.GetString("TechDataSchallGesamt", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataSchallLeistungAussenluftkanal() As String
            Get
                Return ResourceManager.GetString("TechDataSchallLeistungAussenluftkanal", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataSchallLeistungQuellluftauslass() As String
            Get
                Return ResourceManager.GetString("TechDataSchallLeistungQuellluftauslass", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataSchallLeistungZuluftkanal() As String
            Get
                Return ResourceManager.GetString("TechDataSchallLeistungZuluftkanal", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataSchallWP() As String
            Get
                Return ResourceManager.GetString("TechDataSchallWP", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataSchallZuluft() As String
            Get
                Return ResourceManager.GetString("TechDataSchallZuluft", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataSpannung() As String
            Get
                Return ResourceManager.GetString("TechDataSpannung", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataSpannungsfrequenz() As String
            Get
                Return ResourceManager.GetString("TechDataSpannungsfrequenz", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataStrom() As String
            Get
                Return ResourceManager.GetString("TechDataStrom", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataStromEL() As String
            Get
                Return ResourceManager.GetString("TechDataStromEL", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataStromLG() As String
            Get
                Return ResourceManager.GetString("TechDataStromLG", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataStromWP() As String
            Get
                Return ResourceManager.GetString("TechDataStromWP", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataTitel() As String
            Get
                Return ResourceManager.GetString("TechDataTitel", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataTitelHeizen() As String
            Get
                Return ResourceManager.GetString("TechDataTitelHeizen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataTitelKuehlen() As String
            Get
                Return ResourceManager.GetString("TechDataTitelKuehlen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataTitelLeistungsdatenGesamt() As String
            Get
                Return ResourceManager.GetString("TechDataTitelLeistungsdatenGesamt", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataTitelLeistungsdatenHeizen() As String
            Get
                Return ResourceManager.GetString("TechDataTitelLeistungsdatenHeizen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataTitelLeistungsdatenKuehlen() As String
            Get
                Return ResourceManager.GetString("TechDataTitelLeistungsdatenKuehlen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataTitelZusatzJahresnutzungsgrad() As String
            Get
                Return ResourceManager.GetString("TechDataTitelZusatzJahresnutzungsgrad", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataTzuluft() As String
            Get
                Return ResourceManager.GetString("TechDataTzuluft", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataVolumenstrom() As String
            Get
                Return ResourceManager.GetString("TechDataVolumenstrom", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataVolumenstromNominal() As String
            Get
                Return ResourceManager.GetString("TechDataVolumenstromNominal", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataVtemp() As String
            Get
                Return ResourceManager.GetString("TechDataVtemp", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataWabstandmax() As String
            Get
                Return ResourceManager.GetString("TechDataWabstandmax", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataWabstandmin() As String
            Get
                Return ResourceManager.GetString("TechDataWabstandmin", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataWasserinhalt() As String
            Get
                Return ResourceManager.GetString("TechDataWasserinhalt", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataWasserinhaltHeizen() As String
            Get
                Return ResourceManager.GetString("TechDataWasserinhaltHeizen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataWasserinhaltHeizenKuehlen() As String
            Get
                Return ResourceManager.GetString("TechDataWasserinhaltHeizenKuehlen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataWasserinhaltKuehlen() As String
            Get
                Return ResourceManager.GetString("TechDataWasserinhaltKuehlen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataWasserverbrauch() As String
            Get
                Return ResourceManager.GetString("TechDataWasserverbrauch", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechDataWurfweite() As String
            Get
                Return ResourceManager.GetString("TechDataWurfweite", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
