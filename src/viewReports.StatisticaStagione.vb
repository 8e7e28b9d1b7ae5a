' Builds the SQL for the season statistics report on the viewReports form.
' RitornaStringaSqlStampaStatisticaStagione parses a semicolon-separated options string and writes
' description lines into COP.Opzioni. It then calls creaTabelleTmpStagione and returns a grouped
' SELECT over #tmpFinale, joined to article, shop, customer, VAT and lookup tables. The fields
' below must be set before the call. cancellaTabelleTmp drops the same temp tables, and because
' they are local temp tables they exist only in the session that created them.
Imports System.Data.SqlClient
Imports DorvoRio.fendalia
Imports DorvoRio.Manager

Imports Microsoft.SqlServer
Imports Microsoft.SqlServer.Management
Imports Microsoft.SqlServer.Management.Common

Partial Public Class viewReports
	Inherits viewBase


#Region "Dichiarazioni"

	''' <summary>
	''' Start of the highlight period, read as eight characters: four for the year, then two for the
	''' month, then two for the day. It is parsed only when blnIncludePeriodo is True.
	''' </summary>
	Private DTdaPeriodo As String
	''' <summary>
	''' End of the highlight period, in the same eight-character year, month, day form as
	''' DTdaPeriodo.
	''' </summary>
	Private DTaPeriodo As String

	''' <summary>
	''' Overwritten from the fourth options field. When True, ValoreRimanenza becomes Rimanenza
	''' times Articolo.Prezzo instead of RimanenzaCosto, and the flag is also passed to
	''' creaTabelleTmpStagione.
	''' </summary>
	Private blnStampaConPrezzoDiVendita As Boolean
	''' <summary>
	''' "Codice" orders articles by code and then description; any other value orders by description
	''' first.
	''' </summary>
	Private strOrdinamento As String

	''' <summary>
	''' Each of Marchio, Fascia, Reparto, Gruppo and Famiglia found here adds code and description
	''' columns, a LEFT JOIN, GROUP BY terms and ORDER BY terms. The list must not be Nothing,
	''' because Contains is called on it.
	''' </summary>
	Private lstRaggruppamenti As List(Of String)

	''' <summary>
	''' Inside RitornaStringaSqlStampaStatisticaStagione, the parameter with the same name hides
	''' this field, so the HAVING clause there follows the argument.
	''' </summary>
	Private blnStampaSoloArticoliVendutiNelPeriodo As Boolean

#End Region

