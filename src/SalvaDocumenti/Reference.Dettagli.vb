' Defines three serializable record types that the DataContractSerializer maps to and from the
' contracts wcfMovimentiFidelity, wcfPromoScontrino and wcfRigaScontrino in the NegoziWCF contract
' namespace. Each type keeps its state in private fields behind public properties. The serializer
' reads and writes through those properties, so every value crossing the wire passes through the
' same setter logic as application code. Every setter stores a value only when it differs from the
' current one, then raises PropertyChanged with the property's name so bound views can refresh.
' ExtensionData on each type carries members the contract does not declare, so a received object
' can be sent back without losing them.
Namespace SalvaDocumenti

    ''' <summary>
    ''' The Name and Namespace given to DataContractAttribute set the element name and XML namespace
    ''' used on the wire. The other side must use the same pair, so renaming the class is harmless,
    ''' but changing either argument stops these objects from matching incoming or outgoing
    ''' messages. Serializable also lets the field-based formatters of .NET persist the object, and
    ''' DebuggerStepThrough makes the debugger step over these accessors.
    ''' </summary>
    <System.Serializable(), _
     System.Diagnostics.DebuggerStepThrough(), _
     System.CodeDom.Compiler.GeneratedCode("System.Runtime.Serialization", "3.0.0.0"), _
     System.Runtime.Serialization.DataContractAttribute(Name:="wcfMovimentiFidelity", [Namespace]:="http://schemas.datacontract.org/2004/07/NegoziWCF")> _
    Public Class wcfMovimentiFidelity
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Holds members found in a received message that this contract does not declare. The data
        ''' contract serializer fills it through ExtensionData and writes it back out on the next
        ''' serialization. NonSerialized keeps it out of the field-based formatters, so those
        ''' formatters drop any such unknown members.
        ''' </summary>
        <System.NonSerialized()> _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject

        ''' <summary>
        ''' OptionalField lets a field-based formatter load an older stream that lacks this field,
        ''' leaving it at its default instead of failing. The data contract serializer ignores this
        ''' attribute and works from the DataMember properties below.
        ''' </summary>
        <System.Runtime.Serialization.OptionalField()> _
        Private CodiceCardField As String

        <System.Runtime.Serialization.OptionalField()> _
        Private CodiceCircuitoField As String

        ''' <summary>
        ''' A non-nullable Date: when a message omits it, it stays at Date.MinValue rather than
        ''' signalling absence, unlike the Nullable fields such as IDPromoField.
        ''' </summary>
        <System.Runtime.Serialization.OptionalField()> _
        Private DataField As Date

        <System.Runtime.Serialization.OptionalField()> _
        Private IDBuonoField As String

        <System.Runtime.Serialization.OptionalField()> _
        Private IDClientField As String

        <System.Runtime.Serialization.OptionalField()> _
        Private IDNegozioField As String

        ''' <summary>
        ''' Nullable, so an absent or nil value in the message remains Nothing and can be told apart
        ''' from a real 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalField()> _
        Private IDPromoField As System.Nullable(Of Long)

        <System.Runtime.Serialization.OptionalField()> _
        Private IDScontrinoTClientField As System.Nullable(Of Long)

        ''' <summary>
        ''' Plain Long: an omitted value and a transmitted 0 both read back as 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalField()> _
        Private IDServerField As Long

        <System.Runtime.Serialization.OptionalField()> _
        Private NoteField As String

        <System.Runtime.Serialization.OptionalField()> _
        Private PuntiField As System.Nullable(Of Decimal)

        <System.Runtime.Serialization.OptionalField()> _
        Private SyncCSField As String

        <System.Runtime.Serialization.OptionalField()> _
        Private TipoMovField As String

        <System.Runtime.Serialization.OptionalField()> _
        Private ValoreField As System.Nullable(Of Decimal)

        ''' <summary>
        ''' Implements IExtensibleDataObject: the serializer assigns the unknown-member store here
        ''' on read and reads it back on write. Replacing or clearing it discards the round-tripped
        ''' data. Unlike the data properties, it raises no change notification.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set(ByVal value As System.Runtime.Serialization.ExtensionDataObject)
                Me.extensionDataField = value
            End Set
        End Property

        ''' <summary>
        ''' DataMemberAttribute without a Name publishes the member under the property name, so
        ''' renaming this property renames the element on the wire. With no Order given, members are
        ''' written in ordinal name order, not in declaration order.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property CodiceCard() As String
            Get
                Return Me.CodiceCardField
            End Get
            Set(ByVal value As String)
                ' The comparison is by reference, not by text. Assigning the same string instance,
                ' or Nothing when the field is already Nothing, raises nothing. Assigning an equal
                ' string built separately, say a second "ABC" read from a text box, still stores
                ' it and raises PropertyChanged. Every string setter in these types follows this
                ' rule.
                If (Object.ReferenceEquals(Me.CodiceCardField, value) <> True) Then
                    Me.CodiceCardField = value
                    Me.RaisePropertyChanged("CodiceCard")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property CodiceCircuito() As String
            Get
                Return Me.CodiceCircuitoField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.CodiceCircuitoField, value) <> True) Then
                    Me.CodiceCircuitoField = value
                    Me.RaisePropertyChanged("CodiceCircuito")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property Data() As Date
            Get
                Return Me.DataField
            End Get
            Set(ByVal value As Date)
                ' Date.Equals compares ticks only. Setting a value with the same ticks but a
                ' different Kind, for example the same clock value tagged Utc instead of Local,
                ' counts as unchanged, so the field keeps its old Kind and no event is raised.
                If (Me.DataField.Equals(value) <> True) Then
                    Me.DataField = value
                    Me.RaisePropertyChanged("Data")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property IDBuono() As String
            Get
                Return Me.IDBuonoField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.IDBuonoField, value) <> True) Then
                    Me.IDBuonoField = value
                    Me.RaisePropertyChanged("IDBuono")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property IDClient() As String
            Get
                Return Me.IDClientField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.IDClientField, value) <> True) Then
                    Me.IDClientField = value
                    Me.RaisePropertyChanged("IDClient")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property IDNegozio() As String
            Get
                Return Me.IDNegozioField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.IDNegozioField, value) <> True) Then
                    Me.IDNegozioField = value
                    Me.RaisePropertyChanged("IDNegozio")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property IDPromo() As System.Nullable(Of Long)
            Get
                Return Me.IDPromoField
            End Get
            Set(ByVal value As System.Nullable(Of Long))
                ' Nullable.Equals treats two empty values as equal and otherwise compares the
                ' contained numbers. So Nothing to Nothing, or 5 to 5, is a no-op, while Nothing
                ' to 0 counts as a change because an empty value never equals a present one.
                If (Me.IDPromoField.Equals(value) <> True) Then
                    Me.IDPromoField = value
                    Me.RaisePropertyChanged("IDPromo")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property IDScontrinoTClient() As System.Nullable(Of Long)
            Get
                Return Me.IDScontrinoTClientField
            End Get
            Set(ByVal value As System.Nullable(Of Long))
                If (Me.IDScontrinoTClientField.Equals(value) <> True) Then
                    Me.IDScontrinoTClientField = value
                    Me.RaisePropertyChanged("IDScontrinoTClient")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property IDServer() As Long
            Get
                Return Me.IDServerField
            End Get
            Set(ByVal value As Long)
                If (Me.IDServerField.Equals(value) <> True) Then
                    Me.IDServerField = value
                    Me.RaisePropertyChanged("IDServer")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property Note() As String
            Get
                Return Me.NoteField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.NoteField, value) <> True) Then
                    Me.NoteField = value
                    Me.RaisePropertyChanged("Note")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property Punti() As System.Nullable(Of Decimal)
            Get
                Return Me.PuntiField
            End Get
            Set(ByVal value As System.Nullable(Of Decimal))
                ' Decimal equality ignores scale. If Punti holds 10.0 and 10.00 is assigned,
                ' Equals returns True, so the field keeps 10.0 and no event fires; code that
                ' formats the stored value sees the earlier scale.
                If (Me.PuntiField.Equals(value) <> True) Then
                    Me.PuntiField = value
                    Me.RaisePropertyChanged("Punti")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property SyncCS() As String
            Get
                Return Me.SyncCSField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.SyncCSField, value) <> True) Then
                    Me.SyncCSField = value
                    Me.RaisePropertyChanged("SyncCS")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property TipoMov() As String
            Get
                Return Me.TipoMovField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.TipoMovField, value) <> True) Then
                    Me.TipoMovField = value
                    Me.RaisePropertyChanged("TipoMov")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property Valore() As System.Nullable(Of Decimal)
            Get
                Return Me.ValoreField
            End Get
            Set(ByVal value As System.Nullable(Of Decimal))
                ' Same nullable-decimal rule as Punti: emptiness is compared first, then the
                ' numeric value regardless of trailing zeros.
                If (Me.ValoreField.Equals(value) <> True) Then
                    Me.ValoreField = value
                    Me.RaisePropertyChanged("Valore")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Raised once per effective change, after the backing field has been updated, so handlers
        ''' that read the property see the new value.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Protected, so derived types can raise notifications for their own members. propertyName
        ''' must match a property name exactly for binding code to react to it.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent runs the handlers synchronously on the calling thread, including the
            ' serializer's thread during deserialization, and does nothing when no handler is
            ' attached. A handler that throws makes the setter throw after the field has already
            ' been changed.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Shares the contract namespace of wcfMovimentiFidelity, so the two stay tied to the same
    ''' service-side namespace. Its members follow the same store-if-different-then-notify pattern.
    ''' </summary>
    <System.Serializable(), _
     System.CodeDom.Compiler.GeneratedCode("System.Runtime.Serialization", "3.0.0.0"), _
     System.Diagnostics.DebuggerStepThrough(), _
     System.Runtime.Serialization.DataContractAttribute(Name:="wcfPromoScontrino", [Namespace]:="http://schemas.datacontract.org/2004/07/NegoziWCF")> _
    Public Class wcfPromoScontrino
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Same role as in the other types: unknown members are preserved for data contract
        ''' round-trips and excluded from field-based serialization.
        ''' </summary>
        <System.NonSerialized()> _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject

        <System.Runtime.Serialization.OptionalField()> _
        Private CircuitoField As String

        <System.Runtime.Serialization.OptionalField()> _
        Private CodiceField As String

        <System.Runtime.Serialization.OptionalField()> _
        Private IDPromoField As System.Nullable(Of Long)

        ''' <summary>
        ''' A plain Integer, so a message that leaves it out yields 0, whereas IDPromoField beside
        ''' it stays Nothing when absent.
        ''' </summary>
        <System.Runtime.Serialization.OptionalField()> _
        Private IDScontrinoField As Integer

        <System.Runtime.Serialization.OptionalField()> _
        Private NoteField As String

        <System.Runtime.Serialization.OptionalField()> _
        Private ScontoField As System.Nullable(Of Decimal)

        <System.Runtime.Serialization.OptionalField()> _
        Private TipoField As String

        ''' <summary>
        ''' The serializer's hook for unknown members; setting it raises no PropertyChanged.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set(ByVal value As System.Runtime.Serialization.ExtensionDataObject)
                Me.extensionDataField = value
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property Circuito() As String
            Get
                Return Me.CircuitoField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.CircuitoField, value) <> True) Then
                    Me.CircuitoField = value
                    Me.RaisePropertyChanged("Circuito")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property Codice() As String
            Get
                Return Me.CodiceField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.CodiceField, value) <> True) Then
                    Me.CodiceField = value
                    Me.RaisePropertyChanged("Codice")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property IDPromo() As System.Nullable(Of Long)
            Get
                Return Me.IDPromoField
            End Get
            Set(ByVal value As System.Nullable(Of Long))
                ' Because equality runs through Nullable.Equals, moving IDPromo from 12 to Nothing
                ' raises PropertyChanged, while assigning Nothing again does not.
                If (Me.IDPromoField.Equals(value) <> True) Then
                    Me.IDPromoField = value
                    Me.RaisePropertyChanged("IDPromo")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property IDScontrino() As Integer
            Get
                Return Me.IDScontrinoField
            End Get
            Set(ByVal value As Integer)
                ' Integer.Equals is a plain value comparison, so rewriting the same number is
                ' silent. Deserializing a 0 into a fresh object is also silent, since the field
                ' already starts at 0.
                If (Me.IDScontrinoField.Equals(value) <> True) Then
                    Me.IDScontrinoField = value
                    Me.RaisePropertyChanged("IDScontrino")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property Note() As String
            Get
                Return Me.NoteField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.NoteField, value) <> True) Then
                    Me.NoteField = value
                    Me.RaisePropertyChanged("Note")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property Sconto() As System.Nullable(Of Decimal)
            Get
                Return Me.ScontoField
            End Get
            Set(ByVal value As System.Nullable(Of Decimal))
                ' Nullable Decimal: 5.0 replaced by 5.00 is a no-op, while Nothing replaced by 0
                ' is a change and raises Sconto.
                If (Me.ScontoField.Equals(value) <> True) Then
                    Me.ScontoField = value
                    Me.RaisePropertyChanged("Sconto")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property Tipo() As String
            Get
                Return Me.TipoField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.TipoField, value) <> True) Then
                    Me.TipoField = value
                    Me.RaisePropertyChanged("Tipo")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Notifies listeners after each effective change made through a setter.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Shared by every setter of this type; the name passed is the literal property name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Unlike the other two types, every numeric member here is non-nullable. Values missing from a
    ''' message therefore arrive as zero and cannot be told apart from real zeros; code reading
    ''' these rows must allow for that.
    ''' </summary>
    <System.Serializable(), _
     System.CodeDom.Compiler.GeneratedCode("System.Runtime.Serialization", "3.0.0.0"), _
     System.Runtime.Serialization.DataContractAttribute(Name:="wcfRigaScontrino", [Namespace]:="http://schemas.datacontract.org/2004/07/NegoziWCF"), _
     System.Diagnostics.DebuggerStepThrough()> _
    Public Class wcfRigaScontrino
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Keeps undeclared message members for the data contract round-trip; field-based
        ''' formatters skip it.
        ''' </summary>
        <System.NonSerialized()> _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject

        <System.Runtime.Serialization.OptionalField()> _
        Private AliquotaIvaField As String

        ''' <summary>
        ''' The amount fields here are Decimal, which holds exact base-10 values, so sums of Prezzo,
        ''' Sconto or Importo over many rows do not pick up binary rounding error.
        ''' </summary>
        <System.Runtime.Serialization.OptionalField()> _
        Private DeduzioneField As Decimal

        <System.Runtime.Serialization.OptionalField()> _
        Private IDScontrinoDClientField As Integer

        <System.Runtime.Serialization.OptionalField()> _
        Private IDScontrinoDServerField As Integer

        <System.Runtime.Serialization.OptionalField()> _
        Private ImportoField As Decimal

        <System.Runtime.Serialization.OptionalField()> _
        Private NoteField As String

        <System.Runtime.Serialization.OptionalField()> _
        Private PrezzoField As Decimal

        <System.Runtime.Serialization.OptionalField()> _
        Private QuantitaField As Decimal

        <System.Runtime.Serialization.OptionalField()> _
        Private ScontoField As Decimal

        <System.Runtime.Serialization.OptionalField()> _
        Private StatoField As String

        <System.Runtime.Serialization.OptionalField()> _
        Private SyncCSField As String

        <System.Runtime.Serialization.OptionalField()> _
        Private TipoAzioneField As String

        ''' <summary>
        ''' The m-prefixed members start with a lowercase letter. Because the serializer sorts
        ''' member names ordinally, with uppercase letters before lowercase, all of them are written
        ''' after TipoAzione, giving ... SyncCS, TipoAzione, mAnnoArticolo, mCategoria ...
        ''' </summary>
        <System.Runtime.Serialization.OptionalField()> _
        Private mAnnoArticoloField As String

        <System.Runtime.Serialization.OptionalField()> _
        Private mCategoriaField As Long

        <System.Runtime.Serialization.OptionalField()> _
        Private mCostoArticoloField As Decimal

        <System.Runtime.Serialization.OptionalField()> _
        Private mFasciaPrezzoField As Integer

        <System.Runtime.Serialization.OptionalField()> _
        Private mIDArticoloField As String

        <System.Runtime.Serialization.OptionalField()> _
        Private mIDOperatoreField As Integer

        <System.Runtime.Serialization.OptionalField()> _
        Private mPesoField As Decimal

        <System.Runtime.Serialization.OptionalField()> _
        Private mPrezzoArticoloField As Decimal

        <System.Runtime.Serialization.OptionalField()> _
        Private mPrezzoFasciaField As Decimal

        <System.Runtime.Serialization.OptionalField()> _
        Private mStagioneArticoloField As String

        ''' <summary>
        ''' Receives and returns the unknown-member store during data contract serialization;
        ''' assigning it is silent.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set(ByVal value As System.Runtime.Serialization.ExtensionDataObject)
                Me.extensionDataField = value
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property AliquotaIva() As String
            Get
                Return Me.AliquotaIvaField
            End Get
            Set(ByVal value As String)
                ' String setter using the reference rule described for CodiceCard: only a
                ' different instance, not different text, triggers storage and notification.
                If (Object.ReferenceEquals(Me.AliquotaIvaField, value) <> True) Then
                    Me.AliquotaIvaField = value
                    Me.RaisePropertyChanged("AliquotaIva")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property Deduzione() As Decimal
            Get
                Return Me.DeduzioneField
            End Get
            Set(ByVal value As Decimal)
                ' A Decimal compared by value: 2.5 replaced by 2.50 keeps 2.5 and raises nothing,
                ' while 2.5 replaced by 2.6 stores and notifies.
                If (Me.DeduzioneField.Equals(value) <> True) Then
                    Me.DeduzioneField = value
                    Me.RaisePropertyChanged("Deduzione")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property IDScontrinoDClient() As Integer
            Get
                Return Me.IDScontrinoDClientField
            End Get
            Set(ByVal value As Integer)
                If (Me.IDScontrinoDClientField.Equals(value) <> True) Then
                    Me.IDScontrinoDClientField = value
                    Me.RaisePropertyChanged("IDScontrinoDClient")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property IDScontrinoDServer() As Integer
            Get
                Return Me.IDScontrinoDServerField
            End Get
            Set(ByVal value As Integer)
                If (Me.IDScontrinoDServerField.Equals(value) <> True) Then
                    Me.IDScontrinoDServerField = value
                    Me.RaisePropertyChanged("IDScontrinoDServer")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property Importo() As Decimal
            Get
                Return Me.ImportoField
            End Get
            Set(ByVal value As Decimal)
                If (Me.ImportoField.Equals(value) <> True) Then
                    Me.ImportoField = value
                    Me.RaisePropertyChanged("Importo")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property Note() As String
            Get
                Return Me.NoteField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.NoteField, value) <> True) Then
                    Me.NoteField = value
                    Me.RaisePropertyChanged("Note")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property Prezzo() As Decimal
            Get
                Return Me.PrezzoField
            End Get
            Set(ByVal value As Decimal)
                If (Me.PrezzoField.Equals(value) <> True) Then
                    Me.PrezzoField = value
                    Me.RaisePropertyChanged("Prezzo")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property Quantita() As Decimal
            Get
                Return Me.QuantitaField
            End Get
            Set(ByVal value As Decimal)
                ' Quantita follows the same rule, so 1 replaced by 1.000 changes nothing visible
                ' to listeners, and the stored scale stays that of 1.
                If (Me.QuantitaField.Equals(value) <> True) Then
                    Me.QuantitaField = value
                    Me.RaisePropertyChanged("Quantita")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property Sconto() As Decimal
            Get
                Return Me.ScontoField
            End Get
            Set(ByVal value As Decimal)
                If (Me.ScontoField.Equals(value) <> True) Then
                    Me.ScontoField = value
                    Me.RaisePropertyChanged("Sconto")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property Stato() As String
            Get
                Return Me.StatoField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.StatoField, value) <> True) Then
                    Me.StatoField = value
                    Me.RaisePropertyChanged("Stato")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property SyncCS() As String
            Get
                Return Me.SyncCSField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.SyncCSField, value) <> True) Then
                    Me.SyncCSField = value
                    Me.RaisePropertyChanged("SyncCS")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property TipoAzione() As String
            Get
                Return Me.TipoAzioneField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.TipoAzioneField, value) <> True) Then
                    Me.TipoAzioneField = value
                    Me.RaisePropertyChanged("TipoAzione")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Published under the literal name mAnnoArticolo, prefix included, since DataMember has no
        ''' Name. The matching contract on the other side must use the same spelling.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property mAnnoArticolo() As String
            Get
                Return Me.mAnnoArticoloField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.mAnnoArticoloField, value) <> True) Then
                    Me.mAnnoArticoloField = value
                    Me.RaisePropertyChanged("mAnnoArticolo")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property mCategoria() As Long
            Get
                Return Me.mCategoriaField
            End Get
            Set(ByVal value As Long)
                ' mCategoria is a Long, while mFasciaPrezzo and mIDOperatore are Integer. Changing
                ' any of these types changes the XML schema type the serializer emits, and an
                ' incoming value beyond the Integer range fails to deserialize into the Integer
                ' members.
                If (Me.mCategoriaField.Equals(value) <> True) Then
                    Me.mCategoriaField = value
                    Me.RaisePropertyChanged("mCategoria")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property mCostoArticolo() As Decimal
            Get
                Return Me.mCostoArticoloField
            End Get
            Set(ByVal value As Decimal)
                If (Me.mCostoArticoloField.Equals(value) <> True) Then
                    Me.mCostoArticoloField = value
                    Me.RaisePropertyChanged("mCostoArticolo")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property mFasciaPrezzo() As Integer
            Get
                Return Me.mFasciaPrezzoField
            End Get
            Set(ByVal value As Integer)
                If (Me.mFasciaPrezzoField.Equals(value) <> True) Then
                    Me.mFasciaPrezzoField = value
                    Me.RaisePropertyChanged("mFasciaPrezzo")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property mIDArticolo() As String
            Get
                Return Me.mIDArticoloField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.mIDArticoloField, value) <> True) Then
                    Me.mIDArticoloField = value
                    Me.RaisePropertyChanged("mIDArticolo")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property mIDOperatore() As Integer
            Get
                Return Me.mIDOperatoreField
            End Get
            Set(ByVal value As Integer)
                If (Me.mIDOperatoreField.Equals(value) <> True) Then
                    Me.mIDOperatoreField = value
                    Me.RaisePropertyChanged("mIDOperatore")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property mPeso() As Decimal
            Get
                Return Me.mPesoField
            End Get
            Set(ByVal value As Decimal)
                If (Me.mPesoField.Equals(value) <> True) Then
                    Me.mPesoField = value
                    Me.RaisePropertyChanged("mPeso")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property mPrezzoArticolo() As Decimal
            Get
                Return Me.mPrezzoArticoloField
            End Get
            Set(ByVal value As Decimal)
                If (Me.mPrezzoArticoloField.Equals(value) <> True) Then
                    Me.mPrezzoArticoloField = value
                    Me.RaisePropertyChanged("mPrezzoArticolo")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property mPrezzoFascia() As Decimal
            Get
                Return Me.mPrezzoFasciaField
            End Get
            Set(ByVal value As Decimal)
                If (Me.mPrezzoFasciaField.Equals(value) <> True) Then
                    Me.mPrezzoFasciaField = value
                    Me.RaisePropertyChanged("mPrezzoFascia")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property mStagioneArticolo() As String
            Get
                Return Me.mStagioneArticoloField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.mStagioneArticoloField, value) <> True) Then
                    Me.mStagioneArticoloField = value
                    Me.RaisePropertyChanged("mStagioneArticolo")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Raised synchronously from the setters; during deserialization it fires for each member
        ''' whose incoming value differs from the field default.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Common notifier for every member of this type; it builds a fresh
        ''' PropertyChangedEventArgs per call.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

End Namespace
