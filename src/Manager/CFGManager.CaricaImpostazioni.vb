Imports DorvoRio.fendalia.negozio
Imports DorvoRio.Registro
Imports DorvoRio.Scontrino

Namespace Manager
Partial Public Class CFGManager

    '------------------------------------------------------------------------
    'Caricamento impostazioni generali
    '------------------------------------------------------------------------
    Public Shared Sub caricaImpostazioni()
        ' Loads every general setting from Generale.xml into the shared fields, once, at start-up.
        ' A key missing from the file takes the default passed as the second argument. Nothing is
        ' validated. If a setting's text cannot be converted to its field's type, the exception
        ' leaves this sub, and every field assigned after that point keeps whatever value it held
        ' before.
        Dim xfcGenerale As fendalia.common.XMLFileConfig = New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
        ' Receives the activation key when its text parses as a Long.
        Dim vKey As Long
        ' Used only at the end, to read the departments.
        Dim vxdcDoccument As System.Xml.XmlDocument
        'generale

        mModalita = xfcGenerale.GetSettingDefault("Modalita", "SERVER")
        ' Every read from here on has the same form: a key name, then a default written as text.
        ' Where the receiving field is not a String, Visual Basic converts that text at the
        ' assignment. The field's type therefore decides what the file may hold. For example, "10"
        ' fits a numeric field, while "ten" throws at that line.
        mTipoDB = xfcGenerale.GetSettingDefault("TipoDB", "SQL2005")
        ' IDNegozio has the same default text as Modalita just above. A file that has neither key
        ' leaves both fields holding the same value.
        mIDNegozio = xfcGenerale.GetSettingDefault("IDNegozio", "SERVER")
        mCodiceClienteWeb = xfcGenerale.GetSettingDefault("CodiceClienteWeb", "")
        ' If this field is a Boolean, the text converts without regard to case, so "false" and
        ' "FALSE" both give False. Numeric text also works: "0" gives False and any other number
        ' gives True. Any other word throws. The same rule covers every setting in this sub whose
        ' default is written as "True" or "False".
        mDefaultUser = xfcGenerale.GetSettingDefault("DefaultUser", "False")
        ' Both folder defaults end in a backslash. A value from the file is stored exactly as
        ' written, and nothing in this sub adds a missing final backslash.
        mFilesSrcPath = xfcGenerale.GetSettingDefault("FilesSrcPath", "c:\DorvoRio_IN\")
        mFilesDestPath = xfcGenerale.GetSettingDefault("FilesDestPath", "c:\DorvoRio_OUT\")
        mFTPPath = xfcGenerale.GetSettingDefault("FTPPath", "ftp://ftp.fendalia.example/")
        mFTPPassword = xfcGenerale.GetSettingDefault("FTPPassword", "<password>")
        mBackupFTPUser = xfcGenerale.GetSettingDefault("BackupFTPUser", "backup")
        mBackupFTPPsw = xfcGenerale.GetSettingDefault("BackupFTPPsw", "<FTP_PASSWORD>")

        ' The minimum is read from the key LunghezzaCodiceArticolo, without "Min" in its name.
        ' Minimum and maximum both default to 9.
        mLunghezzaMinCodiceArticolo = xfcGenerale.GetSettingDefault("LunghezzaCodiceArticolo", "9")
        ' The two length keys are read independently. A file that sets only
        ' LunghezzaCodiceArticolo to 6 gives a range of 6 to 9, because the maximum keeps its
        ' default.
        mLunghezzaMaxCodiceArticolo = xfcGenerale.GetSettingDefault("LunghezzaMaxCodiceArticolo", "9")

        mViewSystemLog = xfcGenerale.GetSettingDefault("ViewSystemLog", "False")

        mCassaPredefinita = xfcGenerale.GetSettingDefault("CassaPredefinita", "0")

        mStagioneCorrente = xfcGenerale.GetSettingDefault("StagioneCorrente", "")

        mOperatorePredefinito = xfcGenerale.GetSettingDefault("OperatorePredefinito", "0")

        ' These are three preset discount values, 10, 30 and 50 by default.
        mSconto1 = xfcGenerale.GetSettingDefault("Sconto1", "10")
        mSconto2 = xfcGenerale.GetSettingDefault("Sconto2", "30")
        mSconto3 = xfcGenerale.GetSettingDefault("Sconto3", "50")

        mGiorniRicercaResi = xfcGenerale.GetSettingDefault("GiorniRicercaResi", "14")

        mFasciaPrezzo = xfcGenerale.GetSettingDefault("FasciaPrezzo", "0")
        ' Unit prices and the total each have their own pair of settings: a number of decimals and
        ' a truncation flag. The pairs are independent, so a file can set DecimaliInPrezzo to 3
        ' while DecimaliInPrezzoTotale stays at 2.
        mDecimaliInPrezzo = xfcGenerale.GetSettingDefault("DecimaliInPrezzo", "2")
        mTroncaDecimali = xfcGenerale.GetSettingDefault("TroncaDecimali", "False")
        mDecimaliInPrezzoTotale = xfcGenerale.GetSettingDefault("DecimaliInPrezzoTotale", "2")
        mTroncaDecimaliPrezzoTotale = xfcGenerale.GetSettingDefault("TroncaDecimaliPrezzoTotale", "False")

        ' The two stock thresholds are separate keys with the same default of 0. A file that sets
        ' only SogliaAvvisoGiacenza leaves Soglia2AvvisoGiacenza at 0.
        mSogliaAvvisoGiacenza = xfcGenerale.GetSettingDefault("SogliaAvvisoGiacenza", "0")
        mSoglia2AvvisoGiacenza = xfcGenerale.GetSettingDefault("Soglia2AvvisoGiacenza", "0")

        ' The six flags from here to SuddividiImportoPagamento all default to False, so a file
        ' without any of them leaves all six False.
        mEmettiScontrinoFiscale = xfcGenerale.GetSettingDefault("EmettiScontrinoFiscale", "False")
        mEscludiPromo = xfcGenerale.GetSettingDefault("EscludiPromo", "False")
        mGestioneOperatorePerRigaVendita = xfcGenerale.GetSettingDefault("GestioneOperatorePerRigaVendita", "False")
        mChiediDatiPagamento = xfcGenerale.GetSettingDefault("ChiediDatiPagamento", "False")
        mChiediImporto = xfcGenerale.GetSettingDefault("ChiediImporto", "False")
        mSuddividiImportoPagamento = xfcGenerale.GetSettingDefault("SuddividiImportoPagamento", "False")

        ' Of the four payment-type flags, only POS and CARTA default to True. With none of these
        ' keys in the file, two of the four flags are True and two are False.
        mTipoPagamentoPOS = xfcGenerale.GetSettingDefault("TipoPagamentoPOS", "True")
        mTipoPagamentoCARTA = xfcGenerale.GetSettingDefault("TipoPagamentoCARTA", "True")
        mTipoPagamentoASSEGNO = xfcGenerale.GetSettingDefault("TipoPagamentoASSEGNO", "False")
        mTipoPagamentoALTRO = xfcGenerale.GetSettingDefault("TipoPagamentoALTRO", "False")

        mChiediOperatore = xfcGenerale.GetSettingDefault("ChiediOperatore", "False")
        mLeggiDatiDaCassa = xfcGenerale.GetSettingDefault("LeggiDatiDaCassa", "False")

        ' The default is 2 attempts. The value is stored with no lower or upper bound, so 0 or a
        ' negative count from the file passes through as written.
        mNrTentativiLetturaBarcode = xfcGenerale.GetSettingDefault("NrTentativiLetturaBarcode", "2")

        ' The field and key names differ: the key in the file is MostraCampoCodiceCard.
        mAbilitaCardNegozio = xfcGenerale.GetSettingDefault("MostraCampoCodiceCard", "False")

        ' The key in the file is AbilitaBuonoScontoNegozio.
        mAbilitaBuoniNegozio = xfcGenerale.GetSettingDefault("AbilitaBuonoScontoNegozio", "False")
        ' The three store-voucher numbers all default to 0. They are read whether or not
        ' AbilitaBuonoScontoNegozio is True, so their values are loaded even when that flag is
        ' off.
        mMinLenBSNeg = xfcGenerale.GetSettingDefault("MinLenBSNeg", "0")
        mScontoBSNeg = xfcGenerale.GetSettingDefault("ScontoBSNeg", "0")
        mMaxAcquistoBSNeg = xfcGenerale.GetSettingDefault("MaxAcquistoBSNeg", "0")

        mAbilitaSyncFCDradetix = xfcGenerale.GetSettingDefault("AbilitaSyncFCDradetix", "False")
        mAbilitaSyncBSDradetix = xfcGenerale.GetSettingDefault("AbilitaSyncBSDradetix", "False")
        mMultiscontrini = xfcGenerale.GetSettingDefault("MultiScontrini", "False")

        mAvvisaStagioneNonCorrente = xfcGenerale.GetSettingDefault("AvvisaStagioneNonCorrente", "True")
        mChiediStagionePL = xfcGenerale.GetSettingDefault("ChiediStagionePL", "True")
        mControllaPLDaCaricare = xfcGenerale.GetSettingDefault("ControllaPLDaCaricare", "False")
        mModificaArticoliDaOrdine = xfcGenerale.GetSettingDefault("ModificaArticoliDaOrdine", "False")
        ' The default rate is the whole number 22, not a fraction such as 0.22. It is read
        ' independently of the CASSAReparoIva22 key near the end of this sub.
        mIVA = xfcGenerale.GetSettingDefault("IVA", "22")

        mStoricoBolleCostoeCostoScontato = xfcGenerale.GetSettingDefault("StoricoBolleCostoeCostoScontato", "True")

        mChiediStagioneTR = xfcGenerale.GetSettingDefault("ChiediStagioneTR", "True")
        '29/10/08 mRaggruppaBolle 
        mRaggruppaBolle = xfcGenerale.GetSettingDefault("RaggruppaBolle", "False")
        mChiediStampaAlSalvaBolla = xfcGenerale.GetSettingDefault("ChiediStampaAlSalvaBolla", "False")
        ' Both bill-printing settings are single texts. OrdinamentoStampaBolle keeps its
        ' comma-separated default as one string. ChiediNoteArticoli, further down, is instead
        ' split into a list by this sub.
        mDettaglioStampaBolle = xfcGenerale.GetSettingDefault("DettaglioStampaBolle", "Articolo")
        mOrdinamentoStampaBolle = xfcGenerale.GetSettingDefault("OrdinamentoStampaBolle", "Articolo, Taglia, Colore, Descrizione")

        mScaricaBollaAlCosto = xfcGenerale.GetSettingDefault("ScaricaBollaAlCosto", "True")

        ' Only two settings in this sub depend on another at load time: HandShakeCOM depends on
        ' TipoCassa, and PrefissoBarcodeScontrino takes IDNegozio as its default. Every other read
        ' is unconditional, so CreaPLdaBolla and ChiediPathBolleToPL are loaded whatever
        ' AbilitaBolleToPL holds.
        mAbilitaBolleToPL = xfcGenerale.GetSettingDefault("AbilitaBolleToPL", "False")
        mCreaPLdaBolla = xfcGenerale.GetSettingDefault("CreaPLdaBolla", "False")
        mChiediPathBolleToPL = xfcGenerale.GetSettingDefault("ChiediPathBolleToPL", "False")

        mSogliaReportStatVenduto = xfcGenerale.GetSettingDefault("SogliaReportStatVenduto", "7")
        mSogliaReportRiordino = xfcGenerale.GetSettingDefault("SogliaReportRiordino", "0")

        mIDProcesso = xfcGenerale.GetSettingDefault("IDProcesso", "0")

        mAbilitaImportExport = xfcGenerale.GetSettingDefault("AbilitaImportExport", "False")
        mAbilitaSyncDradetix = xfcGenerale.GetSettingDefault("AbilitaSyncDradetix", "False")

        mAutoFTP = xfcGenerale.GetSettingDefault("AutoFTP", "False")

        ' The key in the file is TempiDiEsecuzione.
        mTempiEsecuzione = xfcGenerale.GetSettingDefault("TempiDiEsecuzione", "False")

        ' The price-lock flag and its threshold are stored independently. The threshold keeps its
        ' default of 0 unless the file gives one, even when the flag is True.
        mChiediPrezzoBloccoClient = xfcGenerale.GetSettingDefault("ChiediPrezzoBloccoClient", "False")
        mSogliaPrezzoBloccoClient = xfcGenerale.GetSettingDefault("SogliaPrezzoBloccoClient", "0")

        ' The default here, 3000, is the same as MillisecondiAttesaCustom's default below. That
        ' key's name states milliseconds, so it waits three seconds by default.
        mTimeoutConnessioneCassa = xfcGenerale.GetSettingDefault("TimeoutConnessioneCassa", "3000")
        ' The first register's serial line defaults to port 1, 9600 baud, 8 data bits and 1 stop
        ' bit.
        mCOMPorta = xfcGenerale.GetSettingDefault("COMPorta", "1")
        mCOMVelocita = xfcGenerale.GetSettingDefault("COMVelocita", "9600")
        mCOMParita = xfcGenerale.GetSettingDefault("COMParita", "0")
        mCOMStop = xfcGenerale.GetSettingDefault("COMStop", "1")
        mCOMDataBits = xfcGenerale.GetSettingDefault("COMDataBits", "8")
        ' TipoCassa's default of 2 also drives the handshake chosen near the end of this sub. With
        ' neither TipoCassa nor HandShakeCOM in the file, mHandShakeCOM ends up as 1.
        mTipoCassa = xfcGenerale.GetSettingDefault("TipoCassa", "2")
        mMillisecondiAttesaCustom = xfcGenerale.GetSettingDefault("MillisecondiAttesaCustom", "3000")
        mByteBufferCustom = xfcGenerale.GetSettingDefault("ByteBufferCustom", "10")

        mChiudiScontrino = xfcGenerale.GetSettingDefault("ChiudiScontrino", "False")
        mControllaTotaleCassa = xfcGenerale.GetSettingDefault("ControllaTotaleCassa", "True")

        mRptGiacenzaClient = xfcGenerale.GetSettingDefault("RptGiacenzaClient", "False")
        mRptOrdinatoGiacenzaClient = xfcGenerale.GetSettingDefault("RptOrdinatoGiacenzaClient", "False")
        mRptGiacenzaNegativa = xfcGenerale.GetSettingDefault("RptGiacenzaNegativa", "True")
        mRptCostoVenduto = xfcGenerale.GetSettingDefault("RptCostoVenduto", "False")
        mRptCostoVenduto = xfcGenerale.GetSettingDefault("RptCostoVenduto", "False")

        ' The key in the file is RptCmdTimeoutMs.
        mRptTimeoutComandoSql = xfcGenerale.GetSettingDefault("RptCmdTimeoutMs", "300")

        mGiorniDiSincronizzazione = xfcGenerale.GetSettingDefault("GiorniDiSincronizzazione", "30")

        ' Of the three beep flags, only BeepSuRichiestaPrezzo defaults to True.
        mBeepSuInserimentoArticoliInScontrino = xfcGenerale.GetSettingDefault("BeepSuInserimentoArticoliInScontrino", "False")
        mBeepSuRichiestaPrezzo = xfcGenerale.GetSettingDefault("BeepSuRichiestaPrezzo", "True")
        mBeepSuRichiestaTagliaColore = xfcGenerale.GetSettingDefault("BeepSuRichiestaTagliaColore", "False")

        mBloccaDescrizione = xfcGenerale.GetSettingDefault("BloccaDescrizione", "True")

        ' "." is resolved against the process's current directory when it is used, and that need
        ' not be the program's folder.
        mCartellaInputCassaFiscale = xfcGenerale.GetSettingDefault("CartellaInputCassaFiscale", ".")
        mCartellaOutputCassaFiscale = xfcGenerale.GetSettingDefault("CartellaOutputCassaFiscale", ".")

        ' The inventory flags read from here down to RaggruppaInventario all default to False.
        ' ModuloInventario does not control whether the others are loaded.
        mModuloInventario = xfcGenerale.GetSettingDefault("ModuloInventario", "False")

        mSommaQtaInventariate = xfcGenerale.GetSettingDefault("SommaQtaInventariate", "False")
        mEscludiUltimaPLInventario = xfcGenerale.GetSettingDefault("EscludiUltimaPLInventario", "False")
        mRaggruppaInventario = xfcGenerale.GetSettingDefault("RaggruppaInventario", "False")

        mBackupAutomaticoStoricizzazione = xfcGenerale.GetSettingDefault("BackupAutomaticoStoricizzazione", "True")
        ' Like the source and destination folders near the top, this folder default ends in a
        ' backslash. A value from the file keeps whatever ending it is written with.
        mPathBackupStoricizzazione = xfcGenerale.GetSettingDefault("PathBackupStoricizzazione", "c:\Temp\")

        mRipulisciDaArticoliNonUsati = xfcGenerale.GetSettingDefault("RipulisciDaArticoliNonUsati", "False")
        mSommaQtaInventariate = xfcGenerale.GetSettingDefault("SommaQtaInventariate", "False")

        mAbilitaGruppiTaglie = xfcGenerale.GetSettingDefault("AbilitaGruppiTaglie", "False")
        mRichiediBarcode = xfcGenerale.GetSettingDefault("RichiediBarcode", "True")
        mIDArticoloDaBarcode = xfcGenerale.GetSettingDefault("IDArticoloDaBarcode", "True")

        mStampaScontrinoSupplementare = xfcGenerale.GetSettingDefault("StampaScontrinoSupplementare", "False")
        mStampaScontrinoAggiuntivo = xfcGenerale.GetSettingDefault("StampaScontrinoAggiuntivo", "False")
        mAttivaAutomaticamente2Scontrino = xfcGenerale.GetSettingDefault("AttivaAutomaticamente2Scontrino", "False")
        mStampaBarcodeGrafico = xfcGenerale.GetSettingDefault("StampaBarcodeGrafico", "False")

        mCassaOlivettiLineeOutput = xfcGenerale.GetSettingDefault("CassaOlivettiLineeOutput", "2")
        ' The default is an absolute path on drive C, so it does not depend on the current
        ' directory, unlike the relative defaults elsewhere in this sub.
        mEseguibileCassa = xfcGenerale.GetSettingDefault("EseguibileCassa", "c:\stfisc.exe")

        mNomeStampanteScontrinoAggiuntivo = xfcGenerale.GetSettingDefault("NomeStampanteScontrinoAggiuntivo", "PosPrinter")
        ' The default spans two lines joined by CR LF, so whatever prints it receives an embedded
        ' line break.
        mTestataScontrinoAggiuntivo = xfcGenerale.GetSettingDefault("TestataScontrinoAggiuntivo", "COMPILARE IL CAMPO" & vbCrLf & "TestataScontrinoAggiuntivo")
        ' The extra printer's line limit defaults to 30, its wait to 500 and its receipt count to
        ' 2. Each is a separate key, so changing one in the file leaves the others at their
        ' defaults.
        mLunghezzaMassimaTestoStampanteAggiuntiva = xfcGenerale.GetSettingDefault("LunghezzaMassimaTestoStampanteAggiuntiva", "30")
        mIntervalloAttesaStampanteAggiuntiva = xfcGenerale.GetSettingDefault("IntervalloAttesaStampanteAggiuntiva", "500")
        mNumeroScontriniStampanteAggiuntiva = xfcGenerale.GetSettingDefault("NumeroScontriniStampanteAggiuntiva", "2")

        mBackupAutomaticoStoricizzazione = xfcGenerale.GetSettingDefault("BackupAutomaticoStoricizzazione", "True")
        mPathBackupStoricizzazione = xfcGenerale.GetSettingDefault("PathBackupStoricizzazione", "c:\Temp\")

        mRipulisciDaArticoliNonUsati = xfcGenerale.GetSettingDefault("RipulisciDaArticoliNonUsati", "False")

        ' The five order-creation settings default to False or 0. The two Forza flags and the
        ' default quantity are read whether or not CreaPLeOrdini is True.
        mCreaPLeOrdini = xfcGenerale.GetSettingDefault("CreaPLeOrdini", "False")
        mForzaStagioneArticoliInCreaPLeOrdini = xfcGenerale.GetSettingDefault("ForzaStagioneArticoliInCreaPLeOrdini", "False")
        mForzaEsistenzaArticoliInCreaPLeOrdini = xfcGenerale.GetSettingDefault("ForzaEsistenzaArticoliInCreaPLeOrdini", "False")
        mQtaDefaultInCreaPLeOrdini = xfcGenerale.GetSettingDefault("QtaDefaultInCreaPLeOrdini", "0")
        mScontaPL = xfcGenerale.GetSettingDefault("ScontaPL", "False")

        '"barcode" (presa dalle cassa) appartiene a generale!!!
        mRichiediBarcode = xfcGenerale.GetSettingDefault("RichiediBarcode", "True")
        mIDArticoloDaBarcode = xfcGenerale.GetSettingDefault("IDArticoloDaBarcode", "True")
        ' The minimum is read from the key LunghezzaBarcode, without "Min" in its name. Both
        ' defaults are 13, the length of an EAN-13 code, which fits BarcodeEAN defaulting to True.
        mLunghezzaMinBarcode = xfcGenerale.GetSettingDefault("LunghezzaBarcode", "13")
        mLunghezzaMaxBarcode = xfcGenerale.GetSettingDefault("LunghezzaMaxBarcode", "13")
        mBarcodeEAN = xfcGenerale.GetSettingDefault("BarcodeEAN", "True")
        mLunghezzaMinCodiceArticolo = xfcGenerale.GetSettingDefault("LunghezzaCodiceArticolo", "9")
        mLunghezzaMaxCodiceArticolo = xfcGenerale.GetSettingDefault("LunghezzaMaxCodiceArticolo", "9")

        mModalitaLibri = xfcGenerale.GetSettingDefault("ModalitaLibri", "False")
        ' Enum.Parse accepts either a member name of TipoGestione, matched case-sensitively, or a
        ' number. A number with no matching member is stored as it is, without error. An unknown
        ' name or empty text throws ArgumentException.
        mTipoGestioneArticolo = CType([Enum].Parse(GetType(ArticoliManager.TipoGestione), xfcGenerale.GetSettingDefault("TipoGestioneArticolo", "0")), ArticoliManager.TipoGestione)
        mModalitaLibri = xfcGenerale.GetSettingDefault("ModalitaLibri", "False")
        mFileEtichettaBarcode = xfcGenerale.GetSettingDefault("FileEtichettaBarcode", "")
        mAbilitaStampeBarcode = xfcGenerale.GetSettingDefault("AbilitaStampeBarcode", "False")
        mGestioneArticoliconStagione = xfcGenerale.GetSettingDefault("GestioneArticoliconStagione", "False")

        mApriCassettoFineScontrino = xfcGenerale.GetSettingDefault("ApriCassettoFineScontrino", "True")

        mAbilitaStatisticheScontrino = xfcGenerale.GetSettingDefault("AbilitaStatisticheScontrino", "False")

        ' The default is the literal text "- NESSUNA -", with its dashes and spaces.
        ' StampanteEtichette, further down, defaults to "NESSUNA" without them, so the two printer
        ' settings do not share a form.
        mOPOSNomeStampante = xfcGenerale.GetSettingDefault("OPOSNomeStampante", "- NESSUNA -")

        mVisualizzaPunti = xfcGenerale.GetSettingDefault("VisualizzaPunti", "False")
        ' CInt throws InvalidCastException on text that is not a number. A fractional value is
        ' rounded to the nearest integer, with halves going to the even one.
        mEuroPerPunto = CInt(xfcGenerale.GetSettingDefault("EuroPerPunto", "0"))

        mChiediStagioneArticoli = xfcGenerale.GetSettingDefault("ChiediStagioneArticoli", "False")
        mChiediDettaglioStagioneArticoli = xfcGenerale.GetSettingDefault("ChiediDettaglioStagioneArticoli", "False")

        mStampaDirettamenteEtichette = xfcGenerale.GetSettingDefault("StampaDirettamenteEtichette", "False")
        mStampanteEtichette = xfcGenerale.GetSettingDefault("StampanteEtichette", "NESSUNA")

        mTipoBarcode = xfcGenerale.GetSettingDefault("TipoBarcode", "0")

        mDeduzioniConSconti = xfcGenerale.GetSettingDefault("DeduzioniConSconti", "False")
        mRecapitoTelefono = xfcGenerale.GetSettingDefault("RecapitoTelefono", "")
        mRecapitoMail = xfcGenerale.GetSettingDefault("RecapitoMail", "")

        ' This host default has no scheme, while FTPPath near the top includes one. Both are
        ' stored as given, so the two settings are not written in the same form.
        mSyncDradetixFTPPath = xfcGenerale.GetSettingDefault("SyncDradetixFTPPath", "wmftp.elverix.example")
        ' The default folder begins and ends with a slash. This sub neither adds nor removes
        ' slashes, so a folder from the file is kept exactly as written.
        mSyncDradetixFTPFolder = xfcGenerale.GetSettingDefault("SyncDradetixFTPFolder", "/In/")
        mSyncDradetixFTPUser = xfcGenerale.GetSettingDefault("SyncDradetixFTPUser", "")
        mSyncDradetixFTPPsw = xfcGenerale.GetSettingDefault("SyncDradetixFTPPsw", "")
        mSyncDradetixFTPPrefisso = xfcGenerale.GetSettingDefault("SyncDradetixFTPPrefisso", "")

        ' The minimum length and the maximum purchase for this voucher both default to 10 and are
        ' read as separate keys.
        mMinLenBSDradetix = xfcGenerale.GetSettingDefault("MinLenBSDradetix", "10")
        ' If the field is numeric, the conversion follows the current culture. With a comma as the
        ' decimal separator, "-0,30" becomes -0.3; under a culture that uses the comma for
        ' grouping, it may not. The same applies to a value written in the file.
        mScontoBSDradetix = xfcGenerale.GetSettingDefault("ScontoBSDradetix", "-0,30")
        mMaxAcquistoBSDradetix = xfcGenerale.GetSettingDefault("MaxAcquistoBSDradetix", "10")

        ' The default prefix "B." is two characters long, dot included. It is stored independently
        ' of the minimum length read on the next line.
        mPrefissoFCDradetix = xfcGenerale.GetSettingDefault("PrefissoFCDradetix", "B.")
        mMinLenFCDradetix = xfcGenerale.GetSettingDefault("MinLenFCDradetix", "10")
        mSyncFCDradetixFTPPath = xfcGenerale.GetSettingDefault("SyncFCDradetixFTPPath", "fcsync.example")
        mSyncFCDradetixFTPFolder = xfcGenerale.GetSettingDefault("SyncFCDradetixFTPFolder", "")
        mSyncFCDradetixFTPUser = xfcGenerale.GetSettingDefault("SyncFCDradetixFTPUser", "")
        mSyncFCDradetixFTPPsw = xfcGenerale.GetSettingDefault("SyncFCDradetixFTPPsw", "")
        mSyncFCDradetixFTPPrefisso = xfcGenerale.GetSettingDefault("SyncFCDradetixFTPPrefisso", "")

        mSyncDradetixFTP_PRIRIMEXPath = xfcGenerale.GetSettingDefault("SyncDradetixFTP_PRIRIMEXPath", "ftp.fendalia.example")
        mSyncDradetixFTP_PRIRIMEXUser = xfcGenerale.GetSettingDefault("SyncDradetixFTP_PRIRIMEXUser", "export_user")
        mSyncDradetixFTP_PRIRIMEXPsw = xfcGenerale.GetSettingDefault("SyncDradetixFTP_PRIRIMEXPsw", "<password>")
        mSyncDradetixFTP_PRIRIMEXFolder = xfcGenerale.GetSettingDefault("SyncDradetixFTP_PRIRIMEXFolder", "/OUT/")

        ' This folder is its own key, separate from SyncDradetixFTP_PRIRIMEXFolder above, and has
        ' its own default.
        mSyncFCDradetixFTP_PRIRIMEXFolder = xfcGenerale.GetSettingDefault("SyncFCDradetixFTP_PRIRIMEXFolder", "/FC_ONH/")

        ' The two invoice questions default to True and the note-printing flag to False.
        ' AbilitaFatture is read after them and does not affect whether they are loaded.
        mChiediNDocOrigineFattura = xfcGenerale.GetSettingDefault("ChiediNDocOrigineFattura", "True")
        mChiediStampaAlSalvaFattura = xfcGenerale.GetSettingDefault("ChiediStampaAlSalvaFattura", "True")
        mStampaNote1InFattura = xfcGenerale.GetSettingDefault("StampaNote1InFattura", "False")

        mAbilitaFatture = xfcGenerale.GetSettingDefault("AbilitaFatture", "False")

        ' The key in the file is CodiceIVAOmaggi.
        mCodIVAOmaggi = xfcGenerale.GetSettingDefault("CodiceIVAOmaggi", "E21")

        mSyncSitoWeb = xfcGenerale.GetSettingDefault("SyncSitoWeb", "False")
        mcnnWeb = xfcGenerale.GetSettingDefault("cnnWeb", "")

        mTipoStampaContinuativi = xfcGenerale.GetSettingDefault("TipoStampaContinuativi", "1")

        ' The default includes the leading dot. A value from the file is stored as written, so
        ' "tif" and ".tif" are kept as different texts.
        mEstensioneFileFigurini = xfcGenerale.GetSettingDefault("EstensioneFileFigurini", ".tif")
        ' This relative default is also resolved against the current directory, not the program's
        ' folder.
        mPathFileFigurini = xfcGenerale.GetSettingDefault("PathFileFigurini", ".\sketch\")
        mStampaFigurini = xfcGenerale.GetSettingDefault("StampaFigurini", "False")

        mEsportaRecorsetStampaInTxt = xfcGenerale.GetSettingDefault("EsportaRecorsetStampaInTxt", "False")
        mEsportaRecorsetStampaInTxtNomeFile = xfcGenerale.GetSettingDefault("EsportaRecorsetStampaInTxtNomeFile", "C:\OUTPUT_PRINT.txt")

        ' The row quantity limit and the row price limit share the default of 10000 but are
        ' independent keys.
        mMaxQtaRiga = xfcGenerale.GetSettingDefault("MaxQtaRiga", "10000")
        mMaxPrezzoRiga = xfcGenerale.GetSettingDefault("MaxPrezzoRiga", "10000")

        mImportAnagrafica = xfcGenerale.GetSettingDefault("ImportAnagrafica", "False")
        mCnnImportAnagrafica = xfcGenerale.GetSettingDefault("CnnImportAnagrafica", "")

        ' Each import query is stored verbatim as text. Nothing in this sub checks that a query is
        ' valid before it is kept.
        mQryImportArticoli = xfcGenerale.GetSettingDefault("QryImportArticoli", "")
        mQryImportTaglie = xfcGenerale.GetSettingDefault("QryImportTaglie", "")
        mQryImportColori = xfcGenerale.GetSettingDefault("QryImportColori", "")
        mQryImportMarchi = xfcGenerale.GetSettingDefault("QryImportMarchi", "")
        mQryImportReparti = xfcGenerale.GetSettingDefault("QryImportReparti", "")
        mQryImportSesso = xfcGenerale.GetSettingDefault("QryImportSesso", "")
        mQryImportGruppo = xfcGenerale.GetSettingDefault("QryImportGruppo", "")
        mQryImportFamiglia = xfcGenerale.GetSettingDefault("QryImportFamiglia", "")
        mQryImportFascia = xfcGenerale.GetSettingDefault("QryImportFascia", "")
        mQryImportTipologia = xfcGenerale.GetSettingDefault("QryImportTipologia", "")
        mQryImportUscita = xfcGenerale.GetSettingDefault("QryImportUscita", "")
        mQryImportStagione = xfcGenerale.GetSettingDefault("QryImportStagione", "")

        mCnnImportDaXLS = xfcGenerale.GetSettingDefault("CnnImportDaXLS", "")

        ' Split on an empty string returns one empty element, so with the default the list holds a
        ' single "" rather than being empty. Items are not trimmed: "A, B" yields "A" and " B".
        mChiediNoteArticoli = Split(xfcGenerale.GetSettingDefault("ChiediNoteArticoli", ""), ",").ToList()

        mDicituraPrivacy = xfcGenerale.GetSettingDefault("DicituraPrivacy", "")

        'licenze

        If Long.TryParse(xfcGenerale.GetSettingDefault("ActivationKey", "0"), vKey) Then
            mActivationKey = vKey
        Else
            mActivationKey = 0
        End If

        ' Fixed at 50; there is no key for it in the file.
        mMaxSalvataggi = 50

        mAbilitaGruppiTaglie = xfcGenerale.GetSettingDefault("AbilitaGruppiTaglie", "False")

        mStampaBarcodeInScontrino = xfcGenerale.GetSettingDefault("StampaBarcodeInScontrino ", "True")

        mMessaggiDebugCassa = xfcGenerale.GetSettingDefault("MessaggiDebugCassa", "False")

        ' Among the ten Disabilita flags read here, only DisabilitaModello and DisabilitaTipologia
        ' default to True. The other eight default to False.
        mDisabilitaTagliaColore = xfcGenerale.GetSettingDefault("DisabilitaTagliaColore", "False")
        mDisabilitaStagione = xfcGenerale.GetSettingDefault("DisabilitaStagione", "False")
        mDisabilitaUscita = xfcGenerale.GetSettingDefault("DisabilitaUscita", "False")
        mDisabilitaViaggio = xfcGenerale.GetSettingDefault("DisabilitaViaggio", "False")
        mDisabilitaReparto = xfcGenerale.GetSettingDefault("DisabilitaReparto", "False")
        mDisabilitaModello = xfcGenerale.GetSettingDefault("DisabilitaModello", "True")
        mDisabilitaGruppo = xfcGenerale.GetSettingDefault("DisabilitaGruppo", "False")
        mDisabilitaFamiglia = xfcGenerale.GetSettingDefault("DisabilitaFamiglia", "False")
        mDisabilitaTipologia = xfcGenerale.GetSettingDefault("DisabilitaTipologia", "True")
        mDisabilitaSesso = xfcGenerale.GetSettingDefault("DisabilitaSesso", "False")

        ' The default size code "ST" has two characters and the default colour "000" has three.
        ' Both fit within the default maximum of 3 set by LunghezzaMaxTG and LunghezzaMaxCOL
        ' further down, but nothing here measures a file value against those limits.
        mTagliaDefault = xfcGenerale.GetSettingDefault("TagliaDefault", "ST")
        mColoreDefault = xfcGenerale.GetSettingDefault("ColoreDefault", "000")

        mMarchioGruppoFamigliaGerarchici = xfcGenerale.GetSettingDefault("MarchioGruppoFamigliaGerarchici", "False")

        mChiediNoteArticoli = Split(xfcGenerale.GetSettingDefault("ChiediNoteArticoli", ""), ",").ToList()

        mOPOSNomeStampante = xfcGenerale.GetSettingDefault("OPOSNomeStampante", "- NESSUNA -")

        mDeduzioniConSconti = xfcGenerale.GetSettingDefault("DeduzioniConSconti", "False")

        mEseguibileCassa = xfcGenerale.GetSettingDefault("EseguibileCassa", "c:\stfisc.exe")

        mTestataScontrinoAggiuntivo = xfcGenerale.GetSettingDefault("TestataScontrinoAggiuntivo", "COMPILARE IL CAMPO" & vbCrLf & "TestataScontrinoAggiuntivo")


        ' Each receipt text here comes as three keys: a flag, the text and a length. The three are
        ' read independently, so the text and its length are loaded even when the flag is False.
        mStampaStringaFinaleScontrinoFiscale = xfcGenerale.GetSettingDefault("StampaStringaFinaleScontrinoFiscale", "False")
        ' Like the non-fiscal heading below, this default holds two lines separated by CR LF.
        mStringaFinaleScontrinoFiscale = xfcGenerale.GetSettingDefault("StringaFinaleScontrinoFiscale", "GRAZIE PER LA PREFERENZA" & vbCrLf & "BUONA GIORNATA")
        mLunghezzaStringaFinaleScontrinoFiscale = xfcGenerale.GetSettingDefault("LunghezzaStringaFinaleScontrinoFiscale", "20")

        mStampaStringaInizialeScontrinoNonFiscale = xfcGenerale.GetSettingDefault("StampaStringaInizialeScontrinoNonFiscale", "False")
        mStringaInizialeScontrinoNonFiscale = xfcGenerale.GetSettingDefault("StringaInizialeScontrinoNonFiscale", "SCONTRINO DI CORTESIA" & vbCrLf & "BUONA SPESA")
        mLunghezzaStringaInizialeScontrinoNonFiscale = xfcGenerale.GetSettingDefault("LunghezzaStringaInizialeScontrinoNonFiscale", "20")

        mStampaBarcodeGrafico = xfcGenerale.GetSettingDefault("StampaBarcodeGrafico", "False")

        mCalcolaCMPperTagliaColore = xfcGenerale.GetSettingDefault("CalcolaCMPperTagliaColore", "False")
        mNumeroContatoreBollaProgressivoInclusiEliminati = xfcGenerale.GetSettingDefault("NumeroContatoreBollaProgressivoInclusiEliminati", "False")

        mInterfacciaTouch = xfcGenerale.GetSettingDefault("InterfacciaTouch", "False")

        mAbilitaScontoSoloDaServer = xfcGenerale.GetSettingDefault("AbilitaScontoSoloDaServer", "False")

        mElaborazioneCassaSemplice = xfcGenerale.GetSettingDefault("ElaborazioneCassaSemplice", "False")

        ' The tool path default is absolute and ends in a backslash. A value from the file keeps
        ' whatever ending it is written with.
        mSyncDradetixByTool = xfcGenerale.GetSettingDefault("SyncDradetixByTool", "False")
        mSyncDradetixByToolPath = xfcGenerale.GetSettingDefault("SyncDradetixByToolPath", "C:\MonitorNegozio\data\")

        mAbilitaSitoWeb = xfcGenerale.GetSettingDefault("AbilitaSitoWeb", "False")
        mUserNameSitoWeb = xfcGenerale.GetSettingDefault("UserNameSitoWeb", "")
        mPasswordSitoWeb = xfcGenerale.GetSettingDefault("PasswordSitoWeb", "")
        mIndirizzoSitoWeb = xfcGenerale.GetSettingDefault("IndirizzoSitoWeb", "www.ralmetix.example")

        ' The second register's settings form their own group, read independently of COMPorta and
        ' the other first-register keys. Setting one group in the file leaves the other at its
        ' defaults.
        mTipologia2Cassa = xfcGenerale.GetSettingDefault("Tipologia2Cassa", "1")
        ' By default the two registers use different ports: port 3 here and port 1 for COMPorta.
        mCassa2Seriale = xfcGenerale.GetSettingDefault("Cassa2Seriale", "3")
        ' The second register's serial line defaults to 115200 baud, 8 data bits and 1 stop bit on
        ' port 3.
        mCassa2BaudRate = xfcGenerale.GetSettingDefault("Cassa2BaudRate", "115200")
        mCassa2BitStop = xfcGenerale.GetSettingDefault("Cassa2BitStop", "1")
        mCassa2DataBit = xfcGenerale.GetSettingDefault("Cassa2DataBit", "8")
        ' The second register's parity is given as a letter, while COMParita above is a number, so
        ' the two settings do not share a format.
        mCassa2Parita = xfcGenerale.GetSettingDefault("Cassa2Parita", "P")
        ' DisplayCassaAutonomo defaults to False, but the display's port is loaded on the next
        ' line whatever the flag holds.
        mDisplayCassaAutonomo = xfcGenerale.GetSettingDefault("DisplayCassaAutonomo", "False")
        ' The display's port is a full port name, unlike COMPorta and Cassa2Seriale, which are
        ' numbers.
        mSerialePerDisplayCassaAutonomo = xfcGenerale.GetSettingDefault("SerialePerDisplayCassaAutonomo", "COM4")
        ' Both default lines are exactly 20 characters long, spaces included.
        mMessaggioVideoDefaultRiga1 = xfcGenerale.GetSettingDefault("MessaggioVideoDefaultRiga1", "    NEGOZIO DEMO    ")
        mMessaggioVideoDefaultRiga2 = xfcGenerale.GetSettingDefault("MessaggioVideoDefaultRiga2", "## BUONA GIORNATA ##")

        mSegnalaArticoliNonInStagione = xfcGenerale.GetSettingDefault("SegnalaArticoliNonInStagione", "False")

        mAbilitaPreElaborazioneOrdini = xfcGenerale.GetSettingDefault("AbilitaPreElaborazioneOrdini", "False")
        mAbilitaPreElaborazionePL = xfcGenerale.GetSettingDefault("AbilitaPreElaborazionePL", "False")
        mPreElaborazionePL = xfcGenerale.GetSettingDefault("PreElaborazionePL", "<programma di elaborazione PL>")

        mVisualizzaNegoziDisabilitatiNelleStampe = xfcGenerale.GetSettingDefault("VisualizzaNegoziDisabilitatiNelleStampe", "False")
        mFileEtichettaBarcodeGrafico = xfcGenerale.GetSettingDefault("FileEtichettaBarcodeGrafico", "")

        ' The pre-import command text and its run flag are separate keys. The text is loaded as
        ' written even when EseguiCommandPreImport is False.
        mCommandPreImport = xfcGenerale.GetSettingDefault("CommandPreImport", "")
        mEseguiCommandPreImport = xfcGenerale.GetSettingDefault("EseguiCommandPreImport", "False")

        ' This is the default query for seasons. Replacing A with Z only builds the sort key
        ' SEASON1, and the returned SEASON keeps its own text. Sorting descending on the key puts
        ' codes containing A ahead of codes that would otherwise sort above them; for example,
        ' "A1" sorts as "Z1", ahead of "P1".
        mSqlPerStagioniImportArticolo = xfcGenerale.GetSettingDefault("SqlPerStagioniImportArticolo", "SELECT DISTINCT SEASON, REPLACE(SEASON,'A','Z') AS SEASON1 FROM VMATERIAL WHERE (TIPLIS = '1I') ORDER BY SEASON1 DESC")
        ' This is the default query for brands. Each code comes with its description, and where
        ' the description is null the code itself is used.
        mSqlPerMarchiImportArticolo = xfcGenerale.GetSettingDefault("SqlPerMarchiImportArticolo", "SELECT DISTINCT VMATERIAL.SETMER, ISNULL(LOV_TVM3T.DESCRIZIONE, VMATERIAL.SETMER) AS DESCRIZIONE FROM VMATERIAL LEFT OUTER JOIN LOV_TVM3T ON VMATERIAL.SETMER = LOV_TVM3T.CODICE AND (LOV_TVM3T.SPRAS = 'IT') WHERE (VMATERIAL.SETMER IS NOT NULL) ORDER BY SETMER,DESCRIZIONE")

        mChiediNomeFileImport = xfcGenerale.GetSettingDefault("ChiediNomeFileImport", "False")
        mStringaDaSostituireImportNomeFile = xfcGenerale.GetSettingDefault("StringaDaSostituireImportNomeFile", "")

        ' Of the five import flags read from ChiediNomeFileImport down to
        ' ImportaAnagraficaPrimaDiFileBarcode, this is the only one that defaults to True.
        mFiltraDatiImportPerMarchioStagione = xfcGenerale.GetSettingDefault("FiltraDatiImportPerMarchioStagione", "True")

        mImportaTabelleDopoAnagrafica = xfcGenerale.GetSettingDefault("ImportaTabelleDopoAnagrafica", "False")

        ' The batch command text is loaded whether or not EseguiComandoBatchDopoImportazione is
        ' True. The two are independent keys.
        mEseguiComandoBatchDopoImportazione = xfcGenerale.GetSettingDefault("EseguiComandoBatchDopoImportazione", "False")
        mComandoBatchDopoImportazione = xfcGenerale.GetSettingDefault("ComandoBatchDopoImportazione", "")

        mImportaAnagraficaPrimaDiFileBarcode = xfcGenerale.GetSettingDefault("ImportaAnagraficaPrimaDiFileBarcode", "False")

        ' Size and colour code lengths both default to 3. TagliaDefault and ColoreDefault are read
        ' earlier in this sub and are not checked against these values.
        mLunghezzaMaxTG = xfcGenerale.GetSettingDefault("LunghezzaMaxTG", "3")
        mLunghezzaMaxCOL = xfcGenerale.GetSettingDefault("LunghezzaMaxCOL", "3")

        ' The eight Nascondi flags for receipts, from ScontriniNascondiNote to
        ' ScontriniNascondiApprossimazione, all default to False.
        mScontriniNascondiNote = xfcGenerale.GetSettingDefault("ScontriniNascondiNote", "False")
        mScontriniNascondiIva = xfcGenerale.GetSettingDefault("ScontriniNascondiIva", "False")
        mScontriniNascondiPrezzoAn = xfcGenerale.GetSettingDefault("ScontriniNascondiPrezzoAn", "False")
        mScontriniNascondiOperatore = xfcGenerale.GetSettingDefault("ScontriniNascondiOperatore", "False")
        mScontriniNascondiStagione = xfcGenerale.GetSettingDefault("ScontriniNascondiStagione", "False")
        mScontriniNascondiTaglia = xfcGenerale.GetSettingDefault("ScontriniNascondiTaglia", "False")
        mScontriniNascondiColore = xfcGenerale.GetSettingDefault("ScontriniNascondiColore", "False")
        mScontriniNascondiApprossimazione = xfcGenerale.GetSettingDefault("ScontriniNascondiApprossimazione", "False")
        mScontriniRighePariDispari = xfcGenerale.GetSettingDefault("ScontriniRighePariDispari", "False")
        ' The receipt grid's font size defaults to 9, while the packing-list and order grid
        ' preferences further down default to 8.
        mScontriniDimensioniFontGriglia = xfcGenerale.GetSettingDefault("ScontriniDimensioniFontGriglia", "9")

        mUsaGruppoComeReparto = xfcGenerale.GetSettingDefault("UsaGruppoComeReparto", "False")

        mFileLogo = xfcGenerale.GetSettingDefault("FileLogo", "")

        ' The default department is the text "01", with a leading zero. If this field is a String,
        ' the zero is kept. A numeric field would hold 1, so the field's type decides whether "01"
        ' and "1" are treated alike.
        mRepartoDefaultCassa = xfcGenerale.GetSettingDefault("RepartoDefaultCassa", "01")

        ' The stock web-service flag and its endpoint are independent keys. The endpoint is loaded
        ' as text even when UsaServerWebGiacenze is False.
        mUsaServerWebGiacenze = xfcGenerale.GetSettingDefault("UsaServerWebGiacenze", "False")
        mServerWebGiacenze = xfcGenerale.GetSettingDefault("ServerWebGiacenze", "http://localhost:50005/Service1.svc")

        ' 1024000 bytes is 1000 × 1024, just under one mebibyte (1048576).
        mServerWebDimensioneMassimoperRisposta = xfcGenerale.GetSettingDefault("ServerWebDimensioneMassimoperRisposta", "1024000")
        ' The key name gives the unit as seconds, and the default of 6 is stored with no
        ' conversion. By contrast, the register wait times above are named in milliseconds.
        mServerWebTimeoutAperturaSecondi = xfcGenerale.GetSettingDefault("ServerWebTimeoutAperturaSecondi", "6")

        ' The document-saving service has its own endpoint, user name, password and domain keys,
        ' separate from the stock service above and from the web-site credentials earlier in this
        ' sub.
        mUsaServerWebSalvaDocumenti = xfcGenerale.GetSettingDefault("UsaServerWebSalvaDocumenti", "False")
        mServerWebSalvaDocumenti = xfcGenerale.GetSettingDefault("ServerWebSalvaDocumenti", "http://localhost:81/Service1.svc")
        mUsernameWebSalvaDocumenti = xfcGenerale.GetSettingDefault("UsernameWebSalvaDocumenti", "nome utente")
        mPasswordWebSalvaDocumenti = xfcGenerale.GetSettingDefault("PasswordWebSalvaDocumenti", "password")
        mDominioWebSalvaDocumenti = xfcGenerale.GetSettingDefault("DominioWebSalvaDocumenti", "dominio")

        mLunghezzaTestoEtichettaCodiceArticolo = xfcGenerale.GetSettingDefault("LunghezzaTestoEtichettaCodiceArticolo", "19")

        mCentraTestoEtichetta = xfcGenerale.GetSettingDefault("CentraTestoEtichetta", "False")

        mStampaNumeroScontrino = xfcGenerale.GetSettingDefault("StampaNumeroScontrino", "False")
        mStampaBarcodeNumeroScontrino = xfcGenerale.GetSettingDefault("StampaBarcodeNumeroScontrino", "False")

        mStampaDataDiRestituzione = xfcGenerale.GetSettingDefault("StampaDataDiRestituzione", "False")
        mTestoDataDiRestituzione = xfcGenerale.GetSettingDefault("TestoDataDiRestituzione", "")

        mNumeroMassimoRigheFineScontrino = xfcGenerale.GetSettingDefault("NumeroMassimoRigheFineScontrino", "0")

        ' The retry flag defaults to False. The wait between attempts, given in minutes by its key
        ' name, defaults to 2 and is loaded whatever the flag holds.
        mTentaDiInviareScontriniNonSpediti = xfcGenerale.GetSettingDefault("TentaDiInviareScontriniNonSpediti", "False")
        mMinutiAttesaInvioScontriniNoninInviati = xfcGenerale.GetSettingDefault("MinutiAttesaInvioScontriniNoninInviati", "2")

        mCassaInvioSenzaControllo = xfcGenerale.GetSettingDefault("CassaInvioSenzaControllo", "False")

        ' Set HandShakeCOM to -1, or leave it out of the file, to have the handshake derived from
        ' TipoCassa below. Any other value is taken as written, with no range check. The text must
        ' convert to Integer, otherwise this line throws.
        Dim vHandShakeCOM As Integer = xfcGenerale.GetSettingDefault("HandShakeCOM", "-1")

        ' Only the exact value -1 starts the derivation. A 0 written in the file is kept as 0, so
        ' a file can give no handshake even to a register type that would otherwise get 1. For
        ' example, TipoCassa 2 with HandShakeCOM 0 stores 0.
        If vHandShakeCOM = -1 Then
            'derivato da tipo cassa!
            '0 Nessuno 
            '1 Xon/Xoff 
            '2 RTS/CTS 
            '3 Xon/Xoff e

            Select Case mTipoCassa
                ' Only register types 2, 11, 16, 18, 20, 21 and 22 get 1, which is Xon/Xoff in the
                ' list above. Every other type gets 0. Example: TipoCassa 11 with no HandShakeCOM
                ' in the file gives 1, and TipoCassa 12 gives 0. This relies on TipoCassa having
                ' been read earlier in this sub, and a new register type that needs a handshake
                ' has to be added to this list.
                Case 0
                    vHandShakeCOM = 0
                Case 1
                    vHandShakeCOM = 0
                Case 2
                    ' This is the branch taken when the file has neither TipoCassa nor
                    ' HandShakeCOM, because 2 is TipoCassa's own default.
                    vHandShakeCOM = 1
                Case 3
                    vHandShakeCOM = 0
                Case 4
                    vHandShakeCOM = 0
                Case 5
                    vHandShakeCOM = 0
                Case 6
                    vHandShakeCOM = 0
                Case 7
                    vHandShakeCOM = 0
                Case 8
                    vHandShakeCOM = 0
                Case 9
                    vHandShakeCOM = 0
                Case 10
                    vHandShakeCOM = 0
                Case 11
                    vHandShakeCOM = 1
                Case 12
                    vHandShakeCOM = 0
                Case 13
                    vHandShakeCOM = 0
                Case 14
                    vHandShakeCOM = 0
                Case 15
                    vHandShakeCOM = 0
                Case 16
                    vHandShakeCOM = 1
                Case 17
                    vHandShakeCOM = 0
                Case 18
                    vHandShakeCOM = 1
                Case 19
                    vHandShakeCOM = 0
                Case 20
                    vHandShakeCOM = 1
                Case 21
                    vHandShakeCOM = 1
                Case 22
                    vHandShakeCOM = 1
                Case Else
                    ' Any type above 22 or below 0 falls here and gets no handshake.
                    vHandShakeCOM = 0
            End Select
        End If

        ' Assigned only after the derivation, so mHandShakeCOM never holds -1.
        mHandShakeCOM = vHandShakeCOM

        mCarattereSeparatore = xfcGenerale.GetSettingDefault("CarattereSeparatore", "0")

        ' The five statistics slots default to 1, 2, 3, 4 and then 0, so the fifth default does
        ' not continue the sequence.
        mStatisticaScontrini1 = xfcGenerale.GetSettingDefault("StatisticaScontrini1", "1")
        mStatisticaScontrini2 = xfcGenerale.GetSettingDefault("StatisticaScontrini2", "2")
        mStatisticaScontrini3 = xfcGenerale.GetSettingDefault("StatisticaScontrini3", "3")
        mStatisticaScontrini4 = xfcGenerale.GetSettingDefault("StatisticaScontrini4", "4")
        mStatisticaScontrini5 = xfcGenerale.GetSettingDefault("StatisticaScontrini5", "0")

        mNascondiCostoSeClient = xfcGenerale.GetSettingDefault("NascondiCostoSeClient", "False")

        ' The first reset character defaults to 12 and the second and third to -1. Each is its own
        ' key, so a file can set any one of the three alone.
        mCarattereResetVideo1 = xfcGenerale.GetSettingDefault("CarattereResetVideo1", "12")
        mCarattereResetVideo2 = xfcGenerale.GetSettingDefault("CarattereResetVideo2", "-1")
        mCarattereResetVideo3 = xfcGenerale.GetSettingDefault("CarattereResetVideo3", "-1")

        mStampaScontrinoFidelity = xfcGenerale.GetSettingDefault("StampaScontrinoFidelity", "False")
        mTestoStampaScontrinoFidelity = xfcGenerale.GetSettingDefault("TestoStampaScontrinoFidelity", "")
        mChiediStagioneInImportFileDiPackingListPerAnagrafica = xfcGenerale.GetSettingDefault("ChiediStagioneInImportFileDiPackingListPerAnagrafica", "False")

        mScegliElementiInScontrinoDiCortesia = xfcGenerale.GetSettingDefault("ScegliElementiInScontrinoDiCortesia", "False")

        mScegliSempreTuttiElementiInScontrinoDiCortesia = xfcGenerale.GetSettingDefault("ScegliSempreTuttiElementiInScontrinoDiCortesia", "False")

        mStampaFidelitySe = xfcGenerale.GetSettingDefault("StampaFidelitySe", "1")

        ' All four fidelity-point warnings default to False and are read independently of
        ' StampaScontrinoFidelity above.
        mAvvisaPuntiFideDaAcquisire = xfcGenerale.GetSettingDefault("AvvisaPuntiFideDaAcquisire", "False")
        mAvvisaPuntiFideDaStornare = xfcGenerale.GetSettingDefault("AvvisaPuntiFideDaStornare", "False")
        mAvvisaPuntiFideAcquisiti = xfcGenerale.GetSettingDefault("AvvisaPuntiFideAcquisiti", "False")
        mAvvisaPuntiFideStornati = xfcGenerale.GetSettingDefault("AvvisaPuntiFideStornati", "False")

        mAbilitaPromoArticolo = xfcGenerale.GetSettingDefault("AbilitaPromoArticolo", "False")
        ' DisabilitaFornitore defaults to True, like DisabilitaModello and DisabilitaTipologia
        ' earlier in this sub.
        mDisabilitaFornitore = xfcGenerale.GetSettingDefault("DisabilitaFornitore", "True")
        mCassaCollegataInLan = xfcGenerale.GetSettingDefault("CassaCollegataInLan", "False")
        ' The register's network address and port are read even when CassaCollegataInLan is False.
        ' Each keeps its own default when absent.
        mCassaIP = xfcGenerale.GetSettingDefault("CassaIP", "")
        mCassaIPPorta = xfcGenerale.GetSettingDefault("CassaIPPorta", "")

        mVisualizzaOperazioniCassa = xfcGenerale.GetSettingDefault("VisualizzaOperazioniCassa", "False")

        ' The service check is one of the flags here that default to True. Its service name and
        ' its wait, in seconds by the key name and 30 by default, are loaded with it.
        mControllaServizioDatabase = xfcGenerale.GetSettingDefault("ControllaServizioDatabase", "True")
        mControllaServizioDatabaseNomeServizio = xfcGenerale.GetSettingDefault("ControllaServizioDatabaseNomeServizio", "MSSQL$SQLEXPRESS")
        mControllaServizioDatabaseSecondiDiAttesa = xfcGenerale.GetSettingDefault("ControllaServizioDatabaseSecondiDiAttesa", "30")

        mDisplayCassaIntegrato = xfcGenerale.GetSettingDefault("DisplayCassaIntegrato", "False")

        mEdiposChiediENQSoloInizio = xfcGenerale.GetSettingDefault("EdiposChiediENQSoloInizio", "False")
        mEdiposDisattivaENQ = xfcGenerale.GetSettingDefault("EdiposDisattivaENQ", "False")

        mControlloAnnoDataFiscale2Caratteri = xfcGenerale.GetSettingDefault("ControlloAnnoDataFiscale2Caratteri", "False")

        mStampaEtichettaSeparatore = xfcGenerale.GetSettingDefault("StampaEtichettaSeparatore", "False")
        mFileSeparatoreEtichettaBarcode = xfcGenerale.GetSettingDefault("FileSeparatoreEtichettaBarcode", "")
        mFileSeparatoreEtichettaBarcodeGrafico = xfcGenerale.GetSettingDefault("FileSeparatoreEtichettaBarcodeGrafico", "")

        mStampaEtichetteAggiungiPercentuale = xfcGenerale.GetSettingDefault("StampaEtichetteAggiungiPercentuale", "False")
        mStampaEtichettePercentuale = xfcGenerale.GetSettingDefault("StampaEtichettePercentuale", "0")

        ' The export path and the ask flag are read even when EsportaFileInventario is False.
        mEsportaFileInventario = xfcGenerale.GetSettingDefault("EsportaFileInventario", "False")
        mEsportaFileInventarioChiedi = xfcGenerale.GetSettingDefault("EsportaFileInventarioChiedi", "False")
        mEsportaFileInventarioPath = xfcGenerale.GetSettingDefault("EsportaFileInventarioPath", "")

        ' The automatic import's path and its bill-use flag are loaded regardless of
        ' ImportFileInventarioAutomatico.
        mImportFileInventarioAutomatico = xfcGenerale.GetSettingDefault("ImportFileInventarioAutomatico", "False")
        mImportFileInventarioAutomaticoUsaNelleBolle = xfcGenerale.GetSettingDefault("ImportFileInventarioAutomaticoUsaNelleBolle", "False")
        mImportFileInventarioAutomaticoPath = xfcGenerale.GetSettingDefault("ImportFileInventarioAutomaticoPath", "")

        mOrdineCreaProgressivoAutomatico = xfcGenerale.GetSettingDefault("OrdineCreaProgressivoAutomatico", "False")

        ' The register-specific flags from here to CassaFasyScontiSenzaSeparatoreDecimale are read
        ' for every register type. TipoCassa does not decide which of them are loaded.
        mCassaEpsonChiudiScontrinoConcomando = xfcGenerale.GetSettingDefault("CassaEpsonChiudiScontrinoConcomando", "True")
        mCassaEpsonApricon88 = xfcGenerale.GetSettingDefault("CassaEpsonApricon88", "False")
        mCassaEpsonApricon85 = xfcGenerale.GetSettingDefault("CassaEpsonApricon85", "False")
        mCassaEpsonNonControllareRisposta = xfcGenerale.GetSettingDefault("CassaEpsonNonControllareRisposta", "False")

        mCassaFasyScontiSenzaSeparatoreDecimale = xfcGenerale.GetSettingDefault("CassaFasyScontiSenzaSeparatoreDecimale", "False")

        mImportFileTXTPLValorizzaBarcodeVuoti = xfcGenerale.GetSettingDefault("ImportFileTXTPLValorizzaBarcodeVuoti", "False")
        mImportPLComeOutlet = xfcGenerale.GetSettingDefault("ImportPLComeOutlet", "False")

        mColoreFinestre = xfcGenerale.GetSettingDefault("ColoreFinestre", "0")

        mOutletValoreScontoDefaultCreazioneDoc = xfcGenerale.GetSettingDefault("OutletValoreScontoDefaultCreazioneDoc", "30")

        mFileEtichettaOutlet = xfcGenerale.GetSettingDefault("FileEtichettaOutlet", "")
        mAbilitaFileEtichettaOutlet = xfcGenerale.GetSettingDefault("AbilitaFileEtichettaOutlet", "False")
        mAbilitaFileSeparatoreSecondaEtichetta = xfcGenerale.GetSettingDefault("AbilitaFileSeparatoreSecondaEtichetta", "False")
        mFileSeparatoreSecondaEtichetta = xfcGenerale.GetSettingDefault("FileSeparatoreSecondaEtichetta", "")
        mDesVarSegnalazioneDoppia = xfcGenerale.GetSettingDefault("DesVarSegnalazioneDoppia", "True")

        ' These grid preferences follow the same form as the receipt ones above, an
        ' alternating-rows flag and a font size, here with a default size of 8.
        mPreferenzePLRigheParieDispari = xfcGenerale.GetSettingDefault("PreferenzePLRigheParieDispari", "False")
        mPreferenzePLDimensioniFont = xfcGenerale.GetSettingDefault("PreferenzePLDimensioniFont", "8")

        mPreferenzeOrdiniRigheParieDispari = xfcGenerale.GetSettingDefault("PreferenzeOrdiniRigheParieDispari", "False")
        mPreferenzeOrdiniDimensioniFont = xfcGenerale.GetSettingDefault("PreferenzeOrdiniDimensioniFont", "8")
        mPreferenzeOrdiniPLVisualizzaGruppo = xfcGenerale.GetSettingDefault("PreferenzeOrdiniPLVisualizzaGruppo", "False")
        mPreferenzeOrdiniPLVisualizzaReparto = xfcGenerale.GetSettingDefault("PreferenzeOrdiniPLVisualizzaReparto", "False")
        mPreferenzeOrdiniPLVisualizzaFamiglia = xfcGenerale.GetSettingDefault("PreferenzeOrdiniPLVisualizzaFamiglia", "False")

        mRecapitoMail = xfcGenerale.GetSettingDefault("RecapitoMail", "")
        mSmtpAddress = xfcGenerale.GetSettingDefault("SmtpAddress", "")
        ' SmtpPort defaults to 0 and SMTPTipoCrittografia, further down, to -2. Neither value is
        ' checked against a range when it is loaded.
        mSmtpPort = xfcGenerale.GetSettingDefault("SmtpPort", "0")
        mSmtpSSLEnable = xfcGenerale.GetSettingDefault("SmtpSSLEnable", "False")
        mSmtpUser = xfcGenerale.GetSettingDefault("SmtpUser", "")
        mSmtpPassword = xfcGenerale.GetSettingDefault("SmtpPassword", "")
        ' These three keys are InviaMailBollaAlCliente, InviaMailBollaAlNegozio and
        ' InviaMailBollaAlMittente, which differ from the field names.
        mInviaMailBollaClienteDestinatario = xfcGenerale.GetSettingDefault("InviaMailBollaAlCliente", "False")
        mInviaMailBollaNegozioDestinatario = xfcGenerale.GetSettingDefault("InviaMailBollaAlNegozio", "False")
        mInviaMailBollaNegozioMittente = xfcGenerale.GetSettingDefault("InviaMailBollaAlMittente", "False")
        mOggettoMailBolla = xfcGenerale.GetSettingDefault("OggettoMailBolla", "")
        mCorpoMailBolla = xfcGenerale.GetSettingDefault("CorpoMailBolla", "")
        mInviaMailPL = xfcGenerale.GetSettingDefault("InviaMailPL", "False")
        mOggettoMailPL = xfcGenerale.GetSettingDefault("OggettoMailPL", "")
        mCorpoMailPL = xfcGenerale.GetSettingDefault("CorpoMailPL", "")
        mSMTPTipoCrittografia = xfcGenerale.GetSettingDefault("SMTPTipoCrittografia", "-2")

        mPLCaricaSoloListinoConPrezzoECostoNoZero = xfcGenerale.GetSettingDefault("PLCaricaSoloListinoConPrezzoECostoNoZero", "False")

        mGiacenzeWEBAncheNegativi = xfcGenerale.GetSettingDefault("GiacenzeWEBAncheNegativi", "False")

        mStampaEtichetteDuplicaRigaPerQuantita = xfcGenerale.GetSettingDefault("StampaEtichetteDuplicaRigaPerQuantita", "False")

        ' The receipt amount ceiling defaults to 1000000, a hundred times the 10000 default of
        ' MaxPrezzoRiga.
        mScontriniImportoMassimo = xfcGenerale.GetSettingDefault("ScontriniImportoMassimo", "1000000")

        mScontriniControllaMarchio = xfcGenerale.GetSettingDefault("ScontriniControllaMarchio", "True")

        mBarcodeAssociatoAPiuArticoli = xfcGenerale.GetSettingDefault("BarcodeAssociatoAPiuArticoli", "True")

        mStornaRigheDaScontrinoDiCortesia = xfcGenerale.GetSettingDefault("StornaRigheDaScontrinoDiCortesia", "True")

        mStampaBarcodeOrdinamentoPerRiga = xfcGenerale.GetSettingDefault("StampaBarcodeOrdinamentoPerRiga", "False")

        mCassaModalitaRT = xfcGenerale.GetSettingDefault("CassaModalitaRT", "False")

        mProgrammaTastieraAVideo = xfcGenerale.GetSettingDefault("ProgrammaTastieraAVideo", "OPK")

        mBolleStampaPreConto = xfcGenerale.GetSettingDefault("BolleCodicePreConto", "False")
        mBolleStampaCodicePreConto = xfcGenerale.GetSettingDefault("BolleStampaCodicePreConto", "")

        mCassaMatricolaFiscale = xfcGenerale.GetSettingDefault("CassaMatricolaFiscale", "")
        mCassaNomeFileScontrino = xfcGenerale.GetSettingDefault("CassaNomeFileScontrino", "scontrino.inp")

        mRCHIntestaFileScontrino = xfcGenerale.GetSettingDefault("RCHIntestaFileScontrino", "True")
        mRCHLanconAck = xfcGenerale.GetSettingDefault("RCHLanconAck", "True")
        mRCHUsaMultidriver = xfcGenerale.GetSettingDefault("RCHUsaMultidriver", "True")

        ' The two timeout coefficients, this one and CoefficenteTimeoutOperazioniLunghe further
        ' down, default to 1 and 3 and are stored independently.
        mCoefficenteTimeoutReso = xfcGenerale.GetSettingDefault("CoefficenteTimeoutReso", "1")

        mEDIPOSNonChiedereTotaliInChiusura = xfcGenerale.GetSettingDefault("EDIPOSNonChiedereTotaliInChiusura", "False")

        mCassaStampaRiferimentiArticolo = xfcGenerale.GetSettingDefault("CassaStampaRiferimentiArticolo", "False")

        mKitAbilita = xfcGenerale.GetSettingDefault("KitAbilita", "False")

        mColoraGiacenza = xfcGenerale.GetSettingDefault("ColoraGiacenza", "True")

        mAbilitaCambioFasciaPrezzo = xfcGenerale.GetSettingDefault("AbilitaCambioFasciaPrezzo", "True")

        mUsaBarcodeScontrino = xfcGenerale.GetSettingDefault("UsaBarcodeScontrino", "False")
        ' The default is taken from IDNegozio at this point, after the IDNegozio key has been
        ' loaded earlier in this sub. Moving this line above that read may change the default
        ' prefix.
        mPrefissoBarcodeScontrino = xfcGenerale.GetSettingDefault("PrefissoBarcodeScontrino", IDNegozio)

        mControllaPrezzoResoRtConIDArticolo = xfcGenerale.GetSettingDefault("ControllaPrezzoResoRtConIDArticolo", "True")

        mCambioPrezzoSyncAbilitato = xfcGenerale.GetSettingDefault("CambioPrezzoSyncAbilitato", "False")
        ' The default names a field as a dotted pair. It is stored as one text, and nothing here
        ' splits it.
        mCambioPrezzoSyncCampo = xfcGenerale.GetSettingDefault("CambioPrezzoSyncCampo", "Articolo.Prezzo")

        mCassaOlivettiSubtotale1028 = xfcGenerale.GetSettingDefault("CassaOlivettiSubtotale1028", "False")

        mOlivettiPagamentoGestionale = xfcGenerale.GetSettingDefault("OlivettiPagamentoGestionale", "False")

        mRCHConfermaRispostaAck = xfcGenerale.GetSettingDefault("RCHConfermaRispostaAck", "False")

        mRCHForzaChiusuraTotaleContante = xfcGenerale.GetSettingDefault("RCHForzaChiusuraTotaleContante", "False")

        mCoefficenteTimeoutOperazioniLunghe = xfcGenerale.GetSettingDefault("CoefficenteTimeoutOperazioniLunghe", "3")

        mPostElaboraClient = xfcGenerale.GetSettingDefault("PostElaboraClient", "False")
        mPostElaboraClientFile = xfcGenerale.GetSettingDefault("PostElaboraClientFile", "")

        mEsportaSempreTuttaAnagraficaArticolo = xfcGenerale.GetSettingDefault("EsportaSempreTuttaAnagraficaArticolo", "False")

        mTouchAbilitato = xfcGenerale.GetSettingDefault("TouchAbilitato", "True")

        mImportRettificheAbilita = xfcGenerale.GetSettingDefault("ImportRettificheAbilita", "True")
        ' The header query and the row query are separate keys. Like the other import queries
        ' above, each is stored verbatim.
        mImportRettificheQryTestata = xfcGenerale.GetSettingDefault("ImportRettificheQryTestata", "")
        mImportRettificheQryRighe = xfcGenerale.GetSettingDefault("ImportRettificheQryRighe", "")

        ' These four values are set in code and cannot be changed from the file.
        mQuantitaDecimale = True
        mUMChiediQta = "KG"
        mUMRichiediQtaDecimale = False
        mBilanciaAttiva = True

        ' Randomize seeds the generator from the system timer, so the number differs between runs.
        ' Rnd is always below 1, so Int(99 * Rnd()) ranges from 0 to 98; for example, Rnd 0.5
        ' gives 49. The number is drawn once per start and is not written to the file.
        Randomize()
        mCassaIdProgressivo = Int(99 * Rnd())
        ' Reading from the file resumes here. The random progressive number just above does not
        ' depend on any setting.
        mGetPrezzoDaListino = xfcGenerale.GetSettingDefault("GetPrezzoDaListino", "True")
        mGetPrezzoAnagraficaDaListino = xfcGenerale.GetSettingDefault("GetPrezzoAnagraficaDaListino", "True")

        mStampaEtichettePrezziModificati = xfcGenerale.GetSettingDefault("StampaEtichettePrezziModificati", "False")

        mDividiDescrEtichettaMax4 = xfcGenerale.GetSettingDefault("DividiDescrEtichettaMax4", "True")
        ' The description-splitting flag defaults to True and the character count to 12. The two
        ' keys are independent, so the count is loaded even when the flag is False.
        mDividiDescrEtichettaCaratteriMax = xfcGenerale.GetSettingDefault("DividiDescrEtichettaCaratteriMax", "12")

        mSogliaAvvisoStampaEtichette = xfcGenerale.GetSettingDefault("SogliaAvvisoStampaEtichette", "5")

        mTERMICAStampaCommessa = xfcGenerale.GetSettingDefault("TERMICAStampaCommessa", "False")
        mTERMICANomeStampante = xfcGenerale.GetSettingDefault("TERMICANomeStampante", "POS-80C")

        mScontriniSalvaTavoli = xfcGenerale.GetSettingDefault("ScontriniSalvaTavoli", "False")
        ' The default folder name is relative and contains a space. Like the other relative
        ' defaults, it is resolved against the current directory, not the program's folder.
        mScontriniPathTavoli = xfcGenerale.GetSettingDefault("ScontriniPathTavoli", "CARTELLA SCONTRINI")
        mScontriniApriTouchAllAvvio = xfcGenerale.GetSettingDefault("ScontriniApriTouchAllAvvio", "True")
        mScontriniInizializzaTavoliSeVuoti = xfcGenerale.GetSettingDefault("ScontriniInizializzaTavoliSeVuoti", "False")

        mPermettiDisabilitazioneStampaFiscale = xfcGenerale.GetSettingDefault("PermettiDisabilitazioneStampaFiscale", "False")

        mMostraStampaAnalisi = xfcGenerale.GetSettingDefault("MostraStampaAnalisi", "False")
        mScontoMassimoInterfaccia = xfcGenerale.GetSettingDefault("ScontoMassimoInterfaccia", "40")

        mEdiposViaTCP = xfcGenerale.GetSettingDefault("EdiposViaTCP", "False")

        ' Both payment numbers default to 0. They are loaded as separate keys, so a file can set
        ' one without the other.
        mCASSANumeroPagamentoElettronico = xfcGenerale.GetSettingDefault("CASSANumeroPagamentoElettronico", "0")
        mCASSANumeroPagamentoContante = xfcGenerale.GetSettingDefault("CASSANumeroPagamentoContante", "0")

        ' This department number defaults to 3 and is read independently of the IVA rate near the
        ' top of this sub, even though that rate also defaults to 22.
        mCASSAReparoIva22 = xfcGenerale.GetSettingDefault("CASSAReparoIva22", "3")

        ' Releases the settings reader before the file is opened again; nothing below reads
        ' through it.
        xfcGenerale = Nothing

        ' The departments are built from the whole configuration element rather than from single
        ' keys, so the file is loaded again here as a plain XmlDocument. Load throws if the file
        ' is missing or is not well-formed XML. All the settings above are already assigned by
        ' then.
        vxdcDoccument = New System.Xml.XmlDocument
        ' This path must match the one opened at the start of this sub; both are built the same
        ' way from PathCartellaFileXML.
        vxdcDoccument.Load(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
        ' Takes the first configuration element in document order. If the file has none, the
        ' indexer returns Nothing and Reparti receives Nothing.
        mReparti = New Scontrino.Reparti(vxdcDoccument.GetElementsByTagName("configuration")(0))
    End Sub

End Class
End Namespace
