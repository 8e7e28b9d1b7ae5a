Imports DorvoRio.DataLayer
Imports System.Data.Linq
Imports System.Data.Linq.SqlClient

Namespace Manager

    Partial Public Class PromozioniManager
        Partial Public Class BuonoSconto
            ''' <summary>
            ''' Discount voucher with both a percentage and a fixed-value discount; nothing here
            ''' decides which one applies.
            ''' </summary>
            Private mCodice As String
            ''' <summary>
            ''' Circuit code, stored as given and returned through Circuito; nothing here relates it
            ''' to the issuing or redeeming store.
            ''' </summary>
            Private mCircuito As String
            Private mScontoPercentuale As Decimal
            Private mScontoAValore As Decimal
            ''' <summary>
            ''' The issue date may be Nothing, and it is returned unchanged through EmessoIl; Valido
            ''' never reads it.
            ''' </summary>
            Private mEmessoIl As Nullable(Of Date)
            Private mEmessoDa As String
            Private mUtilizzatoIl As Nullable(Of Date)
            ''' <summary>
            ''' This store ID of redemption is the only usage field Valido reads: with mAnnullato
            ''' False, a value of "  07 " trims to "07" and turns Valido False, while "   " trims to
            ''' empty and keeps it True.
            ''' </summary>
            Private mUtilizzatoA As String
            Private mAnnullato As Boolean
            ''' <summary>
            ''' The loyalty code arrives as the constructor's CodiceFidelity argument and is read
            ''' back through the lower-case codiceFidelity property.
            ''' </summary>
            Private mFidelity As String
            ''' <summary>
            ''' The promotion ID is nullable, so it may be Nothing.
            ''' </summary>
            Private mIDPromo As Nullable(Of Long)
            Private mNote As String

            Public ReadOnly Property Codice As String
                Get
                    Return mCodice
                End Get
            End Property

            Public ReadOnly Property Circuito As String
                Get
                    Return mCircuito
                End Get
            End Property

            ''' <summary>
            ''' Valido is recomputed from mAnnullato and mUtilizzatoA on every read, with no cached
            ''' result.
            ''' </summary>
            Public ReadOnly Property Valido As Boolean
                Get
                    ' A voucher is unusable once cancelled or once a store of use is recorded. A
                    ' Nothing, empty or whitespace-only store ID counts as unused. UtilizzatoIl is
                    ' not checked, so a use date without a store still leaves the voucher valid.
                    If mAnnullato OrElse (Not mUtilizzatoA Is Nothing AndAlso Not mUtilizzatoA.Trim = String.Empty) Then Return False
                    Return True
                End Get
            End Property

            Public ReadOnly Property Annullato As Boolean
                Get
                    Return mAnnullato
                End Get
            End Property

            Public ReadOnly Property ScontoPercentuale As Decimal
                Get
                    Return mScontoPercentuale
                End Get
            End Property

            Public ReadOnly Property ScontoAValore As Decimal
                Get
                    Return mScontoAValore
                End Get
            End Property

            Public ReadOnly Property EmessoIl As Nullable(Of Date)
                Get
                    Return mEmessoIl
                End Get
            End Property

            ''' <summary>
            ''' Returns mEmessoDa, the value passed to the constructor as EmessoDa, under a
            ''' different public name.
            ''' </summary>
            Public ReadOnly Property IDNegozioDiEmissione As String
                Get
                    Return mEmessoDa
                End Get
            End Property

            Public ReadOnly Property UtilizzatoIl As Nullable(Of Date)
                Get
                    Return mUtilizzatoIl
                End Get
            End Property

            ''' <summary>
            ''' Returns mUtilizzatoA, the same value that makes Valido False whenever it is
            ''' non-blank.
            ''' </summary>
            Public ReadOnly Property IDNegozioDiUtilizzo As String
                Get
                    Return mUtilizzatoA
                End Get
            End Property

            Public ReadOnly Property codiceFidelity As String
                Get
                    Return mFidelity
                End Get
            End Property

            Public ReadOnly Property IDPromo As Nullable(Of Long)
                Get
                    Return mIDPromo
                End Get
            End Property

            Public ReadOnly Property Note As String
                Get
                    Return mNote
                End Get
            End Property

            ''' <summary>
            ''' Positional callers must follow this exact order of twelve arguments, in which
            ''' Annullato comes last, after Note. Both discounts are adjacent Decimals and the two
            ''' dates are both Nullable(Of Date), so swapping either pair still compiles but stores
            ''' wrong values.
            ''' </summary>
            Public Sub New(ByVal Codice As String, ByVal Circuito As String, ByVal ScontoPercentuale As Decimal, ByVal ScontoAValore As Decimal, ByVal EmessoIl As Nullable(Of Date), ByVal EmessoDa As String, ByVal UtilizzatoIl As Nullable(Of Date), ByVal UtilizzatoA As String, ByVal CodiceFidelity As String, ByVal IDPromo As Nullable(Of Long), ByVal Note As String, ByVal Annullato As Boolean)
                ' In this class body every field is assigned only in this constructor and every
                ' property is read-only, so a change such as recording a redemption means building
                ' a new instance.
                mCodice = Codice : mCircuito = Circuito : mScontoPercentuale = ScontoPercentuale : mScontoAValore = ScontoAValore
                mEmessoIl = EmessoIl : mEmessoDa = EmessoDa : mUtilizzatoIl = UtilizzatoIl : mUtilizzatoA = UtilizzatoA
                mFidelity = CodiceFidelity : mIDPromo = IDPromo : mNote = Note : mAnnullato = Annullato
            End Sub

        End Class
    End Class

End Namespace
