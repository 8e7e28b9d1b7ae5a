' Shows a dialog where the user ticks article anomaly checks and turns them into one filter
' expression of OR-joined conditions inside outer parentheses, which the caller reads through
' Filtro. The constructor receives the current filter, Load ticks each box by searching that text
' for a fragment of its condition, and confirm rebuilds the text from the boxes in a fixed order.
' Cancel empties the filter. Confirm with nothing ticked shows a message and leaves the dialog
' open.
Imports DorvoRio.Manager
Imports DorvoRio.Utility
Imports DorvoRio.Data

Public Class frmFiltriAnomalieArticoli

    ''' <summary>
    ''' Holds the filter passed in until confirm or cancel overwrites it. Filtro returns whatever it
    ''' holds at that moment.
    ''' </summary>
    Dim strFiltro As String = Nothing

    Public ReadOnly Property Filtro As String
        Get
            Return strFiltro
        End Get

    End Property

    Private Sub btnConferma_Click(sender As System.Object, e As System.EventArgs) Handles btnConferma.Click

        ' Marchio comes first, so it opens the outer parenthesis together with its own term. Each
        ' later block checks whether the text is still exactly "(" to decide whether it needs a
        ' leading " OR ". Example: with only Reparto and Costo ticked, the result is "((Reparto =
        ' '') OR (Costo = 0))".
        If chkMarchio.Checked Then
            strFiltro = "((Marchio = '')"
        Else
            strFiltro = "("
        End If

        If chkReparto.Checked Then
            If strFiltro = "(" Then
                strFiltro += "(Reparto = '')"
            Else
                strFiltro += " OR (Reparto = '')"
            End If
        End If

        If chkFamiglia.Checked Then
            If strFiltro = "(" Then
                strFiltro += "(Famiglia = '')"
            Else
                strFiltro += " OR (Famiglia = '')"
            End If
        End If

        If chkGruppo.Checked Then
            If strFiltro = "(" Then
                strFiltro += "(Gruppo = '')"
            Else
                strFiltro += " OR (Gruppo = '')"
            End If
        End If

        If chkSesso.Checked Then
            If strFiltro = "(" Then
                strFiltro += "(Sesso = '')"
            Else
                strFiltro += " OR (Sesso = '')"
            End If
        End If

        If chkFascia.Checked Then
            If strFiltro = "(" Then
                strFiltro += "(Fascia = '')"
            Else
                strFiltro += " OR (Fascia = '')"
            End If
        End If

        If chkAnno.Checked Then
            If strFiltro = "(" Then
                ' Anno counts as an anomaly when it is empty, or when it is '00' and Stagione is
                ' not 'C'.
                strFiltro += "(Anno = '' OR ( Anno = '00' AND Stagione <> N'C'))"
            Else
                strFiltro += " OR (Anno = '' OR ( Anno = '00' AND Stagione <> N'C'))"
            End If
        End If

        If chkStagione.Checked Then
            If strFiltro = "(" Then
                strFiltro += "((Stagione <> N'C') AND (Stagione <> N'P') AND (Stagione <> N'E') AND (Stagione <> N'I') AND (Stagione <> N'A'))"
            Else
                strFiltro += " OR ((Stagione <> N'C') AND (Stagione <> N'P') AND (Stagione <> N'E') AND (Stagione <> N'I') AND (Stagione <> N'A'))"
            End If
        End If

        If chkCosto.Checked Then
            If strFiltro = "(" Then
                strFiltro += "(Costo = 0)"
            Else
                strFiltro += " OR (Costo = 0)"
            End If
        End If

        If chkPrezzo.Checked Then
            If strFiltro = "(" Then
                strFiltro += "(Prezzo = 0)"
            Else
                strFiltro += " OR (Prezzo = 0)"
            End If
        End If


        If chkBloccati.Checked Then
            If strFiltro = "(" Then
                ' The enum member's name, produced by ToString, is compared as text. This only
                ' matches if the column stores the names.
                strFiltro += "(LockArticolo = '" & ArticoliManager.Articolo.StatoLockArticolo.Bloccato.ToString & "')"
            Else
                strFiltro += " OR (LockArticolo = '" & ArticoliManager.Articolo.StatoLockArticolo.Bloccato.ToString & "')"
            End If
        End If

        If chkDisabilitati.Checked Then
            If strFiltro = "(" Then
                strFiltro += "(Stato = '" & ArticoliManager.Articolo.StatoArticolo.Invisibile.ToString & "')"
            Else
                strFiltro += " OR (Stato = '" & ArticoliManager.Articolo.StatoArticolo.Invisibile.ToString & "')"
            End If
        End If

        If chkPrezzoBloccato.Checked Then
            If strFiltro = "(" Then
                strFiltro += "(StatoPrezzo = '" & ArticoliManager.Articolo.StatoPrezzoArticolo.Chiuso.ToString & "')"
            Else
                strFiltro += " OR (StatoPrezzo = '" & ArticoliManager.Articolo.StatoPrezzoArticolo.Chiuso.ToString & "')"
            End If
        End If

        If chkPrezzoClientBloccato.Checked Then
            If strFiltro = "(" Then
                strFiltro += "(StatoPrezzoClient = '" & ArticoliManager.Articolo.StatoPrezzoArticolo.Chiuso.ToString & "')"
            Else
                strFiltro += " OR (StatoPrezzoClient = '" & ArticoliManager.Articolo.StatoPrezzoArticolo.Chiuso.ToString & "')"
            End If
        End If

        ' If the text is still only "(", no box was ticked, and Nothing marks that case. Otherwise
        ' the closing parenthesis is added.
        If strFiltro = "(" Then
            strFiltro = Nothing
        Else
            strFiltro &= ")"
        End If

        If strFiltro Is Nothing Then
            ' DialogResult is not set, so the form stays open for another try. The previous filter
            ' has already been replaced with Nothing at this point.
            frmMsgBox.MostraMessaggio("Nessuna opzione selezionata!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If


    End Sub

    Private Sub btnAnnulla_Click(sender As System.Object, e As System.EventArgs) Handles btnAnnulla.Click
        ' After a cancel, Filtro returns Nothing rather than the filter that was passed to the
        ' constructor.
        strFiltro = Nothing
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Public Sub New(ByVal filtroCorrente As String)

        InitializeComponent()

        ' This value must not be Nothing, because Load calls Contains on it directly.
        strFiltro = filtroCorrente

    End Sub

    Private Sub frmFiltriAnomalieArticoli_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

        ' Matching is by substring, so some patterns are chosen to avoid overlaps. "Stagione <>
        ' N'P'" avoids the Anno term, which contains only "Stagione <> N'C'". "(Prezzo" skips the
        ' StatoPrezzo columns. "Stato =" does not occur inside "StatoPrezzo =". "StatoPrezzo ="
        ' does not occur inside "StatoPrezzoClient =".
        chkMarchio.Checked = strFiltro.Contains("Marchio")
        chkFamiglia.Checked = strFiltro.Contains("Famiglia")
        chkGruppo.Checked = strFiltro.Contains("Gruppo")
        chkReparto.Checked = strFiltro.Contains("Reparto")
        chkSesso.Checked = strFiltro.Contains("Sesso")
        chkFascia.Checked = strFiltro.Contains("Fascia")
        chkAnno.Checked = strFiltro.Contains("Anno")
        chkStagione.Checked = strFiltro.Contains("Stagione <> N'P'")
        chkCosto.Checked = strFiltro.Contains("Costo")
        chkPrezzo.Checked = strFiltro.Contains("(Prezzo")
        chkBloccati.Checked = strFiltro.Contains("LockArticolo")
        chkDisabilitati.Checked = strFiltro.Contains("Stato =")
        chkPrezzoBloccato.Checked = strFiltro.Contains("StatoPrezzo =")
        chkPrezzoClientBloccato.Checked = strFiltro.Contains("StatoPrezzoClient")
    End Sub

End Class
