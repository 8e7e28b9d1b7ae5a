' Holds the values a receipt payment dialog returns to its caller and prepares the dialog for one
' receipt. The constructor builds the controls and then calls Init. Init copies the totals,
' number, deduction and promotions from the given receipt and sets every tendered amount back to
' zero. When the register is not in touch mode, it also shrinks the form and removes the keypad
' panel. In RT mode, Init sets a shared configuration flag, hides the ALTRO button and adds the
' returned total to the receipt total.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports DorvoRio.Utility
Imports System.Windows.Forms

Partial Public Class frmPagamentoScontrino
    Inherits System.Windows.Forms.Form

   'Valori da restituire
   ''' <summary>
   ''' These values are read by the caller through the read-only properties below once the dialog
   ''' has closed.
   ''' </summary>
   Private mTotaleScontrino As Decimal = 0
   ''' <summary>
   ''' Total tendered. Init sets it back to zero, so a dialog reused for another receipt starts with
   ''' nothing paid.
   ''' </summary>
   Private mTotaleVersato As Decimal = 0
   Private mResto As Decimal = 0
   Private mTipoPagamento As Manager.ScontrinoManager.Scontrino.TipoPagamento = Manager.ScontrinoManager.Scontrino.TipoPagamento.CONT


   ''' <summary>
   ''' Amount tendered for each payment type. Init sets all five to zero, and the caller reads them
   ''' through the matching properties below.
   ''' </summary>
   Private mVersatoCONT As Decimal = 0
   Private mVersatoPOS As Decimal = 0
   Private mVersatoCARTA As Decimal = 0
   Private mVersatoASSEGNI As Decimal = 0
   Private mVersatoALTRO As Decimal = 0

   Private mDeduzione As Decimal = 0 : Private mDeduzioni As Decimal
   Private mNote As String = ""
   Private mNrScontrinoFiscale As Integer = 0
   ''' <summary>
   ''' Init stores this as an absolute value, so a return total of -12.50 is kept as 12.50.
   ''' </summary>
   Private mTotaleReso As Decimal = 0
   ''' <summary>
   ''' Init copies this flag and the next field straight from its arguments.
   ''' </summary>
   Private mMonoDeduzione As Boolean = False
   Private mDeduzioniSuRiga As Decimal = 0
   Private mNumBuoniNegozio As Integer = 0
   Private mNumBuoniElverix As Integer = 0

   ''' <summary>
   ''' Init sets this value and the checkbox from the same argument, so both start out in agreement.
   ''' </summary>
   Public ReadOnly Property StampaSecondoScontrino() As Boolean
      Get
         Return mStampaSecondoScontrino
      End Get
   End Property

   ''' <summary>
   ''' Init always sets this to 1.
   ''' </summary>
   Public ReadOnly Property NumeroScontriniDicortesia() As Integer
      Get
         Return mNumeroScontriniDiCortesia
      End Get
   End Property

   Public ReadOnly Property Note() As String
      Get
         Return mNote
      End Get
   End Property

   Public ReadOnly Property Deduzione() As Decimal
      Get
         Return mDeduzione
      End Get
   End Property

   Public ReadOnly Property Resto() As Decimal
      Get
         Return mResto
      End Get
   End Property

   Public ReadOnly Property TotaleVersato() As Decimal
      Get
         Return mTotaleVersato
      End Get
   End Property

   Public ReadOnly Property TipoPagamento() As Manager.ScontrinoManager.Scontrino.TipoPagamento
      Get
         Return mTipoPagamento
      End Get
   End Property

   Public ReadOnly Property VersatoCONT() As Decimal
      Get
         Return mVersatoCONT
      End Get
   End Property

   Public ReadOnly Property VersatoPOS() As Decimal
      Get
         Return mVersatoPOS
      End Get
   End Property

   Public ReadOnly Property VersatoCARTA() As Decimal
      Get
         Return mVersatoCARTA
      End Get
   End Property

   Public ReadOnly Property VersatoASSEGNI() As Decimal
      Get
         Return mVersatoASSEGNI
      End Get
   End Property

   Public ReadOnly Property VersatoALTRO() As Decimal
      Get
         Return mVersatoALTRO
      End Get
   End Property

   Public ReadOnly Property TotaleScontrino() As Decimal
      Get
         Return mTotaleScontrino
      End Get
   End Property

   ''' <summary>
   ''' Returns the promotion list that Init took from the receipt's Promo, so the promotions can be
   ''' tracked.
   ''' </summary>
   Public ReadOnly Property Promo() As List(Of Manager.ScontrinoManager.Scontrino.PromoScontrinoManager.PromoScontrino)
      Get
         Return mPromo
      End Get
   End Property

   Public ReadOnly Property CodiceLotteria() As String
      Get
         Return mCodiceLotteria
      End Get
   End Property

   ''' <summary>
   ''' InitializeComponent has to run first, because Init uses controls such as pnlTastierino,
   ''' chkScontrinoDiCortesia and edVersato.
   ''' </summary>
   Sub New(ByVal sc As Manager.ScontrinoManager.Scontrino, ByVal monoDeduzione As Boolean, ByVal deduzioneSuRighe As Decimal, ByVal StampaSecondoScontrino As Boolean)
      InitializeComponent()
      Init(sc, monoDeduzione, deduzioneSuRighe, StampaSecondoScontrino)
   End Sub

   ''' <summary>
   ''' Init is public and resets every amount on each call, so it can prepare the same form for
   ''' another receipt.
   ''' </summary>
   Public Sub Init(ByVal sc As Manager.ScontrinoManager.Scontrino, ByVal monoDeduzione As Boolean, ByVal deduzioneSuRighe As Decimal, ByVal StampaSecondoScontrino As Boolean)
      ' With KeyPreview on, the form receives key events before the focused control does.
      KeyPreview = True

      'Boolean utile per sapere se devo leggere l'input da scanner lotteria
      boolInserimentoCodiceLotteria = False
      If Not Manager.CFGManager.InterfacciaTouch Then
         ' The form loses the keypad's width before the panel is removed; for example, a 900-wide
         ' form with a 300-wide keypad becomes 600 wide.
         Me.Size = New Size(Me.Size.Width - pnlTastierino.Size.Width, Me.Height)
         UiPanelManager1.Panels.Remove(pnlTastierino)
      End If
      mIDScontrinoTServer = sc.IDScontrinoTServer
      ' This is only the starting value, because the RT branch below can raise it.
      mTotaleScontrino = sc.Totale
      mTotaleVersato = 0
      mVersatoCONT = 0
      mVersatoPOS = 0
      mVersatoCARTA = 0
      mVersatoASSEGNI = 0
      mVersatoALTRO = 0
      mNrScontrinoFiscale = sc.NumeroScFiscale
      mDeduzione = sc.Deduzione
      mMonoDeduzione = monoDeduzione
      mDeduzioniSuRiga = deduzioneSuRighe
      chkScontrinoDiCortesia.Checked = StampaSecondoScontrino
      mStampaSecondoScontrino = StampaSecondoScontrino
      mNumeroScontriniDiCortesia = 1
      'INSERISCO LE PROMO PER AVERNE TRACCIA
      mPromo = sc.Promo

      mTotaleReso = Math.Abs(sc.TotaleReso)
      'carico in mTotoleScontrino tutti i resi.Totredf, nella modalita gt
      ' dovranno essere usati per fare i pagamenti parziali :-(
      If Manager.CFGManager.CassaModalitaRT Then
         ' This sets a configuration value outside the form, so the change affects other code that
         ' reads it.
         Manager.CFGManager.SuddividiImportoPagamento = True
         btnPagamentoALTRO.Visible = False
         ' The absolute return total is added here; for example, a Totale of 40 with a TotaleReso
         ' of -10 gives 50.
         mTotaleScontrino += mTotaleReso
      End If

      ' This runs after mStampaSecondoScontrino and the checkbox have been set from the argument.
      AttivaCheckSecondoScontrino()
      '----------------------------------------------------------------
      '------------visto che win preferisce questa --------------------
      objApp = edVersato
      '----------------------------------------------------------------
   End Sub
End Class
