#Region "Imports"

Imports System.Data.Common
Imports DorvoRio.fendalia.common

#End Region

Partial Public Class frmDorvoRio
   Inherits System.Windows.Forms.Form

   ' Gestione dei Task asincroni.

   Private Function getIDArticolo(ByRef grdApp As Janus.Windows.GridEX.GridEX, ByVal articolo As String, ByVal taglia As String, ByVal colore As String, ByVal stagione As String, ByVal prezzo As Decimal, Optional ByVal negozio As String = "%") As String
      getIDArticolo = Nothing
      Try
         ' getIDArticolo tries up to three queries in turn and returns the first IDArticolo found,
         ' or Nothing if none matches. This first query takes visible articles matching every
         ' attribute and joins the summed stock for stores whose IDNegozio matches the LIKE
         ' pattern; the default "%" matches any store. It keeps only articles with positive total
         ' stock and picks the one with the most stock left after subtracting the quantities
         ' summed from the QtaDoc table. Example: A has stock 5 and doc qty 4, giving 1; B has
         ' stock 3 and no doc rows, giving 3; B is returned.
         Dim CMD As DbCommand = mycastdb.nuovocommand("SELECT TOP(1) Articolo.IDArticolo " & _
                        " FROM (SELECT Giacenza.IDArticolo, Giacenza.GiacenzaTotale, QtaDoc" & _
                        " FROM Giacenza " & _
                        " LEFT JOIN (Select IDArticolo,sum(Qta) as QtaDoc " & _
                        "FROM " & Manager.CFGManager.Tabella_QtaDoc & " GROUP BY IDArticolo) as Doc ON Giacenza.IDArticolo=Doc.IDArticolo " & _
                        " WHERE Giacenza.IDNegozio LIKE @IDNegozio) AS Giacenza RIGHT OUTER JOIN " & _
                  "Articolo ON Giacenza.IDArticolo = Articolo.IDArticolo " & _
                  " WHERE (Articolo.Articolo = @Articolo AND Articolo.Taglia = @Taglia AND Articolo.Colore = @Colore AND Articolo.Anno + REPLACE(REPLACE(Articolo.Stagione,'I','A'),'E','P') = @Stagione AND Articolo.Prezzo = @Prezzo AND Stato = @StatoArticolo) " & _
                  " GROUP BY Articolo.IDArticolo, QtaDoc HAVING SUM(GiacenzaTotale) > 0 " & _
                  " ORDER BY (SUM(GiacenzaTotale)-coalesce(QtaDoc,0)) DESC", fendalia.common.SQLDatabase.getDefaultOpenConnection())


         ' The parameters are bound once and stay on the command while CommandText is swapped for
         ' the two fallback queries, so all three queries see the same values.
         CMD.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", MyCastDB.tipiDati.Testo, 50))
         CMD.Parameters.Add(MyCastDB.NuovoParametro("@Taglia", MyCastDB.tipiDati.Testo, 10))
         CMD.Parameters.Add(MyCastDB.NuovoParametro("@Colore", MyCastDB.tipiDati.Testo, 10))
         CMD.Parameters.Add(MyCastDB.NuovoParametro("@Stagione", MyCastDB.tipiDati.Testo, 10))
         CMD.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo", MyCastDB.tipiDati.Decimale, 50))
         CMD.Parameters.Add(MyCastDB.NuovoParametro("@StatoArticolo", MyCastDB.tipiDati.Testo, 10))
         CMD.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))

         CMD.Parameters("@Articolo").Value = articolo
         CMD.Parameters("@Taglia").Value = taglia
         CMD.Parameters("@Colore").Value = colore
         CMD.Parameters("@stagione").Value = stagione
         CMD.Parameters("@Prezzo").Value = prezzo
         ' Whatever the caller passes, only articles in the visible state are searched.
         CMD.Parameters("@StatoArticolo").Value = Manager.ArticoliManager.Articolo.StatoArticolo2String(Manager.ArticoliManager.Articolo.StatoArticolo.Visibile)
         CMD.Parameters("@IDNegozio").Value = negozio
         ' ExecuteScalar returns Nothing when no row comes back, which is what sends control to
         ' the next fallback query.
         getIDArticolo = CType(CMD.ExecuteScalar, String)
         If getIDArticolo Is Nothing Then
            ' Second attempt: articles whose total stock in the matching stores is zero or
            ' negative. Document quantities are ignored here, and the highest remaining total is
            ' preferred.
            CMD.CommandText = "SELECT TOP(1) Articolo.IDArticolo" & _
                        " FROM (SELECT Giacenza.IDArticolo, Giacenza.GiacenzaTotale" & _
                        " FROM Giacenza WHERE Giacenza.IDNegozio LIKE @IDNegozio) AS Giacenza RIGHT OUTER JOIN" & _
                  " Articolo ON Giacenza.IDArticolo = Articolo.IDArticolo" & _
                  " WHERE (Articolo.Articolo = @Articolo AND Articolo.Taglia = @Taglia AND Articolo.Colore = @Colore AND Articolo.Anno + REPLACE(REPLACE(Articolo.Stagione,'I','A'),'E','P') = @Stagione AND Articolo.Prezzo = @Prezzo AND Stato = @StatoArticolo)" & _
                  " GROUP BY Articolo.IDArticolo HAVING SUM(GiacenzaTotale)<= 0" & _
                  " ORDER BY SUM(GiacenzaTotale) DESC"
            getIDArticolo = CType(CMD.ExecuteScalar, String)
            If getIDArticolo Is Nothing Then
               ' Last attempt: any visible matching article with no stock condition. An article
               ' with no Giacenza rows at all gets a NULL SUM, which passes neither HAVING clause
               ' above, so only this query can return it.
               CMD.CommandText = "SELECT TOP(1) Articolo.IDArticolo" & _
                     " FROM Articolo" & _
                     " WHERE (Articolo.Articolo = @Articolo AND Articolo.Taglia = @Taglia AND Articolo.Colore = @Colore AND Articolo.Anno + REPLACE(REPLACE(Articolo.Stagione,'I','A'),'E','P') = @Stagione AND Articolo.Prezzo = @Prezzo AND Articolo.Stato = @StatoArticolo) "
               getIDArticolo = CType(CMD.ExecuteScalar, String)
            End If
         End If
      Catch ex As Exception
         ' Unlike the table helpers below, a failure here is logged and then rethrown to the
         ' caller.
         MyLog.SystemError("frmDorvoRio", "Errore nella ricerca dell'articolo.", ex)
         Throw
      Finally
      End Try
   End Function

   ''' <summary>
   ''' Crea una tabella temporanea.
   ''' </summary>
   Private Sub CreaTabellaTemporanea()

      Try
         ' The existence check matches on table name only, so a table with that name in any schema
         ' counts as existing.
         Dim check As DbCommand = MyCastDB.nuovocommand("SELECT count(1) FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = @NomeTabella", fendalia.common.SQLDatabase.getDefaultOpenConnection())
         check.Parameters.Add(MyCastDB.nuovoParametro("@NomeTabella", MyCastDB.tipiDati.Testo, 128))
         check.Parameters("@NomeTabella").Value = Manager.CFGManager.Tabella_QtaDoc
         If CType(check.ExecuteScalar, Integer) = 0 Then
            ' The two columns are exactly what CaricaTabellaTemporanea inserts and getIDArticolo
            ' sums per IDArticolo. A creation error is logged but not rethrown.
            check = MyCastDB.nuovocommand("CREATE TABLE " & Manager.CFGManager.Tabella_QtaDoc & " (" & _
                                           "[IDArticolo] [nvarchar](50) NOT NULL," & _
                                           "[Qta] [int] NOT NULL)", fendalia.common.SQLDatabase.getDefaultOpenConnection())
            check.ExecuteNonQuery()
         End If
      Catch ex As Exception
         MyLog.SystemError("frmDorvoRio", "Errore nella creazione della tabella temporanea.", ex)
      End Try
   End Sub

   ''' <summary>
   ''' Elimina la tabella temporanea.
   ''' </summary>
   Private Sub EliminaTabellaTemporanea()
      Try
         ' Any error, such as the table not existing, is swallowed, so callers get no signal that
         ' the drop failed.
         Dim elimina As DbCommand = MyCastDB.nuovocommand("DROP TABLE " & Manager.CFGManager.Tabella_QtaDoc, fendalia.common.SQLDatabase.getDefaultOpenConnection())
         elimina.ExecuteNonQuery()
      Catch ex As Exception
      End Try
   End Sub

   ''' <summary>
   ''' Svuota la tabella temporanea.
   ''' </summary>
   Private Sub SvuotaTabellaTemporanea()
      Try
         ' TRUNCATE empties the rows but keeps the table, so it can be refilled without calling
         ' CreaTabellaTemporanea again; errors are swallowed.
         Dim elimina As DbCommand = MyCastDB.nuovocommand("truncate TABLE " & Manager.CFGManager.Tabella_QtaDoc, fendalia.common.SQLDatabase.getDefaultOpenConnection())
         elimina.ExecuteNonQuery()
      Catch ex As Exception
      End Try
   End Sub

   ''' <summary>
   ''' Carica la tabella temporanea, inserendo tutti gli articoli del carrello.
   ''' </summary>
   Private Sub CaricaTabellaTemporanea(ByRef grdApp As Janus.Windows.GridEX.GridEX)

      Try
         ' One parameterised INSERT is reused, with its values overwritten for each grid row.
         Dim carica As DbCommand = MyCastDB.nuovocommand("INSERT INTO " & Manager.CFGManager.Tabella_QtaDoc & " (" & _
                           "[IDArticolo] " & _
                           ",[Qta] ) " & _
                     "VALUES (@IDArticolo, @Qta)", fendalia.common.SQLDatabase.getDefaultOpenConnection())
         carica.Parameters.Add(MyCastDB.nuovoParametro("@IDArticolo", MyCastDB.tipiDati.Testo, 50))
         carica.Parameters.Add(MyCastDB.nuovoParametro("@Qta", MyCastDB.tipiDati.Intero, 50))
         Dim RowApp As Janus.Windows.GridEX.GridEXRow
         ' Each grid data row becomes one row. The table has no key, so repeated IDArticolo values
         ' are stored separately and later added together by the GROUP BY in getIDArticolo.
         For Each RowApp In grdApp.GetDataRows

            carica.Parameters("@IDArticolo").Value = RowApp.Cells("IDArticolo").Value()
            ' If Quantita cannot be converted to Integer, the exception ends the loop silently;
            ' rows inserted before it stay in the table.
            carica.Parameters("@Qta").Value = CInt(RowApp.Cells("Quantita").Value)
            carica.ExecuteNonQuery()

         Next

      Catch ex As Exception

      End Try
   End Sub

   ''' <summary>
   ''' Visualizza i Contatori dei documenti BOLLE FATTURE e SCONTRINI associati al negozio connesso.
   ''' </summary>
   Private Sub visualizzaContatoriFatture()
      Dim FrmContFAt As frmContatoreFatture
      ' Without a connected store, the dialog is opened with client 0 and an empty store ID.
      If negozio IsNot Nothing Then
         FrmContFAt = New frmContatoreFatture(negozio.Cliente, negozio.IDNegozio)
      Else
         FrmContFAt = New frmContatoreFatture(0, "")
      End If
      ' Shown modally with this form as owner, so the main form is blocked until it closes.
      FrmContFAt.ShowDialog(Me)

   End Sub

   Private Sub btnRichAssistenza_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles btnRichAssistenza.Click
      dlgMailAssistenza.ShowDialog()
   End Sub

#Region "Checker Versioni correnti"
   ''' <summary>
   ''' Crea il file delle configurazioni da inviare al server FTP.
   ''' </summary>
   Private Function getFileProgramma() As Xml.XmlDocument

      ' The XML built here has a root holding Tipo, Key, AbilitaFTP, Clienti (each Cliente with
      ' its Negozi), IDNegozio in non-server mode only, Fiscale, Cassa (Modello, RT) and
      ' NumeroCassa.
      Dim xmlDoc As New Xml.XmlDocument
      Dim RuleXMLElem As Xml.XmlElement
      Dim ClientsXMLElem As Xml.XmlElement
      Dim RostersXMLElem As Xml.XmlElement
      Dim cliXMLElem As Xml.XmlElement
      Dim rosXMLElem As Xml.XmlElement
      Dim cassaXMLElem As Xml.XmlElement
      Dim xmlStructure As Xml.XmlElement



      'create a declaration and add it to the document. 
      Dim dec As Xml.XmlDeclaration =
          xmlDoc.CreateXmlDeclaration("1.0", "utf-8", "yes")


      Dim CFGMn As New Manager.ClientiManager
      ' The document is still empty here, so the declaration becomes its first node; the root is
      ' appended after it at the end of the method.
      xmlDoc.InsertBefore(dec, xmlDoc.DocumentElement)

      xmlStructure = xmlDoc.CreateElement("root")

      RuleXMLElem = xmlDoc.CreateElement("Tipo")
      RuleXMLElem.AppendChild(xmlDoc.CreateTextNode(Manager.CFGManager.Modalita))
      xmlStructure.AppendChild(RuleXMLElem)

      RuleXMLElem = xmlDoc.CreateElement("Key")
      RuleXMLElem.AppendChild(xmlDoc.CreateTextNode(Manager.CFGManager.ActivationKey.ToString))
      xmlStructure.AppendChild(RuleXMLElem)

      RuleXMLElem = xmlDoc.CreateElement("AbilitaFTP")
      RuleXMLElem.AppendChild(xmlDoc.CreateTextNode(Manager.CFGManager.AbilitaImportExport))
      xmlStructure.AppendChild(RuleXMLElem)

      ' The mode comparison ignores case through ToUpper. Any value other than SERVER takes the
      ' single-store branch.
      If Manager.CFGManager.Modalita.ToUpper = "SERVER" Then

         ' Server mode lists every client of this type, but a client with no stores (Nothing or an
         ' empty list) is left out entirely.
         Dim lstafile As List(Of Manager.ClientiManager.Cliente) = CFGMn.leggiClienti(Manager.ClientiManager.TipoCliente.Cliente_Fornitore)
         ClientsXMLElem = xmlDoc.CreateElement("Clienti")
         For Each RowCLI As Manager.ClientiManager.Cliente In lstafile
            Dim LstR As List(Of Manager.NegoziManager.Negozio)
            LstR = CFGMn.LeggiListaNegozi(RowCLI.IDCliente)
            If LstR IsNot Nothing AndAlso LstR.Count > 0 Then
               cliXMLElem = xmlDoc.CreateElement("Cliente")
               RuleXMLElem = xmlDoc.CreateElement("ID")
               RuleXMLElem.AppendChild(xmlDoc.CreateTextNode(RowCLI.IDCliente.ToString))
               cliXMLElem.AppendChild(RuleXMLElem)
               RuleXMLElem = xmlDoc.CreateElement("Codice")
               RuleXMLElem.AppendChild(xmlDoc.CreateTextNode(RowCLI.Codice))
               cliXMLElem.AppendChild(RuleXMLElem)
               RuleXMLElem = xmlDoc.CreateElement("RagSoc")
               ' Missing text values are written as empty text nodes, so every element is still
               ' present in the output.
               If RowCLI.RagioneSociale Is Nothing Then
                  RuleXMLElem.AppendChild(xmlDoc.CreateTextNode(""))
               Else
                  RuleXMLElem.AppendChild(xmlDoc.CreateTextNode(RowCLI.RagioneSociale))
               End If
               cliXMLElem.AppendChild(RuleXMLElem)
               RostersXMLElem = xmlDoc.CreateElement("Negozi")
               For Each RowROS As Manager.NegoziManager.Negozio In LstR
                  rosXMLElem = xmlDoc.CreateElement("Negozio")
                  RuleXMLElem = xmlDoc.CreateElement("Codice")
                  RuleXMLElem.AppendChild(xmlDoc.CreateTextNode(RowROS.IDNegozio))
                  rosXMLElem.AppendChild(RuleXMLElem)
                  RuleXMLElem = xmlDoc.CreateElement("DescrizioneNegozio")
                  If RowROS.Descrizione Is Nothing Then
                     RuleXMLElem.AppendChild(xmlDoc.CreateTextNode(""))
                  Else
                     RuleXMLElem.AppendChild(xmlDoc.CreateTextNode(RowROS.Descrizione))
                  End If
                  rosXMLElem.AppendChild(RuleXMLElem)
                  RuleXMLElem = xmlDoc.CreateElement("Citta")
                  If RowROS.Citta Is Nothing Then
                     RuleXMLElem.AppendChild(xmlDoc.CreateTextNode(""))
                  Else
                     RuleXMLElem.AppendChild(xmlDoc.CreateTextNode(RowROS.Citta))
                  End If
                  rosXMLElem.AppendChild(RuleXMLElem)
                  RostersXMLElem.AppendChild(rosXMLElem)
               Next
               cliXMLElem.AppendChild(RostersXMLElem)
               ClientsXMLElem.AppendChild(cliXMLElem)
            End If
         Next

         xmlStructure.AppendChild(ClientsXMLElem)

      Else
         ' Non-server mode describes only the configured store and the client that owns it, in the
         ' same Cliente/Negozi shape as server mode.
         Dim LstR As New Manager.NegoziManager
         ClientsXMLElem = xmlDoc.CreateElement("Clienti")
         Dim NegozioObj As Manager.NegoziManager.Negozio = LstR.leggiNegozio(Manager.CFGManager.IDNegozio)
         Dim RowCLI As Manager.ClientiManager.Cliente = CFGMn.leggiCliente(NegozioObj.Cliente.ToString)


         cliXMLElem = xmlDoc.CreateElement("Cliente")
         RuleXMLElem = xmlDoc.CreateElement("ID")
         RuleXMLElem.AppendChild(xmlDoc.CreateTextNode(RowCLI.IDCliente.ToString))
         cliXMLElem.AppendChild(RuleXMLElem)

         RuleXMLElem = xmlDoc.CreateElement("Codice")
         If RowCLI.Codice Is Nothing Then
            RuleXMLElem.AppendChild(xmlDoc.CreateTextNode(""))
         Else
            RuleXMLElem.AppendChild(xmlDoc.CreateTextNode(RowCLI.Codice))
         End If
         cliXMLElem.AppendChild(RuleXMLElem)

         RuleXMLElem = xmlDoc.CreateElement("RagSoc")
         If RowCLI.RagioneSociale Is Nothing Then
            RuleXMLElem.AppendChild(xmlDoc.CreateTextNode(""))
         Else
            RuleXMLElem.AppendChild(xmlDoc.CreateTextNode(RowCLI.RagioneSociale))
         End If
         cliXMLElem.AppendChild(RuleXMLElem)

         RostersXMLElem = xmlDoc.CreateElement("Negozi")
         rosXMLElem = xmlDoc.CreateElement("Negozio")


         RuleXMLElem = xmlDoc.CreateElement("Codice")
         If NegozioObj.IDNegozio Is Nothing Then
            RuleXMLElem.AppendChild(xmlDoc.CreateTextNode(""))
         Else
            RuleXMLElem.AppendChild(xmlDoc.CreateTextNode(NegozioObj.IDNegozio))
         End If
         rosXMLElem.AppendChild(RuleXMLElem)

         RuleXMLElem = xmlDoc.CreateElement("DescrizioneNegozio")
         If NegozioObj.Descrizione Is Nothing Then
            RuleXMLElem.AppendChild(xmlDoc.CreateTextNode(""))
         Else
            RuleXMLElem.AppendChild(xmlDoc.CreateTextNode(NegozioObj.Descrizione))
         End If
         rosXMLElem.AppendChild(RuleXMLElem)

         RuleXMLElem = xmlDoc.CreateElement("Citta")
         If NegozioObj.Citta Is Nothing Then
            RuleXMLElem.AppendChild(xmlDoc.CreateTextNode(""))
         Else
            RuleXMLElem.AppendChild(xmlDoc.CreateTextNode(NegozioObj.Citta))
         End If
         rosXMLElem.AppendChild(RuleXMLElem)

         RostersXMLElem.AppendChild(rosXMLElem)

         cliXMLElem.AppendChild(RostersXMLElem)
         ClientsXMLElem.AppendChild(cliXMLElem)


         xmlStructure.AppendChild(ClientsXMLElem)

         ' IDNegozio is written at root level only in this branch.
         RuleXMLElem = xmlDoc.CreateElement("IDNegozio")
         RuleXMLElem.AppendChild(xmlDoc.CreateTextNode(Manager.CFGManager.IDNegozio))
         xmlStructure.AppendChild(RuleXMLElem)
      End If

      RuleXMLElem = xmlDoc.CreateElement("Fiscale")
      RuleXMLElem.AppendChild(xmlDoc.CreateTextNode(Manager.CFGManager.EmettiScontrinoFiscale))
      xmlStructure.AppendChild(RuleXMLElem)

      cassaXMLElem = xmlDoc.CreateElement("Cassa")
      RuleXMLElem = xmlDoc.CreateElement("Modello")

      Dim StringSettCass As String
      ' The configured register index is turned into a model name. Indexes outside the listed
      ' cases are written as the number itself.
      Select Case Manager.CFGManager.CassaPredefinita
         Case 0
            StringSettCass = "RCH2000"
         Case 1
            StringSettCass = "GLOBE"
         Case 2
            StringSettCass = "CUSTOMKUBE"
         Case 3
            StringSettCass = "XONDA"
         Case 4
            StringSettCass = "ONDA"
         Case 5
            StringSettCass = "RS40"
         Case 6
            StringSettCass = "MIZAR"
         Case 7
            StringSettCass = "ELAOLIVETTI"
         Case 8
            StringSettCass = "ELAMANAGER"
         Case 9
            StringSettCass = "SWEDAMICROPOS"
         Case 10
            StringSettCass = "MICROLECEDIPOS"
         Case 11
            StringSettCass = "SAREMAXONXOFF"
         Case 12
            StringSettCass = "EPSON_FP"
         Case 13
            StringSettCass = Manager.CFGManager.CassaPredefinita
         Case 14
            StringSettCass = "WINECR_DITRON"
         Case 15
            StringSettCass = "NIXDORF_SMARTCOMM"
         Case 16
            StringSettCass = "FASY_VOLA"
         Case 17
            StringSettCass = "SWING"
         Case 18
            StringSettCass = "CUSTOM"
         Case 19
            StringSettCass = "OPOS"
         Case 20
            StringSettCass = "XONXOFF"
         Case 21
            StringSettCass = "EDIT"
         Case Else
            StringSettCass = Manager.CFGManager.CassaPredefinita
      End Select
      RuleXMLElem.AppendChild(xmlDoc.CreateTextNode(StringSettCass))
      cassaXMLElem.AppendChild(RuleXMLElem)

      RuleXMLElem = xmlDoc.CreateElement("RT")
      RuleXMLElem.AppendChild(xmlDoc.CreateTextNode(Manager.CFGManager.CassaModalitaRT.ToString))
      cassaXMLElem.AppendChild(RuleXMLElem)

      xmlStructure.AppendChild(cassaXMLElem)

      ' NumeroCassa carries the same CassaPredefinita setting as Modello, written as the raw value
      ' without the name mapping.
      RuleXMLElem = xmlDoc.CreateElement("NumeroCassa")
      RuleXMLElem.AppendChild(xmlDoc.CreateTextNode(Manager.CFGManager.CassaPredefinita))
      xmlStructure.AppendChild(RuleXMLElem)


      ' The root is attached last, so the whole tree is built before it joins the document.
      xmlDoc.AppendChild(xmlStructure)

      Return xmlDoc

   End Function


