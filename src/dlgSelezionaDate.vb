''' <summary>
''' Shows a dialog for picking a date range. The constructor seeds the range, Load copies it into
''' the two date pickers, and OK reads the pickers back into the read-only properties before closing
''' with DialogResult.OK. Cancel leaves the stored range unchanged.
''' </summary>
Public Class dlgSelezionaDate

    '-----------------------------------------------------
    Private mDaData As Date = Now.Date
    ''' <summary>
    ''' The default end is the last minute of today: today 00:00 plus 1 day minus 1 minute gives
    ''' 23:59.
    ''' </summary>
    Private mAData As Date = Now.Date.AddDays(1).AddMinutes(-1)

    Public ReadOnly Property DaData() As Date
        Get
            Return mDaData
        End Get
    End Property

    Public ReadOnly Property AData() As Date
        Get
            Return mAData
        End Get
    End Property

    '-----------------------------------------------------

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        mDaData = dtInizioValidita.Value
        ' The end picker's time is dropped and replaced by 23:59, so the range covers the whole
        ' final day.
        mAData = dtFineValidita.Value.Date.AddDays(1).AddMinutes(-1)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub


    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgSelezionaDate_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        My.Forms.frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

        ' Load runs after the constructor, so the pickers show the values passed to New.
        dtInizioValidita.Value = mDaData
        dtFineValidita.Value = mAData

    End Sub

    Public Sub New(ByVal daData As Date, ByVal adata As Date)

        ' This call is required by the designer.
        InitializeComponent()

        mDaData = daData
        mAData = adata

    End Sub

End Class
