' Builds the XML fragments and text values for an export, and reads and runs the fidelity-card
' export for shops. Movement rows for one date are grouped by supplier into internalSupplier
' elements. Each movement carries an SKU element built by CreaSku and numeric children from the
' conversion helpers, which always write decimals with a dot separator.
' dataEsportazioneFidelityElverix returns the latest sync date recorded for a set of shops.
' esportaFidelityElverix runs the header and details exports inside one transaction scope.
Imports System.Collections.ObjectModel
Imports DorvoRio.PagesManager
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Data.SqlClient
Imports System.Data.DataTableExtensions
Imports System.Data.Linq
Imports System.Data.Linq.SqlClient
Imports System.Data.Linq.Mapping
Imports DorvoRio.fendalia.common
Imports DorvoRio.fendalia.common.SQLDatabase
Imports gm.Miscellaneous
Imports System.Data.Common
Imports System.Transactions

Namespace Manager
Partial Public Class SyncManager

#Region "Export Micro Strategy"

    Private Sub MicroStrategyInternalSupplierInData(ByRef elencoInt As System.Linq.IQueryable(Of getMovIntSyncDradetixResult), _
                                                    ByVal strData As String, _
                                                    ByRef xmlExtMov As System.Xml.XmlNode, _
                                                    ByRef fileXML As System.Xml.XmlDocument)



        Try
            Dim nodoInt As XmlNode = Nothing
            Dim idfornTemp As String = Nothing

            Dim attEle As XmlAttribute

            ' Grouping depends on this ordering: the loop starts a new supplier element only when
            ' the supplier ID differs from the previous row's, so rows for A, A, B give two
            ' elements. Unordered input would split one supplier across several elements.
            For Each myData In elencoInt.Where(Function(xx) xx.Data = strData).OrderBy(Function(x) x.IDFornitore).ThenBy(Function(xx) xx.IDTServer)

                ' A change in supplier ID closes the element being filled and opens a new one.
                If idfornTemp <> myData.IDFornitore Then
                    idfornTemp = myData.IDFornitore

                    ' Nothing only before the first group, so there is nothing to append yet.
                    If nodoInt IsNot Nothing Then
                        xmlExtMov.AppendChild(nodoInt)
                    End If


                    ' The supplier attributes are taken from the first row of each group; later
                    ' rows of the same supplier only add movements.
                    nodoInt = fileXML.CreateElement("", "internalSupplier", "")

                    attEle = fileXML.CreateAttribute("", "id", "")
                    attEle.Value = myData.IDFornitore
                    nodoInt.Attributes.Append(attEle)

                    attEle = fileXML.CreateAttribute("", "description", "")
                    attEle.Value = myData.DescFornitore
                    nodoInt.Attributes.Append(attEle)

                    attEle = fileXML.CreateAttribute("", "codeType", "")
                    attEle.Value = myData.TipoFornitore
                    nodoInt.Attributes.Append(attEle)

                    attEle = fileXML.CreateAttribute("", "dradetixId", "")
                    attEle.Value = myData.DradetixIDFornitore
                    nodoInt.Attributes.Append(attEle)

                End If

                ' Each row becomes one movement, identified by its IDTServer value in MRefDoc.
                Dim nodoMov As XmlNode = fileXML.CreateElement("", "movement", "")

                attEle = fileXML.CreateAttribute("", "MRefDoc", "")
                attEle.Value = myData.IDTServer.ToString
                nodoMov.Attributes.Append(attEle)


                nodoMov.AppendChild(CreaSku(myData.Articolo, myData.Collezione, myData.Taglia, myData.Colore, _
                                                   myData.Tiposku, String.Empty, fileXML))

                Dim nodoCh As XmlNode

                nodoCh = fileXML.CreateElement("", "movedQty", "")
                ' simpleToXml throws for quantities outside the 16-bit range, which aborts the
                ' whole export.
                nodoCh.AppendChild(simpleToXml(myData.Quantita, fileXML))
                nodoMov.AppendChild(nodoCh)

                nodoCh = fileXML.CreateElement("", "suggestedPrice", "")
                nodoCh.AppendChild(decToXML(myData.Prezzo, fileXML))
                nodoMov.AppendChild(nodoCh)

                nodoCh = fileXML.CreateElement("", "itemMediumCost", "")
                nodoCh.AppendChild(decToXML(myData.Costo, fileXML))
                nodoMov.AppendChild(nodoCh)

                nodoCh = fileXML.CreateElement("", "shippingDate", "")
                ' The characters at positions 0–3, 5–6 and 8–9 of DataSpedizione are joined with
                ' hyphens in year-month-day order. The other characters in the string are ignored,
                ' and a string shorter than ten characters makes Substring throw.
                nodoCh.AppendChild(fileXML.CreateTextNode(myData.DataSpedizione.Substring(0, 4) & "-" & _
                                                      myData.DataSpedizione.Substring(5, 2).PadLeft(2, "0"c) & "-" & _
                                                      myData.DataSpedizione.Substring(8, 2).PadLeft(2, "0"c)))
                nodoMov.AppendChild(nodoCh)

                nodoInt.AppendChild(nodoMov)

            Next

            ' The last group has no following change to append it, so it is appended here. Empty
            ' input appends nothing.
            If nodoInt IsNot Nothing Then
                xmlExtMov.AppendChild(nodoInt)
            End If


        Catch ex As Exception
            ' A bare Throw rethrows the exception with its original stack trace.
            Throw
        End Try


    End Sub

    ''' <summary>
    ''' Returns a detached SKU element owned by fileXML; the caller must append it.
    ''' </summary>
    Private Function CreaSku(ByVal strArticolo As String, ByVal strCollezione As String, ByVal strTaglia As String, _
                             ByVal strColore As String, ByVal strTipoSku As String, ByVal strCodiceSku As String, _
                                        ByRef fileXML As System.Xml.XmlDocument) As XmlNode

        Dim ele As XmlNode
        Dim attEle As XmlAttribute

        ele = fileXML.CreateElement("", "SKU", "")

        attEle = fileXML.CreateAttribute("", "typeCode", "")
        attEle.Value = strTipoSku
        ele.Attributes.Append(attEle)
        ' In Visual Basic, Nothing compares equal to String.Empty, so both an empty and a null
        ' code leave out skuCode.
        If strCodiceSku <> String.Empty Then
            attEle = fileXML.CreateAttribute("", "skuCode", "")
            attEle.Value = strCodiceSku
            ele.Attributes.Append(attEle)
        End If


        ' The children are always written in the order style, collection, size, color.
        Dim eleFiglio As XmlNode
        eleFiglio = fileXML.CreateElement("", "style", "")
        eleFiglio.AppendChild(fileXML.CreateTextNode(strArticolo))
        ele.AppendChild(eleFiglio)

        eleFiglio = fileXML.CreateElement("", "collection", "")
        eleFiglio.AppendChild(fileXML.CreateTextNode(strCollezione))
        ele.AppendChild(eleFiglio)

        eleFiglio = fileXML.CreateElement("", "size", "")
        eleFiglio.AppendChild(fileXML.CreateTextNode(strTaglia))
        ele.AppendChild(eleFiglio)

        eleFiglio = fileXML.CreateElement("", "color", "")
        eleFiglio.AppendChild(fileXML.CreateTextNode(strColore))
        ele.AppendChild(eleFiglio)

        Return ele
    End Function


#End Region


#Region "Conversione Standard"

    ''' <summary>
    ''' The length check applies only when blnControlloLunghezza is set. The sign counts toward the
    ''' length, so -123 is four characters against the default limit of 18.
    ''' </summary>
    Private Function intToXml(ByVal intValore As Integer, _
                               ByVal blnControlloLunghezza As Boolean, _
                               ByRef fileXML As System.Xml.XmlDocument, _
                                Optional ByVal intNumeroCaratteri As Integer = 18) As XmlText

        Dim strInt As String

        strInt = CStr(intValore)

        If blnControlloLunghezza And strInt.Length > intNumeroCaratteri Then
            Throw New System.Exception("ERRORE l'ID supera i 18 caratteri!")
        End If

        intToXml = fileXML.CreateTextNode(strInt)


    End Function

    ''' <summary>
    ''' Values outside the range are logged and are clamped only when blnForzaLimiti is set. With
    ''' limits 0–100 and forcing on, 150 is written as 100.
    ''' </summary>
    Private Function decToXML(ByVal decValore As Decimal, _
                               ByVal decMinimo As Decimal, _
                               ByVal decMassimo As Decimal, _
                               ByVal intCaratteriDecimali As Integer, _
                               ByVal blnForzaLimiti As Boolean, _
                               ByRef fileXML As System.Xml.XmlDocument) As XmlText

        Dim strdec As String


        Dim blnSupero As Boolean = (decValore > decMassimo Or decValore < decMinimo)

        If blnSupero = True Then
            fendalia.common.MyLog.SystemError("ExportMicro", "Il valore " & CStr(decValore) & " dello scontrino non è all'interno dell'intervallo minimo", Nothing)
            If blnForzaLimiti = True Then
                If decValore > decMassimo Then  'Uso SystemError e non systemLog (Warning visto che si è verificato un errore semplicemente arrotondato
                    decValore = decMassimo
                End If
                If decValore < decMinimo Then
                    decValore = decMinimo
                End If
            End If
        End If


        ' Decimal Math.Round defaults to rounding half to even, so 2.345 becomes 2.34 and 2.355
        ' becomes 2.36. The implicit conversion to String uses the current culture, which may
        ' produce a comma separator.
        strdec = Math.Round(decValore, 2)

        ' The conversion to String adds no thousands separators, so the only comma to replace is
        ' the decimal one: "1234,5" becomes "1234.5".
        decToXML = fileXML.CreateTextNode(convertVirgoleInPunti(strdec))

    End Function


    ''' <summary>
    ''' The accepted range is exactly that of a 16-bit signed integer.
    ''' </summary>
    Private Function simpleToXml(ByVal intValore As Integer, ByRef fileXML As System.Xml.XmlDocument) As XmlText

        'verificare sia < 32 kB
        'verificare che sia integer  il cast dei menù lo trasforma automaticamente in Integer
        If intValore > 32767 Or intValore < -32768 Then Throw New System.Exception("ERRORE il valore " & intValore & " non appartiene ai Simple ")

        Dim strValore As String

        strValore = intValore

        simpleToXml = fileXML.CreateTextNode(strValore)

    End Function


    ''' <summary>
    ''' Unlike the ranged overload, this writes the full precision with no rounding or limits.
    ''' </summary>
    Private Function decToXML(ByVal decValore As Decimal, ByRef fileXML As System.Xml.XmlDocument) As XmlText

        Dim strValore As String

        strValore = decValore

        decToXML = fileXML.CreateTextNode(convertVirgoleInPunti(strValore))

    End Function


    ''' <summary>
    ''' Same conversion as the previous overload, but it returns the string instead of creating a
    ''' text node.
    ''' </summary>
    Private Function decToXML(ByVal decValore As Decimal) As String

        Dim strValore As String

        strValore = decValore

        decToXML = convertVirgoleInPunti(strValore)

    End Function

    ' messo privata
    Private Function convertVirgoleInPunti(ByVal strValore As String) As String
        ' Replaces every comma, not only the first.
        convertVirgoleInPunti = strValore.Replace(",", ".")
    End Function

    ''' <summary>
    ''' Returns Nothing when no shop matches, when every matching date is null, or when any error
    ''' occurs. Errors are logged and never rethrown.
    ''' </summary>
    Public Function dataEsportazioneFidelityElverix(ByVal negozi As List(Of String)) As Date?
        dataEsportazioneFidelityElverix = Nothing
        Try
            Using conn As DbConnection = SQLDatabase.getNewOpenConnection

                ' Usiamo il max SyncFCDradetix al posto di getdate() perchè mi serve che sia l'ultima data impostata quella 
                ' da cui ricominciare a elaborare.
                Dim cmd As DbCommand = Nothing
                Dim max As Object = Nothing

                cmd = MyCastDB.NuovoCommand()
                Dim nomiParametri As New List(Of String)
                ' Each shop gets its own numbered parameter, so shop values never enter the SQL
                ' text. A null entry is sent as an empty string.
                For i As Integer = 0 To negozi.Count - 1
                    Dim par As DbParameter = cmd.CreateParameter()
                    par.ParameterName = "@neg" & i
                    par.Value = If(negozi(i), String.Empty)
                    cmd.Parameters.Add(par)
                    nomiParametri.Add(par.ParameterName)
                Next
                ' An empty list would produce "IN ()", which is invalid SQL. A single empty-string
                ' parameter keeps the statement valid.
                If nomiParametri.Count = 0 Then
                    Dim parVuoto As DbParameter = cmd.CreateParameter()
                    parVuoto.ParameterName = "@neg0"
                    parVuoto.Value = String.Empty
                    cmd.Parameters.Add(parVuoto)
                    nomiParametri.Add(parVuoto.ParameterName)
                End If
                ' The upper bound of getdate() excludes sync dates set in the future.
                cmd.CommandText = "SELECT MAX([SyncFCDradetix]) AS SyncFCDradetix FROM [Negozio] WHERE SyncFCDradetix<= getdate() AND IDNegozio IN (" & _
                    String.Join(",", nomiParametri.ToArray()) & ")"
                cmd.Connection = conn
                max = cmd.ExecuteScalar()

                ' MAX over no matching rows returns DBNull rather than Nothing, so both cases are
                ' checked.
                If max IsNot Nothing AndAlso max IsNot DBNull.Value Then
                    dataEsportazioneFidelityElverix = CDate(max)
                End If

            End Using
        Catch ex As Exception
            DorvoRio.fendalia.common.MyLog.SystemError("SyncMng", "Errore in recupero ultima data invio FidelityCard", ex)
            dataEsportazioneFidelityElverix = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Only works in SERVER mode (compared case-insensitively); in any other mode the call does
    ''' nothing.
    ''' </summary>
    Public Sub esportaFidelityElverix(ByVal negozio As NegoziManager.Negozio, ByVal daData As Date?, ByVal aData As Date?, ByVal pathfile As String)

        ' Anche qui, non possiamo stare senza granchè provando a occire la tabella fino al minuto successivo, e
        '  la gestione diventa ENTRAMBE LE RIGHE O NESSUNA
        If CFGManager.Modalita.ToUpper() = "SERVER" Then
            ' Both exports run in one ambient transaction using the options in SQLDatabase.objTO.
            ' Work enlisted in it is kept only if both exports succeed.
            Using transo As New TransactionScope(TransactionScopeOption.Required, DorvoRio.fendalia.common.SQLDatabase.objTO)
                Try
                    esportaFidelityElverixHeader(negozio, daData, aData, pathfile)
                    esportaFidelityElverixDetails(negozio, daData, aData, pathfile)
                    ' Complete is reached only after both calls return. If either call throws, the
                    ' scope is disposed without completing and the enlisted work is rolled back.
                    transo.Complete()
                Catch ex As Exception
                    Throw ex
                Finally

                End Try
            End Using
        End If

    End Sub

#End Region
End Class

End Namespace