#End Region

#Region "SITO FTP"

   ''' <summary>
   ''' EsportaFileOTSFTP uploads this installation's configuration XML and downloads lock.xml into
   ''' application.dat. It then always runs ControllaLock, unless the outer catch is reached.
   ''' </summary>
   Private Sub EsportaFileOTSFTP()
      Try
         Dim ftp As New FTPclient("ftp://ftp.licenze.example", "<FTP_USER>", "<FTP_PASSWORD>")

         Dim xmlConfigurazioniFTP As Xml.XmlDocument
         Try
            xmlConfigurazioniFTP = getFileProgramma()
            ' The temp file name joins the store ID, register setting and activation key, e.g.
            ' "N01_3_<key>.xml", so each installation uploads a distinct file.
            Dim fileTMP As String = IO.Path.Combine(IO.Path.GetTempPath, Manager.CFGManager.IDNegozio & "_" & Manager.CFGManager.CassaPredefinita & "_" & Manager.CFGManager.ActivationKey.ToString & ".xml")
            xmlConfigurazioniFTP.Save(fileTMP)
            ' An upload failure is logged in its own catch and does not stop the lock download
            ' below.
            ftp.Upload(fileTMP, "", True, False)
         Catch ex As Exception
            MyLog.SystemError("frmDorvoRio", "Errore nella creazione del file per identificativo installazione.", ex)
         End Try
         Try

            ' The current lock file is kept as application.old so it can be restored if the
            ' download fails.
            If My.Computer.FileSystem.FileExists(".\ConfigurationFiles\application.dat") Then
               My.Computer.FileSystem.RenameFile(".\ConfigurationFiles\application.dat", "application.old")
            End If
            ftp.Download("lock.xml", ".\ConfigurationFiles\application.dat", False)
         Catch ex As Exception
            ' If the download fails, the backup is renamed back. When no backup exists, this
            ' rename throws, the outer catch logs it and ControllaLock is skipped.
            My.Computer.FileSystem.RenameFile(".\ConfigurationFiles\application.old", ".\ConfigurationFiles\application.dat")
         Finally
            ' After a successful download the backup is no longer needed. After a restore it no
            ' longer exists, so nothing is deleted.
            If My.Computer.FileSystem.FileExists(".\ConfigurationFiles\application.old") Then
               My.Computer.FileSystem.DeleteFile(".\ConfigurationFiles\application.old")
            End If

         End Try
         ' The check reads whichever application.dat is now on disk: freshly downloaded or
         ' restored.
         ControllaLock()
      Catch ex As Exception

         MyLog.SystemError("frmDorvoRio", "Errore nella creazione del file delle configurazioni FTP", ex)
      End Try
   End Sub