#Region "Stagione"

	'' Aggiunto in caso di moltissimi articoli e la stampa del catalogo stagione con foto
	Private Sub cancellaTabelleTmp()
		' Any failure is swallowed, so a missing connection or table never stops the caller.
		Try
			Dim cnnConnection As SqlClient.SqlConnection = common.SQLDatabase.getDefaultOpenConnection
			' ServerConnection is used because its ExecuteNonQuery splits the script on GO lines
			' and runs each batch separately.
			Dim Sqs As ServerConnection = New ServerConnection(cnnConnection)
			Dim strQuery As String
			' Each IF EXISTS checks tempdb before dropping its table, so a table that was never
			' created raises no error.
			strQuery = "IF EXISTS (SELECT * FROM tempdb..sysobjects WHERE id=OBJECT_ID('tempdb..#tmpVenduto')) " & _
						"DROP TABLE #tmpVenduto" & vbCrLf & "GO" & vbCrLf & _
						 "IF EXISTS (SELECT * FROM tempdb..sysobjects WHERE id=OBJECT_ID('tempdb..#tmpStagione')) " & _
						"DROP TABLE #tmpStagione" & vbCrLf & "GO " & vbCrLf & _
						"IF EXISTS (SELECT * FROM tempdb..sysobjects WHERE id=OBJECT_ID('tempdb..#tmpNoStagione')) " & _
						"DROP TABLE #tmpNoStagione " & vbCrLf & "GO " & vbCrLf & _
						"IF EXISTS (SELECT * FROM tempdb..sysobjects WHERE id=OBJECT_ID('tempdb..#tmpFinale')) " & _
						"DROP TABLE #tmpFinale" & vbCrLf & "GO " & vbCrLf & _
						"IF EXISTS (SELECT * FROM tempdb..sysobjects WHERE id=OBJECT_ID('tempdb..#tmpClienti')) " & _
						"DROP TABLE #tmpClienti" & vbCrLf & "GO" & vbCrLf & _
						"IF EXISTS (SELECT * FROM tempdb..sysobjects WHERE id=OBJECT_ID('tempdb..#tmpGiacenza')) " & _
						"DROP TABLE #tmpGiacenza" & vbCrLf & "GO" & vbCrLf & _
						"IF EXISTS (SELECT * FROM tempdb..sysobjects WHERE id=OBJECT_ID('tempdb..#tmpGiacNegozio')) " & _
						"DROP TABLE #tmpGiacNegozio" & vbCrLf & "GO" & vbCrLf & _
							"IF EXISTS (SELECT * FROM tempdb..sysobjects WHERE id=OBJECT_ID('tempdb..#tmpArticolo')) " & _
						"DROP TABLE #tmpArticolo" & vbCrLf & "GO" & vbCrLf
			Sqs.ExecuteNonQuery(strQuery)
		Catch ex As Exception
			' Non faccio nulla
		End Try
	End Sub

	''' <summary>
	''' The ByRef optionals receive values parsed from strFiltriAggiuntivi, so the caller can read
	''' back the cost type, minimum stock, summary type and layout.
	''' </summary>
	Private Function RitornaStringaSqlStampaStatisticaStagione(ByVal blnIncludePeriodo As Boolean, _
															 Optional ByVal strFiltriAggiuntivi As String = "", _
															 Optional ByRef strTipoCosto As String = "CMP", _
															 Optional ByRef scortaminima As Integer = 0, _
															 Optional ByVal blnStampaSoloArticoliVendutiNelPeriodo As Boolean = False, _
															 Optional ByRef strTipoRiepilogo As String = "Nessuno", _
															 Optional ByRef bLayoutOrizzontale As Boolean = False) As String
		Dim strNegoziClienti As String = "" ' stringa dei clienti '
		Dim strStringaSql As String = ""
		' Stays empty unless blnUsaFiltriGenerali is set, and an empty filter means no WHERE
		' clause is emitted.
		Dim strFiltroSql As String = "" ' filtro generale sulle vendite (es: SOSP or MP )
		' Set from the third options field. It decides whether costs gain VAT or the price loses
		' it.
		Dim blnIncludiIvaCosto As Boolean = False

		Try

			' Builds an OR chain with quotes doubled, then cuts the trailing " OR " (4
			' characters). For shops A and B this gives " (IDNegozio = 'A' OR IDNegozio = 'B' ) ".
			If NegoziClienti.Count <> 0 Then
				For Each strIdNegoziCliente As String In NegoziClienti
					strNegoziClienti &= "IDNegozio = '" & Replace(strIdNegoziCliente, "'", "''") & "' OR "
				Next

				strNegoziClienti = " (" & strNegoziClienti.Substring(0, strNegoziClienti.Length - 4) & " ) "

			End If


			' Expected fields are cost type;minimum stock;VAT on cost;sale price;summary
			' type;layout, for example "CA;5;True;False;Negozio;True". If there are fewer fields,
			' GetValue throws and the catch keeps the values parsed so far. A field that fails to
			' parse becomes 0 or False.
			Try
				blnIncludiIvaCosto = False
				If strFiltriAggiuntivi <> "" Then
					Dim strFiltri() As String = strFiltriAggiuntivi.Split(Char.Parse(";"))
					strTipoCosto = strFiltri.GetValue(0).ToString
					Integer.TryParse(strFiltri.GetValue(1).ToString, scortaminima)
					Boolean.TryParse(strFiltri.GetValue(2).ToString, blnIncludiIvaCosto)
					Boolean.TryParse(strFiltri.GetValue(3).ToString, blnStampaConPrezzoDiVendita)
					strTipoRiepilogo = strFiltri.GetValue(4)
					Boolean.TryParse(strFiltri.GetValue(5), bLayoutOrizzontale)
				End If
			Catch ex As Exception

			End Try
			' Stringa filtri generali
			If blnUsaFiltriGenerali Then
				' metto : "standard", ma è un valore nullo in quanto prendo solo i filtri non standard. così
				' la funzione ritorno la striga senza l'opzione standard.
				strFiltroSql = mngFiltro.RitornaStringaSql(False, "Standard", "Articolo")
			End If


			Dim dataDa, dataA As Date
			' DTda and DTa are read in the same eight-character form. Seasonal mode describes
			' Anno, Stagione and both bounds; otherwise only the end date is described.
			If bnlStampaStagionale = True Then
				If COP.Opzioni <> "" Then COP.Opzioni = vbCrLf
				COP.Opzioni = "Stampa per la stagione " & Anno & Stagione & " dalla data " & DateSerial(DTda.Substring(0, 4), DTda.Substring(4, 2), DTda.Substring(6, 2)).ToShortDateString & " alla data " & DateSerial(DTa.Substring(0, 4), DTa.Substring(4, 2), DTa.Substring(6, 2)).ToShortDateString & " "
			Else
				If COP.Opzioni <> "" Then COP.Opzioni = vbCrLf
				COP.Opzioni = "Stampa alla data " & DateSerial(DTa.Substring(0, 4), DTa.Substring(4, 2), DTa.Substring(6, 2)).ToShortDateString & " "
			End If

			If blnIncludePeriodo = True Then
				' aggiungo stringa dati da data al dalla data al
				If COP.Opzioni <> "" Then COP.Opzioni = vbCrLf
				COP.Opzioni = "Evidenzia i dati dalla data " & DateSerial(DTdaPeriodo.Substring(0, 4), DTdaPeriodo.Substring(4, 2), DTdaPeriodo.Substring(6, 2)).ToShortDateString & " alla data " & DateSerial(DTaPeriodo.Substring(0, 4), DTaPeriodo.Substring(4, 2), DTaPeriodo.Substring(6, 2)).ToShortDateString() & " "
			End If

			If COP.Opzioni <> "" Then COP.Opzioni = vbCrLf
			' The threshold comes from CFGManager.SogliaReportStatVenduto.
			COP.Opzioni = "Evidenzia le righe di vendita con percentuale di vendita superiore al " & CFGManager.SogliaReportStatVenduto & "% "

			' Only CM, CA and CMP add a description line; any other cost type adds none.
			Select Case strTipoCosto
				Case "CM"
					If COP.Opzioni <> "" Then COP.Opzioni = vbCrLf
					COP.Opzioni = "Calcola i dati in valore al costo del Movimento"
				Case "CA"
					If COP.Opzioni <> "" Then COP.Opzioni = vbCrLf
					COP.Opzioni = "Calcola i dati in valore al costo Attuale"
				Case "CMP"
					If COP.Opzioni <> "" Then COP.Opzioni = vbCrLf
					COP.Opzioni = "Calcola i dati in valore al costo Medio Ponderato"
			End Select


			' RIEMPIMENTO TABELLE STAGIONE

			creaTabelleTmpStagione(bnlStampaStagionale, blnIncludePeriodo, strFiltroSql, blnIncludiIvaCosto, blnStampaConPrezzoDiVendita)


			' RIEMPIMENTO TABELLE STAGIONE

			Dim strTipoCostoFinale, strGroupbyRiepilogo As String

			' The summary type fills the IDNegozio and Citta columns. Negozio groups per shop with
			' the shop's city, and Societa groups per customer with the customer's city.
			If strTipoRiepilogo = "Negozio" Then
				' The shop label joins the shop id, the shop description and the customer name, so
				' each shop prints as one heading.
				strTipoCostoFinale = "[#tmpFinale].IdNegozio + ' ' + Negozio.Descrizione + ' - ' + Cliente.RagioneSociale"
				strGroupbyRiepilogo = "Negozio.Citta"
			ElseIf strTipoRiepilogo = "Societa" Then
				strTipoCostoFinale = "Cliente.RagioneSociale"
				strGroupbyRiepilogo = "Cliente.Citta"
			Else
				' With the constants 'tutti' and '', every row falls into one summary group. The
				' GROUP BY builder skips these constants by comparing against these exact strings.
				strTipoCostoFinale = "'tutti'"
				' When blnIncludiIvaCosto is set, costs are multiplied by (100 + rate)/100, using
				' tblIva.prc_iva or else CFGManager.IVA; otherwise Prezzo is divided by the same
				' factor. At rate 22, a cost of 100 becomes 122, and a price of 122 becomes 100,
				' so cost and price share one VAT basis. QtaPrecedente is previous availability
				' minus previous sales, with NULL counted as 0.
				strGroupbyRiepilogo = "''"
			End If

			' Fa la Group By sulla stagione====================================================================================================================
			strStringaSql = "SELECT " & _
								strTipoCostoFinale & " AS IDNegozio, " & _
								strGroupbyRiepilogo & " AS Citta, " & _
								"Articolo.Taglia, Coalesce(col.Descrizione,Articolo.Colore) as DesColore ,Articolo.Colore , " & _
								 " Articolo.Articolo , Articolo.Descrizione as DescArticolo, " & _
								"MAX(Articolo.StampaInStagione) AS StampaInStagione, " & _
								" AVG(Articolo.Costo" & IIf(blnIncludiIvaCosto, " * ( 100 + ISNULL(tblIva.prc_iva," & CFGManager.IVA & ")) / 100", " ") & ") AS Costo, " & _
								" AVG(Articolo.CMP" & IIf(blnIncludiIvaCosto, " * ( 100  + ISNULL(tblIva.prc_iva," & CFGManager.IVA & ")) / 100", " ") & ") AS CMP, " & _
								" AVG(Costo" & IIf(blnIncludiIvaCosto, " * ( 100 + PercIva) / 100", " ") & ") AS CM, " & _
								" AVG(Articolo.Prezzo" & IIf(blnIncludiIvaCosto, " ", " * 100 / ( 100  + ISNULL(tblIva.prc_iva," & CFGManager.IVA & "))") & ") AS Prezzo, " & _
								" SUM(Carico) AS Carico, " & _
								"SUM(Scarico) AS Scarico, " & _
								"SUM(Venduto) AS Venduto, " & _
								"SUM(VendutoPrezzo) AS VendutoPrezzoImponibile, " & _
								"SUM(VendutoCosto) " & _
								" AS VendutoCostoImponibile, " & _
								"SUM(PackingList) AS PackingList, " & _
								"SUM(Disponibilita) AS Disponibilita, " & _
								"SUM(DisponibilitaCosto) " & _
								" AS DisponibilitaCostoImponibile, " & _
								"SUM(PlFuture) AS QtaSuccessiva, " & _
								"SUM(PlFutureCosto) AS QtaSuccessivaImponibile, " & _
								"SUM(ISNULL(DispPrecedente,0)) " & _
								" - SUM(ISNULL(VendutoPrecedente,0)) AS QtaPrecedente, " & _
								"SUM(DispPrecedenteCosto) - SUM(VendutoPrecedenteCosto) AS QtaPrecedenteImponibile, " & _
								"SUM(Ordinato) AS Ordinato, " & _
								IIf(lstRaggruppamenti.Contains("Marchio"), " Articolo.Marchio, tblMarchio.Descrizione AS DescMarchio, ", "") & _
								IIf(lstRaggruppamenti.Contains("Fascia"), " Articolo.Fascia, tblFascia.Descrizione AS DescFascia, ", "") & _
								IIf(lstRaggruppamenti.Contains("Reparto"), " Articolo.Reparto, tblReparto.Descrizione AS DescReparto, ", "") & _
								IIf(lstRaggruppamenti.Contains("Gruppo"), " Articolo.Gruppo, tblGruppo.Descrizione AS DescGruppo, ", "") & _
								IIf(lstRaggruppamenti.Contains("Famiglia"), " Articolo.Famiglia, tblFamiglia.Descrizione AS DescFamiglia, ", "") & _
								" SUM(Rimanenza) as Rimanenza, " & _
									IIf(blnStampaConPrezzoDiVendita, " SUM(Rimanenza * Articolo.Prezzo) as ValoreRimanenza, ", " SUM(RimanenzaCosto) as ValoreRimanenza, ") & _
								" sum(QtaPeriodo) as QtaPeriodo, " & _
								"sum(QtaPeriodoCosto) as QtaPeriodoCosto, " & _
								"sum(QtaPeriodoPrezzo) as QtaPeriodoPrezzo  " & _
								",sum(QtaVendPrec) as RimanzaQtaVendite, " & _
								"sum(ValVendPrec)  as RimanzaCostoVendite, " & _
								"sum(PrzVendPrec)  as RimanzaPrezzoVendite, " & _
								"sum(QtaScarPrec) as RimanzaQtaScarico, " & _
								"sum(ValScarPrec)  as RimanzaCostoScarico " & _
								" FROM " & _
								"[#tmpFinale]" & _
								" INNER JOIN Articolo ON [#tmpFinale].IdArticolo = Articolo.IDArticolo INNER JOIN " & _
								" Negozio ON [#tmpFinale].IdNegozio = Negozio.IDNegozio" & _
								" LEFT OUTER JOIN tblIva ON Articolo.Iva = tblIva.cod_iva" & _
								" LEFT JOIN Cliente ON Negozio.IDCliente = Cliente.IDCliente" & _
								" LEFT JOIN tblColore  as col ON Articolo.Colore = col.Codice" & _
								" LEFT JOIN tblTaglia  as tgl ON Articolo.taglia = tgl.Codice" & _
								IIf(lstRaggruppamenti.Contains("Famiglia"), " LEFT OUTER JOIN tblFamiglia ON tblFamiglia.Codice = Articolo.Famiglia ", "") & _
							IIf(lstRaggruppamenti.Contains("Gruppo"), " LEFT OUTER JOIN tblGruppo ON Articolo.Gruppo = tblGruppo.Codice ", "") & _
							IIf(lstRaggruppamenti.Contains("Reparto"), " LEFT OUTER JOIN tblReparto ON Articolo.Reparto = tblReparto.Codice ", "") & _
							IIf(lstRaggruppamenti.Contains("Fascia"), " LEFT OUTER JOIN tblFascia ON Articolo.Fascia = tblFascia.Codice ", "") & _
							IIf(lstRaggruppamenti.Contains("Marchio"), " LEFT OUTER JOIN tblMarchio ON Articolo.Marchio = tblMarchio.Codice ", "") & _
							IIf(strFiltroSql <> "", " WHERE ", "") & strFiltroSql & "  GROUP BY " & _
									IIf(strTipoCostoFinale <> "'tutti'", strTipoCostoFinale & ", ", "") & _
									IIf(strGroupbyRiepilogo <> "''", strGroupbyRiepilogo & ", ", "") & _
										IIf(lstRaggruppamenti.Contains("Marchio"), " Articolo.Marchio, tblMarchio.Descrizione , ", "") & _
										IIf(lstRaggruppamenti.Contains("Fascia"), " Articolo.Fascia, tblFascia.Descrizione , ", "") & _
										IIf(lstRaggruppamenti.Contains("Reparto"), " Articolo.Reparto, tblReparto.Descrizione , ", "") & _
										IIf(lstRaggruppamenti.Contains("Gruppo"), " Articolo.Gruppo, tblGruppo.Descrizione , ", "") & _
										IIf(lstRaggruppamenti.Contains("Famiglia"), " Articolo.Famiglia, tblFamiglia.Descrizione , ", "") & _
									" Articolo.Descrizione, Articolo.Articolo, Coalesce(col.Descrizione,Articolo.Colore), Articolo.Colore, Articolo.Taglia,col.Sequenza,tgl.sequenza  " & _
									IIf(blnStampaSoloArticoliVendutiNelPeriodo, " Having sum(QtaPeriodo) > 0 ", "")
			' Ordering starts with the IdNegozio alias, then the chosen grouping codes, then the
			' article code or description. Colour and size follow their table sequence, with a
			' NULL sequence ranked as 0. This works because col.Sequenza and tgl.sequenza are also
			' in the GROUP BY.
			strStringaSql = strStringaSql & " ORDER BY IdNegozio, " & _
								   IIf(lstRaggruppamenti.Contains("Marchio"), " Articolo.Marchio, tblMarchio.Descrizione , ", "") & _
								   IIf(lstRaggruppamenti.Contains("Fascia"), " Articolo.Fascia, tblFascia.Descrizione , ", "") & _
								   IIf(lstRaggruppamenti.Contains("Reparto"), " Articolo.Reparto, tblReparto.Descrizione , ", "") & _
								   IIf(lstRaggruppamenti.Contains("Gruppo"), " Articolo.Gruppo, tblGruppo.Descrizione , ", "") & _
								   IIf(lstRaggruppamenti.Contains("Famiglia"), " Articolo.Famiglia, tblFamiglia.Descrizione, ", "") & _
								   IIf(strOrdinamento = "Codice", "Articolo.Articolo, Articolo.Descrizione", "Articolo.Descrizione, Articolo.Articolo ") & ", coalesce(col.Sequenza,0), Coalesce(col.Descrizione,Articolo.Colore),Articolo.Colore , " & _
								"coalesce(tgl.sequenza,0),Articolo.Taglia  "
			' The text reads #tmpFinale, so it must run in the session where
			' creaTabelleTmpStagione filled that table.
			Return strStringaSql

		Catch ex As Exception
			' The error is logged first and then rethrown wrapped, so the caller gets a fixed
			' message with the original exception as InnerException.
			common.MyLog.SystemError("StampaStatisticaStagionale", "Errore preparazione SQL", ex)
			Throw New Exception("Errore nella preparazione per la stampa stagione", ex)
		End Try

	End Function
#End Region


End Class
