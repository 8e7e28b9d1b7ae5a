' Checks that run before an inventory is deleted, and the deletion itself, for the selected shop's
' open inventory. Each check builds a new InventariDataContext in the shared DB field and counts
' rows of DBMovimentiInventario, matched by IDNegozio together with either DataInventario or
' NumeroInventario. cancellaInventario calls ControllaUnicoInventario first and
' ControllaRigheInventariate after the user confirms. It then deletes the movement rows and the
' DesVar entry in one script and reloads the shop's inventory list.
Imports System.Drawing.Printing
Imports System.Data.Linq
Imports Janus.Windows.GridEX
Imports Microsoft.SqlServer
Imports System.Linq
Imports System.Linq.Expressions

Imports System.IO.Path
Imports Microsoft.SqlServer.Management.Common

Partial Public Class viewInventario
    Inherits viewBase


    ''' <summary>
    ''' Returns True only when a shop is chosen, DesVar holds at least one "Inventario" entry for
    ''' it, and at most one distinct IDInventario has movements whose DescInv starts with
    ''' DataInventario. Each failure shows its own message.
    ''' </summary>
    Private Function ControllaUnicoInventario() As Boolean

        If IDNegozio = "" Then
            frmMsgBox.MostraMessaggio("Scegli un negozio!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Return False
        End If

        Dim desv As New fendalia.common.DesvarManager
        Dim di As List(Of fendalia.common.DesvarManager.DesVar) = desv.leggi("Inventario", IDNegozio)

        If di Is Nothing OrElse di.Count = 0 Then
            frmMsgBox.MostraMessaggio("Nessun inventario aperto!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            desv = Nothing
            Return False
        End If

        Dim qn As Integer

        Try
            DB = Nothing : DB = New InventariDataContext()


            ' The 8-character prefix of DescInv is compared with DataInventario. For example,
            ' movements under IDInventario 5 and 7 on the same date give qn = 2, and the check is
            ' refused.
            qn = (From mov In DB.DBMovimentiInventario _
           Where (mov.IDNegozio = IDNegozio) AndAlso (mov.DescInv.Substring(0, 8) = DataInventario) _
           Group mov By mov.IDInventario Into Group _
           Select IDInventario).Count()


            If qn > 1 Then
                frmMsgBox.MostraMessaggio("Esistono più inventari!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                Return False
            End If

        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore nel recupero dei dati di inventario!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Unlike the other checks, an empty shop returns False without a message. Zero rows for the
    ''' shop and NumeroInventario shows "Non esiste nessuna riga."
    ''' </summary>
    Private Function ControllaNumeroRigheMovimentiInventario() As Boolean

        If IDNegozio = "" Then
            Return False
        End If

        DB = Nothing : DB = New InventariDataContext()


        Dim q As Integer = (From mov In DB.DBMovimentiInventario _
        Where (mov.IDNegozio = IDNegozio) AndAlso (mov.IDInventario = NumeroInventario) _
        Select mov).Count()


        If q = 0 Then
            frmMsgBox.MostraMessaggio("Non esiste nessuna riga.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Return False
        End If

        Return True

    End Function

    Private Sub cancellaInventario()
        If Not ControllaUnicoInventario() Then Exit Sub

        ' DataInventario is read as year (4), month (2), day (2): with no shop or no inventory
        ' open (no date) ControllaUnicoInventario has said so above. The dialog defaults to No.
        If frmMsgBox.MostraMessaggio(String.Format("Sei sicuro di cancellare l'inventario {0} del {1} - note:{2} ?", NumeroInventario, DateSerial(DataInventario.Substring(0, 4), DataInventario.Substring(4, 2), DataInventario.Substring(6, 2)).ToShortDateString(), Note), frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
            ' The second confirmation is asked only when some rows already carry a counted
            ' quantity.
            If ControllaRigheInventariate() Then
                If Not frmMsgBox.MostraMessaggio("Esistono righe inventariate." + vbNewLine + "Sei sicuro di voler cancellare l'inventario?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
                    Exit Sub
                End If
            End If

            Dim staz As String = Manager.CFGManager.StagioneCorrente

            Try
                ' Toolbar, buttons and layout are disabled so the user cannot act on the view
                ' while the delete runs. DoEvents lets them repaint as disabled before the work
                ' starts.
                cmdViewManager.TopRebar.Enabled = False
                btnEsci.Enabled = False
                btnSalva.Enabled = False
                LayMovInv.Enabled = False

                My.Application.DoEvents()

                Cursor.Current = Cursors.WaitCursor

                My.Application.DoEvents()

                Dim cn = New ServerConnection(fendalia.common.SQLDatabase.getDefaultOpenConnection())
                ' Single quotes in the shop code are doubled so it stays inside the SQL string
                ' literal.
                Dim idNegozioSql As String = Replace(IDNegozio, "'", "''")
                ' The GO lines split the script into two batches, which
                ' ServerConnection.ExecuteNonQuery runs in order. The first deletes the movements,
                ' the second the matching DesVar record (chiave 'inventario', Sequenza = inventory
                ' number, Codice = shop).
                Dim Str As String = "DELETE FROM MovimentiInventario WHERE ( IDInventario = " & NumeroInventario & " AND IDNegozio = '" & idNegozioSql & "')" & vbNewLine & _
                                "GO " & vbNewLine & _
                                "DELETE FROM DesVar WHERE (chiave = 'inventario' AND Sequenza = " & NumeroInventario & " AND Codice = '" & idNegozioSql & "')" & vbNewLine & _
                                "GO " & vbNewLine

                cn.ExecuteNonQuery(Str)

                ' Reloads the shop's inventories so the deleted one disappears from the view.
                caricaInventariNegozio()

            Catch ex As Exception
                frmDorvoRio.VisualizzaLogUtente(Now(), "Errore : " & ex.Message, Nothing)
            Finally
                cmdViewManager.TopRebar.Enabled = True
                btnEsci.Enabled = True
                btnSalva.Enabled = True
                LayMovInv.Enabled = True

                GC.Collect()

                Me.Cursor = Cursors.Default

                My.Application.DoEvents()
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Returns True when any movement of the current inventory has Quantita &gt; 0. For example,
    ''' quantities 0, 0, 3 give q = 1, so the result is True.
    ''' </summary>
    Private Function ControllaRigheInventariate() As Boolean

        If IDNegozio = "" Then
            Return False
        End If

        DB = Nothing : DB = New InventariDataContext()

        Dim q As Integer = (From mov In DB.DBMovimentiInventario _
        Where (mov.IDNegozio = IDNegozio) AndAlso (mov.IDInventario = NumeroInventario) AndAlso (mov.Quantita > 0) _
        Select mov).Count()


        If q = 0 Then
            Return False
        End If

        Return True

    End Function

End Class
