''' <summary>
''' A draggable tile for a table (frmDorvoRio.TavoloAperto) on a layout panel. It holds an index,
''' Iesimo, and optionally the table it shows. The second constructor and Riposizionami place the
''' tile at the table's stored position. Pressing the mouse on Label2 starts a move drag that
''' carries the tile itself. Double-clicking the image passes Iesimo to ScegliTavolo on the
''' dlgVisualizzaTavoli two parents up.
''' </summary>
Public Class ctrTavolo
    Private mIesimo As Integer
    Public Property Iesimo() As Integer
        Get
            Return mIesimo
        End Get
        Set(ByVal value As Integer)
            mIesimo = value
        End Set
    End Property
    Private mTavolo As frmDorvoRio.TavoloAperto
    Public Property Tavolo() As frmDorvoRio.TavoloAperto
        Get
            Return mTavolo
        End Get
        Set(ByVal value As frmDorvoRio.TavoloAperto)
            mTavolo = value
        End Set
    End Property

    Private Sub Label2_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label2.MouseDown
        DoDragDrop(Me, DragDropEffects.Move)
    End Sub
    Public Sub New(ByRef imgLogo As Image, ByVal strTitolo As String, ByVal numeroTavolo As Integer)
        MyBase.New()
        InitializeComponent()
        immagine.Image = imgLogo
        lblTitolo.Text = strTitolo
        mIesimo = numeroTavolo
    End Sub
    Public Sub New(ByRef imgLogo As Image, ByVal TavoloAttivo As frmDorvoRio.TavoloAperto, ByVal NumeroScheda As Integer, ByVal LarghezzaPannello As Integer, ByVal AltezzaPannello As Integer)
        MyBase.New()
        InitializeComponent()
        immagine.Image = imgLogo
        mTavolo = TavoloAttivo
        lblTitolo.Text = mTavolo.Titolo
        mIesimo = NumeroScheda
        Left = mTavolo.Posizione.X
        Top = mTavolo.Posizione.Y
    End Sub
    ''' <summary>
    ''' Needs Tavolo to be set, by the second constructor or the property.
    ''' </summary>
    Public Sub Riposizionami(ByVal LarghezzaPannello As Integer, ByVal AltezzaPannello As Integer)
        Left = mTavolo.Posizione.X
        Top = mTavolo.Posizione.Y
        ' Integer division snaps the tile to a grid of its own size: with Posizione.X = 130 and
        ' Width = 50, 130 \ 50 = 2, so Left becomes 100.
        Left = (Left \ Width) * Width
        Top = (Top \ Height) * Height
    End Sub
    Private Sub immagine_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles immagine.Click
    End Sub

    Private Sub immagine_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles immagine.DoubleClick
        ' Parent.Parent must be a dlgVisualizzaTavoli, otherwise CType throws
        ' InvalidCastException.
        CType(Parent.Parent, dlgVisualizzaTavoli).ScegliTavolo(mIesimo)
    End Sub
End Class
