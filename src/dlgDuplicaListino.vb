' Modal dialog that collects the settings for creating or duplicating a price list: validity
' dates, price, surcharge, discount, deduction and quantity range. The constructor seeds the two
' dates, Load copies them into the date pickers, and either confirm button runs settaDati, which
' validates the inputs, stores them in the private fields and closes with OK. The caller reads the
' results through the read-only properties once the dialog returns.
Imports System.Windows.Forms

Public Class dlgDuplicaListino

    Private _nuovo As Boolean = False
    Private _daData As Date = Now.Date
    ''' <summary>
    ''' Default end is the last minute of today, for example 23:59 when today is the start date.
    ''' </summary>
    Private _aData As Date = Now.Date.AddDays(1).AddMinutes(-1)
    Private _prezzo As Decimal = 0
    Private _maggiorazione As Decimal = 0
    Private _sconto As Decimal = 0
    Private _deduzione As Decimal = 0
    Private _daQta As Decimal = 0
    ''' <summary>
    ''' Upper quantity bound defaults to 999999, so an unchanged range covers practically every
    ''' quantity.
    ''' </summary>
    Private _aQta As Decimal = 999999
    Private _qtaOmaggi As Decimal = 0

    ''' <summary>
    ''' True when the dialog was confirmed with btnNuovo, False when confirmed with btnDuplica.
    ''' </summary>
    Public ReadOnly Property nuovo As Boolean
        Get
            Return _nuovo
        End Get
    End Property
    Public ReadOnly Property daData As Date
        Get
            Return _daData
        End Get
    End Property
    Public ReadOnly Property aData As Date
        Get
            Return _aData
        End Get
    End Property
    Public ReadOnly Property prezzo As Decimal
        Get
            Return _prezzo
        End Get
    End Property
    Public ReadOnly Property maggiorazione As Decimal
        Get
            Return _maggiorazione
        End Get
    End Property
    Public ReadOnly Property sconto As Decimal
        Get
            Return _sconto
        End Get
    End Property
    Public ReadOnly Property deduzione As Decimal
        Get
            Return _deduzione
        End Get
    End Property
    Public ReadOnly Property daQta As Decimal
        Get
            Return _daQta
        End Get
    End Property
    Public ReadOnly Property aQta As Decimal
        Get
            Return _aQta
        End Get
    End Property
    Public ReadOnly Property omaggi As Decimal
        Get
            Return _qtaOmaggi
        End Get
    End Property

    Private Sub btnNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuovo.Click
        If settaDati(True) Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
    Private Sub btnDuplica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDuplica.Click
        If settaDati(False) Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns False and puts focus back on the price field when price, surcharge, discount and
    ''' deduction are all zero; otherwise it copies every control value into the fields and returns
    ''' True.
    ''' </summary>
    Private Function settaDati(ByVal nuovoListino As Boolean) As Boolean
        If CDec(edPrezzo.Value) = 0 And CDec(edMaggiorazione.Value) = 0 And CDec(edSconto1.Value) = 0 And CDec(edDeduzione.Value) = 0 Then
            frmMsgBox.MostraMessaggio("Nessun campo prezzo/sconto impostato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Me.edPrezzo.Focus()
            Me.edPrezzo.SelectAll()
            Return False
        End If

        _nuovo = nuovoListino
        _daData = ccDaData.Value
        ' Moves the end date to the last minute of the chosen day, whatever time the picker holds,
        ' so 10 March 08:00 becomes 10 March 23:59.
        _aData = ccAData.Value.Date.AddDays(1).AddMinutes(-1)
        _prezzo = CDec(edPrezzo.Value)
        _maggiorazione = CDec(edMaggiorazione.Value)
        _sconto = CDec(edSconto1.Value)
        _deduzione = CDec(edDeduzione.Value)
        _daQta = CDec(edDaQta.Value)
        _aQta = CDec(edAQta.Value)
        Return True
    End Function

    Public Sub New(ByVal inizioValidita As Date, ByVal fineValidita As Date)
        InitializeComponent()
        _daData = inizioValidita
        ' Stored unchanged here; the end-of-day adjustment happens only in settaDati.
        _aData = fineValidita
    End Sub

    Private Sub dlgDuplicaListino_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        ' Shows the dates passed to the constructor, or the defaults, in the pickers.
        ccDaData.Value = _daData
        ccAData.Value = _aData
    End Sub
End Class
