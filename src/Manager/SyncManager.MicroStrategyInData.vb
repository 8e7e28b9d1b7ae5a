' Builds sections of an XML sync document from per-day query results, and separately reads one
' store's VAT-inclusive sales total from the Movimento table. The three builders share one
' pattern. Each filters its IQueryable to one day and sorts it so rows of the same group are
' adjacent. It then walks the rows and opens a new group element whenever the grouping key
' changes. A finished group is appended to the caller's parent node only when the next group
' starts, or after the loop for the last one. Every node is created through the passed
' XmlDocument, so the parent node must belong to that same document.
Imports System.Data.Common
Imports DorvoRio.Manager.MyCastDB
Imports DorvoRio.fendalia.common
Imports System.Runtime
Imports System.Xml
Imports System.Xml.XPath
Imports System.Linq

Namespace Manager

Partial Public Class SyncManager

#Region "Azioni Microstrategy"
  ''' <summary>
  ''' Sums rptVendutoPrezzoIvato for one store. When maxData falls on the same calendar day as
  ''' dtaData, it sums the span from dtaData to maxData with both ends included. Otherwise maxData
  ''' is ignored and it sums the whole calendar day of dtaData. For example, 09:00 to 13:00 on the
  ''' same day gives the morning's total, while any maxData on another day gives that day's full
  ''' total.
  ''' </summary>
  Private Function GetTotaleInData(ByVal strIDNegozio As String, ByVal dtaData As Date, ByVal maxData As Date) As Decimal
    Dim cnMCTL As DbConnection
    Dim cmdMCTL As DbCommand
    Dim sqlSelect As String
    Try
      ' The connection is opened before the branch so both queries use it, and the Finally block
      ' disposes it on every path, including when a query fails.
      cnMCTL = fendalia.common.SQLDatabase.getNewOpenConnection
      If maxData.Date = dtaData.Date Then
        cmdMCTL = NuovoCommand()
        sqlSelect = "SELECT SUM(rptVendutoPrezzoIvato) AS TotaleGiornaliero " &
                        " FROM " &
                        " Movimento " &
                        " WHERE " &
                        " Data >= @Data AND Data <= @DataMax " &
                        " AND IDNegozio=@IDNegozio"
        cmdMCTL.CommandText = sqlSelect
        cmdMCTL.Parameters.Add(NuovoParametro("@Data", MyCastDB.tipiDati.Data, 50))
        cmdMCTL.Parameters.Add(NuovoParametro("@DataMax", MyCastDB.tipiDati.Data, 50))
        cmdMCTL.Parameters.Add(NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))

        cmdMCTL.Parameters("@Data").Value = dtaData
        cmdMCTL.Parameters("@DataMAx").Value = maxData
        cmdMCTL.Parameters("@IDNegozio").Value = strIDNegozio
        cmdMCTL.Connection = cnMCTL
        ' If no movement matches, SUM returns NULL and the total is 0.
        Dim objTotale As Object = cmdMCTL.ExecuteScalar
        If objTotale Is Nothing OrElse IsDBNull(objTotale) Then Return 0D
        Return CDec(objTotale)
      Else
        cmdMCTL = NuovoCommand()
        ' CONVERT with style 112 turns Data into a yyyymmdd string and back, which drops the time
        ' of day. The comparison only matches when the @Data value carries no time part, so a
        ' dtaData of 15:30 finds no rows and returns 0.
        sqlSelect = "SELECT SUM(rptVendutoPrezzoIvato) AS TotaleGiornaliero " &
                      " FROM " &
                      " Movimento " &
                      " WHERE CONVERT(datetime, CONVERT(nvarchar(10), Data, 112), 112)=@Data " &
                      " AND IDNegozio=@IDNegozio"
        cmdMCTL.CommandText = sqlSelect
        cmdMCTL.Parameters.Add(NuovoParametro("@Data", MyCastDB.tipiDati.Data, 50))
        cmdMCTL.Parameters.Add(NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))

        cmdMCTL.Parameters("@Data").Value = dtaData
        cmdMCTL.Parameters("@IDNegozio").Value = strIDNegozio
        cmdMCTL.Connection = cnMCTL
        Dim objTotale As Object = cmdMCTL.ExecuteScalar
        ' No matching rows make SUM return NULL, which is reported as 0 rather than raising a cast
        ' error.
        If objTotale Is Nothing OrElse IsDBNull(objTotale) Then Return 0D
        Return CDec(objTotale)
      End If
    Catch ex As Exception
      ' Any failure, including connection or cast errors, is wrapped in a single exception with
      ' the original kept as the inner exception.
      Throw New Exception("Errore nel recupero dei totali Scontrino per data", ex)
    Finally
      If cnMCTL IsNot Nothing Then
        cnMCTL.Dispose()
      End If
    End Try
  End Function

  ''' <summary>
  ''' Appends one "sale" element per ticket of the given day under xmlSales, each holding its
  ''' ticketRow children, or a bare "saleDelete" element for tickets whose state is not INSERITO.
  ''' Rows arrive ordered by state, ticket and detail id, so each ticket's rows are adjacent and can
  ''' be grouped in a single pass.
  ''' </summary>
  Private Sub MicroStrategyVenditeInData(ByRef elencoVendite As System.Linq.IQueryable(Of getSalesSyncDradetixResult),
                                         ByVal strData As String,
                                         ByRef xmlSales As System.Xml.XmlNode,
                                         ByRef fileXML As XmlDocument)
    Dim oVenditeInData As IQueryable(Of getSalesSyncDradetixResult)
    Dim myVenditeInData As getSalesSyncDradetixResult
    Dim nTicketId As Integer = 0
    Dim nIDRiga As Integer
    Dim xmlSalesAttribute As System.Xml.XmlAttribute
    Dim xmlSales_Table As XmlNode = Nothing
    Dim xmlRiga As XmlNode
    Dim xmlNode As XmlNode
    Dim decAliquotaIva As Decimal
    Try

      ' The VAT rate comes from the sale date. It starts at 22, and each later check lowers it for
      ' dates before its DateSerial threshold. Because the second check runs after the first, the
      ' oldest dates end at 20, not 21. Dots in strData are turned into dashes so CDate can parse
      ' it.
      decAliquotaIva = 22
      If (CDate(strData.Replace(".", "-")) < DateSerial(2013, 10, 1)) Then
        decAliquotaIva = 21
      End If

      If (CDate(strData.Replace(".", "-")) < DateSerial(2011, 9, 17)) Then
        decAliquotaIva = 20
      End If

      ' Data is compared as a string against strData, so both must use the same text format for
      ' any row to match.
      oVenditeInData = From myData In elencoVendite
                       Where myData.Data = strData
                       Order By myData.Stato Descending,
                       myData.IDT,
                       myData.IDD

      For Each myVenditeInData In oVenditeInData


        ' nTicketId starts at 0, so the first row opens a group. After that, a new group opens
        ' only when IDT differs from the previous row's.
        If nTicketId <> myVenditeInData.IDT Then
          'Cambio scontrino
          nTicketId = myVenditeInData.IDT
          nIDRiga = 1
          ' The previous ticket is complete only once a different IDT appears, so it is attached
          ' to xmlSales here. The last ticket is attached after the loop.
          If xmlSales_Table IsNot Nothing Then
            xmlSales.AppendChild(xmlSales_Table)
          End If

          ' Only INSERITO tickets get an amount, a header discount and detail rows. For any other
          ' state, the element carries just its time and id, and the detail block below skips
          ' every row of that ticket.
          If UCase(myVenditeInData.Stato) = "INSERITO" Then
            xmlSales_Table = fileXML.CreateElement("", "sale", "")

            xmlSalesAttribute = fileXML.CreateAttribute("", "time", "")
            xmlSalesAttribute.Value = myVenditeInData.Tempo
            xmlSales_Table.Attributes.Append(xmlSalesAttribute)

            'Numero e ID Scontrino
            xmlNode = fileXML.CreateElement("", "id", "")
            xmlNode.AppendChild(intToXml(myVenditeInData.IDT, True, fileXML, 18))
            xmlSales_Table.AppendChild(xmlNode)

            'Prezzo scontrino
            xmlNode = fileXML.CreateElement("", "ticketAmount", "")
            xmlNode.AppendChild(decToXML(myVenditeInData.Importo, -4000D, 4000D, 2, False, fileXML))
            xmlSales_Table.AppendChild(xmlNode)

            'Dedouzione scontrino se esiste
            xmlNode = fileXML.CreateElement("", "headerDiscountAmount", "")
            xmlNode.AppendChild(decToXML(myVenditeInData.DeduzioneT, -2000D, 2000D, 2, True, fileXML))
            xmlSales_Table.AppendChild(xmlNode)
          Else
            xmlSales_Table = fileXML.CreateElement("", "saleDelete", "")

            xmlSalesAttribute = fileXML.CreateAttribute("", "time", "")
            xmlSalesAttribute.Value = myVenditeInData.Tempo
            xmlSales_Table.Attributes.Append(xmlSalesAttribute)

            'Numero e ID Scontrino
            xmlNode = fileXML.CreateElement("", "id", "")
            xmlNode.AppendChild(intToXml(myVenditeInData.IDT, True, fileXML, 18))
            xmlSales_Table.AppendChild(xmlNode)
          End If

        End If

        'Dettaglio scontrino
        If UCase(myVenditeInData.Stato) = "INSERITO" Then
          xmlRiga = fileXML.CreateElement("", "ticketRow", "")

          'Posizione in riga
          xmlNode = fileXML.CreateElement("", "rowId", "")
          ' nIDRiga is reset to 1 for each ticket and rises only when a row is emitted, so rowId
          ' runs 1, 2, 3 within each sale.
          xmlNode.AppendChild(intToXml(nIDRiga, False, fileXML, 18))
          xmlRiga.AppendChild(xmlNode)

          xmlRiga.AppendChild(CreaSku(myVenditeInData.Articolo, myVenditeInData.Collezione,
                                      myVenditeInData.Taglia, myVenditeInData.Colore,
                                      myVenditeInData.TipoSku, myVenditeInData.CodiceSku, fileXML))


          'Quantita
          xmlNode = fileXML.CreateElement("", "soldQty", "")
          xmlNode.AppendChild(simpleToXml(myVenditeInData.Quantita, fileXML))
          xmlRiga.AppendChild(xmlNode)


          'Prezzo item
          xmlNode = fileXML.CreateElement("", "itemAmount", "")
          xmlNode.AppendChild(decToXML(myVenditeInData.Prezzo, fileXML))
          xmlRiga.AppendChild(xmlNode)

          'Deduzione
          xmlNode = fileXML.CreateElement("", "rowDiscountAmount", "")
          xmlNode.AppendChild(decToXML(myVenditeInData.DeduzioneD, -2000D, 2000D, 2, True, fileXML))
          xmlRiga.AppendChild(xmlNode)

          'Costo medio
          xmlNode = fileXML.CreateElement("", "itemMediumCost", "")
          xmlNode.AppendChild(decToXML(myVenditeInData.Costo, fileXML))
          xmlRiga.AppendChild(xmlNode)

          'Iva
          xmlNode = fileXML.CreateElement("", "taxPercentage", "")
          ' The rate is written only for rows whose TipoSku is "A"; every other type reports 0
          ' percent.
          xmlNode.AppendChild(decToXML(CDec(IIf(myVenditeInData.TipoSku = "A", decAliquotaIva, 0)), 0D, 100D, 2, True, fileXML))
          xmlRiga.AppendChild(xmlNode)

          'Iva
          xmlNode = fileXML.CreateElement("", "taxAmount", "")
          ' Extracts the VAT already contained in a gross price: Prezzo × rate / (100 + rate).
          ' With a price of 122 and a rate of 22, that is 122 × 0.22 / 1.22 = 22. This uses
          ' decAliquotaIva whatever the TipoSku is.
          xmlNode.AppendChild(decToXML(CDec(myVenditeInData.Prezzo) * ((decAliquotaIva / 100) / (1 + (decAliquotaIva / 100))), 0D, 2000D, 2, True, fileXML))
          xmlRiga.AppendChild(xmlNode)

          'Aggiungo riga
          xmlSales_Table.AppendChild(xmlRiga)
          nIDRiga += 1
        End If
      Next

      ' Attaches the last ticket, which no later IDT change would have flushed. An empty day adds
      ' nothing.
      If xmlSales_Table IsNot Nothing Then
        xmlSales.AppendChild(xmlSales_Table)
      End If

    Catch ex As Exception
      Throw ex
    End Try

  End Sub

  ''' <summary>
  ''' Appends one "externalSupplier" element per supplier for the given day under xmlExtMov, each
  ''' holding a "movement" child per row. Sorting by IDFornitore keeps each supplier's rows
  ''' adjacent, so a change of id marks the start of the next supplier.
  ''' </summary>
  Private Sub MicroStrategyExternalSupplierInData(ByRef elencoExt As System.Linq.IQueryable(Of getMovExtSyncDradetixResult),
                                                  ByVal strData As String,
                                                  ByRef xmlExtMov As System.Xml.XmlNode,
                                                  ByRef fileXML As XmlDocument)
    Dim oExtInData As IQueryable(Of getMovExtSyncDradetixResult)
    Dim myExtInData As getMovExtSyncDradetixResult
    Dim strfornitore As String = Nothing
    Dim xmlSalesAttribute As System.Xml.XmlAttribute
    Dim xmlExtMov_Table As XmlNode = Nothing
    Dim xmlRiga As XmlNode
    Dim xmlNode As XmlNode
    Try

      oExtInData = From myData In elencoExt
                   Where myData.Data = strData
                   Order By myData.IDFornitore

      For Each myExtInData In oExtInData


        If strfornitore <> myExtInData.IDFornitore Then
          'Cambio fornitore
          strfornitore = myExtInData.IDFornitore
          If xmlExtMov_Table IsNot Nothing Then
            xmlExtMov.AppendChild(xmlExtMov_Table)
          End If

          ' Supplier id, description and code type are read only from the first row of each
          ' supplier group and written as attributes.
          xmlExtMov_Table = fileXML.CreateElement("", "externalSupplier", "")

          xmlSalesAttribute = fileXML.CreateAttribute("", "id", "")
          xmlSalesAttribute.Value = myExtInData.IDFornitore
          xmlExtMov_Table.Attributes.Append(xmlSalesAttribute)

          xmlSalesAttribute = fileXML.CreateAttribute("", "description", "")
          xmlSalesAttribute.Value = myExtInData.DescFornitore
          xmlExtMov_Table.Attributes.Append(xmlSalesAttribute)

          xmlSalesAttribute = fileXML.CreateAttribute("", "codeType", "")
          xmlSalesAttribute.Value = myExtInData.TipoFornitore
          xmlExtMov_Table.Attributes.Append(xmlSalesAttribute)

        End If

        'Dettaglio movimento
        xmlRiga = fileXML.CreateElement("", "movement", "")

        xmlSalesAttribute = fileXML.CreateAttribute("", "MRefDoc", "")
        ' MRefDoc carries the row's IDTServer, so each movement can be traced to its source
        ' document.
        xmlSalesAttribute.Value = myExtInData.IDTServer.ToString()
        xmlRiga.Attributes.Append(xmlSalesAttribute)

        ' No SKU code is available for these rows, so an empty string is passed in place of
        ' CodiceSku.
        xmlRiga.AppendChild(CreaSku(myExtInData.Articolo, myExtInData.Collezione,
                                    myExtInData.Taglia, myExtInData.Colore,
                                    myExtInData.TipoSku, String.Empty, fileXML))

        'Quantita
        xmlNode = fileXML.CreateElement("", "movedQty", "")
        xmlNode.AppendChild(simpleToXml(myExtInData.Quantita, fileXML))
        xmlRiga.AppendChild(xmlNode)

        'Prezzo item
        xmlNode = fileXML.CreateElement("", "suggestedPrice", "")
        xmlNode.AppendChild(decToXML(myExtInData.Prezzo, fileXML))
        xmlRiga.AppendChild(xmlNode)

        xmlNode = fileXML.CreateElement("", "itemMediumCost", "")
        xmlNode.AppendChild(decToXML(myExtInData.Costo, fileXML))
        xmlRiga.AppendChild(xmlNode)


        xmlNode = fileXML.CreateElement("", "shippingDate", "")
        ' DataSpedizione is a string read by fixed positions: characters 0–3, 5–6 and 8–9. A
        ' "yyyy.MM.dd" value becomes "yyyy-MM-dd". A string shorter than ten characters makes
        ' Substring throw, and PadLeft has no effect on these two-character pieces.
        xmlNode.AppendChild(fileXML.CreateTextNode(myExtInData.DataSpedizione.Substring(0, 4) & "-" & myExtInData.DataSpedizione.Substring(5, 2).PadLeft(2, "0"c) & "-" & myExtInData.DataSpedizione.Substring(8, 2).PadLeft(2, "0"c)))
        xmlRiga.AppendChild(xmlNode)

        'Aggiungo riga
        xmlExtMov_Table.AppendChild(xmlRiga)
      Next

      ' Attaches the last supplier group, which no later supplier change would have flushed.
      If xmlExtMov_Table IsNot Nothing Then
        xmlExtMov.AppendChild(xmlExtMov_Table)
      End If

    Catch ex As Exception
      Throw ex
    End Try

  End Sub

  ''' <summary>
  ''' Builds the same externalSupplier/movement structure as MicroStrategyExternalSupplierInData,
  ''' from pre-startup rows. Here the filter compares Data with a Date value, so any time part must
  ''' match exactly. DataSpedizione is a nullable Date, not a string.
  ''' </summary>
  Private Sub MicroStrategyPreStartUpInData(ByRef elencoExt As System.Linq.IQueryable(Of getPreStartUPSyncDradetixResult),
                                            ByVal dtaData As Date,
                                            ByRef xmlExtMov As System.Xml.XmlNode,
                                            ByRef fileXML As XmlDocument)
    Dim oExtInData As IQueryable(Of getPreStartUPSyncDradetixResult)
    Dim myExtInData As getPreStartUPSyncDradetixResult
    Dim strfornitore As String = Nothing
    Dim xmlSalesAttribute As System.Xml.XmlAttribute
    Dim xmlExtMov_Table As XmlNode = Nothing
    Dim xmlRiga As XmlNode
    Dim xmlNode As XmlNode

    Try
      oExtInData = From myData In elencoExt
                   Where myData.Data = dtaData
                   Order By myData.idFornitore

      For Each myExtInData In oExtInData

        ' The grouping works as in the external-supplier builder: a new element opens whenever
        ' idFornitore differs from the previous row's.
        If strfornitore <> myExtInData.idFornitore Then
          'Cambio fornitore
          strfornitore = myExtInData.idFornitore
          If xmlExtMov_Table IsNot Nothing Then
            xmlExtMov.AppendChild(xmlExtMov_Table)
          End If

          xmlExtMov_Table = fileXML.CreateElement("", "externalSupplier", "")

          xmlSalesAttribute = fileXML.CreateAttribute("", "id", "")
          xmlSalesAttribute.Value = myExtInData.idFornitore
          xmlExtMov_Table.Attributes.Append(xmlSalesAttribute)

          xmlSalesAttribute = fileXML.CreateAttribute("", "description", "")
          xmlSalesAttribute.Value = myExtInData.DescFornitore
          xmlExtMov_Table.Attributes.Append(xmlSalesAttribute)

          xmlSalesAttribute = fileXML.CreateAttribute("", "codeType", "")
          xmlSalesAttribute.Value = myExtInData.TipoFornitore
          xmlExtMov_Table.Attributes.Append(xmlSalesAttribute)

        End If

        'Dettaglio movimento
        xmlRiga = fileXML.CreateElement("", "movement", "")

        xmlSalesAttribute = fileXML.CreateAttribute("", "MRefDoc", "")
        xmlSalesAttribute.Value = myExtInData.IDTServer.ToString()
        xmlRiga.Attributes.Append(xmlSalesAttribute)

        xmlRiga.AppendChild(CreaSku(myExtInData.Articolo, myExtInData.Collezione,
                                    myExtInData.Taglia, myExtInData.Colore,
                                    myExtInData.TipoSku, String.Empty, fileXML))

        'Quantita
        xmlNode = fileXML.CreateElement("", "movedQty", "")
        xmlNode.AppendChild(simpleToXml(myExtInData.Quantita, fileXML))
        xmlRiga.AppendChild(xmlNode)

        'Prezzo item
        xmlNode = fileXML.CreateElement("", "suggestedPrice", "")
        xmlNode.AppendChild(decToXML(myExtInData.Prezzo, fileXML))
        xmlRiga.AppendChild(xmlNode)

        xmlNode = fileXML.CreateElement("", "itemMediumCost", "")
        xmlNode.AppendChild(decToXML(myExtInData.Costo, fileXML))
        xmlRiga.AppendChild(xmlNode)

        xmlNode = fileXML.CreateElement("", "shippingDate", "")
        ' Builds yyyy-MM-dd from the date's parts, so the output does not depend on culture
        ' settings. Reading .Value throws when DataSpedizione has no value.
        xmlNode.AppendChild(fileXML.CreateTextNode(myExtInData.DataSpedizione.Value.Year.ToString("0000") & "-" & myExtInData.DataSpedizione.Value.Month.ToString("00") & "-" & myExtInData.DataSpedizione.Value.Day.ToString("00")))
        xmlRiga.AppendChild(xmlNode)

        'Aggiungo riga
        xmlExtMov_Table.AppendChild(xmlRiga)
      Next

      ' Attaches the last supplier group after the loop, which no later supplier change would have
      ' flushed.
      If xmlExtMov_Table IsNot Nothing Then
        xmlExtMov.AppendChild(xmlExtMov_Table)
      End If

    Catch ex As Exception
      Throw ex
    End Try
  End Sub

#End Region

End Class

End Namespace