#End Region

#Region "Gestione File Lock"

   ''' <summary>
   ''' ControllaLock looks for a check date first under the item whose id equals the activation key,
   ''' then under the codice whose id equals the store ID. If that date is already past, it disables
   ''' the ribbon and shows an error. No file or no matching node means no block.
   ''' </summary>
   Private Sub ControllaLock()
      Dim ProgramLockDoc As New Xml.XmlDocument
      Dim NODE As Xml.XmlNode

      Try

         If System.IO.File.Exists(".\ConfigurationFiles\application.dat") Then
            ' With no resolver, Load does not fetch external DTDs or entities referenced by the
            ' file.
            ProgramLockDoc.XmlResolver = Nothing
            ProgramLockDoc.Load(".\ConfigurationFiles\application.dat")
            Dim THISITEM As Xml.XmlElement
            THISITEM = ProgramLockDoc.DocumentElement
            ' The path looks only at direct children of the root element and reads their check
            ' child.
            NODE = THISITEM.SelectSingleNode("item[@id='" & Manager.CFGManager.ActivationKey.ToString & "']/check")
            If NODE Is Nothing Then
               NODE = THISITEM.SelectSingleNode("codice[@id='" & Manager.CFGManager.IDNegozio.ToString & "']/check")
               If NODE Is Nothing Then
               Else
                  Dim DATA As Date
                  ' The text is converted to Date through VB's culture-dependent conversion.
                  ' Unparsable text throws into the catch, which logs it and leaves the menu
                  ' enabled.
                  DATA = NODE.InnerText

                  ' Now includes the time of day, so a check value with no time part means
                  ' midnight and the block starts as soon as that day begins.
                  If Now > DATA Then
                     BloccaMenu()
                     MsgBox("ERRORE DI SISTEMA 404." & vbCrLf & "Riavviare l'applicazione o chiamare " _
                            & "l'assistenza.", MsgBoxStyle.Critical, "Errore in DorvoRio")
                  End If
               End If

            Else
               Dim DATA As Date
               DATA = NODE.InnerText
               If Now > DATA Then
                  BloccaMenu()

                  MsgBox("ERRORE DI SISTEMA 404." & vbCrLf & "Riavviare l'applicazione o chiamare " _
                         & "l'assistenza.", MsgBoxStyle.Critical, "Errore in DorvoRio")
               End If
            End If
         End If
      Catch ex As Exception
         MyLog.SystemError("frmDorvoRio", "Errore nel controllo delle abilitazioni OTSFTP.", ex)
      End Try


   End Sub

   Private Sub BloccaMenu()

      ' Disabling the whole ribbon disables every command on it, and nothing in this code enables
      ' it again.
      Ribbon1.Enabled = False


   End Sub

#End Region

#Region "Gestione Task Thread Asincroni"
   Private Sub uiVistaPanelContainer_Click(sender As Object, e As EventArgs) Handles uiVistaPanelContainer.Click

   End Sub

   ''' <summary>
   ''' Every tick refreshes the live/total thread count. Every twelfth tick it also drops finished
   ''' threads and, when allowed, retries pending sends, passing the shared lstofThread list to each
   ''' manager.
   ''' </summary>
   Private Sub tmrTask_Tick(sender As Object, e As EventArgs) Handles tmrTask.Tick
      Try
         intAttendi += 1
         Dim attivi As Integer
         Dim qta As Integer
         If lstofThread Is Nothing Then
            attivi = 0
            qta = 0
         Else
            attivi = 0
            qta = lstofThread.Count
            For Each amwThread As Threading.Thread In lstofThread
               If amwThread.IsAlive Then
                  attivi += 1
               End If
            Next
         End If
         CCCTask.Text = "Task: ( " & attivi & " / " & qta & " )"

         ' intAttendi is incremented before this test, so starting from 0 the branch runs on the
         ' 12th tick and then resets the counter.
         If intAttendi > 11 Then
            intAttendi = 0
            ' Looping over a ToList copy lets Remove change lstofThread without breaking the
            ' enumeration. If lstofThread is Nothing this line throws, and the catch sets the
            ' placeholder label.
            For Each amwThread As Threading.Thread In lstofThread.ToList()
               If amwThread.IsAlive Then
               Else
                  lstofThread.Remove(amwThread)
                  amwThread = Nothing
               End If
            Next
            Dim Proseguo As Boolean
            ' Both conditions must hold: the retry setting is on and the mode is CLIENT, compared
            ' without regard to case.
            Proseguo = Manager.CFGManager.TentaDiInviareScontriniNonSpediti And Manager.CFGManager.Modalita.ToUpper = "CLIENT"

            If Proseguo Then
               Dim SM As New Manager.ScontrinoManager(lstofThread)

               ' Receipt, transfer and promo/fidelity sends are started in that order within the
               ' same tick.
               SM.InviaScontrinoPiuVecchio()

               Dim SMD As New Manager.TrasferimentoManager(lstofThread)

               SMD.InviaTrasferimentoPiuVecchio()
               Manager.PromozioniManager.RichiediSalvaMovimentiPromoFidelityNonInviateNelWeb(lstofThread)
            End If
         End If
      Catch ex As Exception
         ' Any exception in the tick leaves the label showing dashes instead of counts until a
         ' later tick succeeds.
         CCCTask.Text = "Task: ( - / - )"

      End Try
   End Sub
#End Region

End Class
