' Fetches the store list once and binds that one list to the store combo box and to two drop-downs
' of the archive grid.
Imports Janus.Windows.GridEX

Partial Public Class viewArchivioScontrini
    Inherits DorvoRio.viewBase

    Private Sub CaricaNegozi()
        Dim man As New Manager.NegoziManager
        lstNG = man.ListaNegozi(False, False)
        Me.cmbIDNegozio.Clear()
        Me.cmbIDNegozio.DataSource = lstNG
        ' Both drop-downs share the same list and differ only in the data member each one binds
        ' to.
        CType(gridArchivio.DropDowns("Negozio"), GridEX).SetDataBinding(lstNG, "Negozio")
        CType(gridArchivio.DropDowns("CittaNegozio"), GridEX).SetDataBinding(lstNG, "CittaNegozio")

        man = Nothing
    End Sub

End Class
