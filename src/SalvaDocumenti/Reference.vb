' Defines the data contracts exchanged with a remote service: a two-member CompositeType, the
' wcfScontrino record with its identifiers, amounts and nested arrays, the wcfFidelity record that
' fills wcfScontrino's Fidelity array, and the WCFrisultato codes. Every class follows one
' pattern: a private backing field per member, a public property that the data contract serializer
' reads and writes through, a setter that stores a changed value and then raises PropertyChanged,
' and an ExtensionData slot for elements the contract does not declare. No class validates or
' computes anything, so totals, ranges and consistency between members are left to callers and to
' the peer.
Namespace SalvaDocumenti
    
    ''' <summary>
    ''' The Name and Namespace arguments, not the class name, form the contract's identity on the
    ''' wire. The class can be renamed locally, but changing either argument means it no longer
    ''' matches what the peer writes. SerializableAttribute also allows formatter-based
    ''' serialization, where the field attributes below apply. DebuggerStepThrough makes the
    ''' debugger step over these property bodies.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute(Name:="CompositeType", [Namespace]:="http://schemas.datacontract.org/2004/07/NegoziWCF"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class CompositeType
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds elements that arrive for this contract but match no declared member. NonSerialized
        ''' keeps it out of formatter-based serialization only; the data contract serializer reaches
        ''' it through the ExtensionData property.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets formatter-based deserialization accept a stream that lacks this
        ''' field. The field then keeps its default (False here, Nothing for the string) instead of
        ''' the read failing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BoolValueField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StringValueField As String
        
        ''' <summary>
        ''' If the peer sends an element this class does not declare, it is stored here on read and
        ''' written back when this same instance is sent. Copying the declared properties into a new
        ''' instance drops it. It raises no PropertyChanged when the serializer fills it.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' With no Name or Order given, the element name is the property name, and the serializer
        ''' writes unordered members in alphabetical order. Renaming a property therefore changes
        ''' both its element name and its position in the message.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property BoolValue() As Boolean
            Get
                Return Me.BoolValueField
            End Get
            Set
                ' Boolean Equals compares values, so assigning the current value does nothing and
                ' raises no event; only an actual change from False to True or back notifies.
                If (Me.BoolValueField.Equals(value) <> true) Then
                    Me.BoolValueField = value
                    Me.RaisePropertyChanged("BoolValue")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property StringValue() As String
            Get
                Return Me.StringValueField
            End Get
            Set
                ' String members compare by reference, not by content. Assigning an equal string
                ' held in a different instance still stores it and raises the event, while
                ' assigning Nothing over Nothing stays silent. A handler can therefore receive a
                ' notification with no visible change.
                If (Object.ReferenceEquals(Me.StringValueField, value) <> true) Then
                    Me.StringValueField = value
                    Me.RaisePropertyChanged("StringValue")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers run synchronously inside the setter, after the field has been written, so a
        ''' handler that reads the property sees the new value. With no subscribers, RaiseEvent does
        ''' nothing.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' It is Protected so derived classes can notify for members they add. The name passed in
        ''' is not checked against any property.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' All members are optional on the wire (no IsRequired), so a received instance may lack any
    ''' element. A missing element leaves its field at the type default, such as Nothing for the
    ''' arrays and 0 for the amounts, without the read failing.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute(Name:="wcfScontrino", [Namespace]:="http://schemas.datacontract.org/2004/07/NegoziWCF"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class wcfScontrino
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Anno is a String, so it travels as text and no numeric range applies. The data contract
        ''' serializer builds received objects without running a constructor, so an initializer
        ''' added to any of these fields would not apply to deserialized instances.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AnnoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CodiceCardField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CodiceLotteriaField As String
        
        ''' <summary>
        ''' Data is a plain Date, not Nullable. An absent or unset value is Date's default rather
        ''' than Nothing, so callers must compare against that default to detect that no date was
        ''' given.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DataField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeduzioneField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FasciaPrezzoField As Integer
        
        ''' <summary>
        ''' A Nothing array and an empty array are distinct states. The serializer writes the first
        ''' as a nil element and the second as an element with no items, so a receiver can tell them
        ''' apart.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FidelityField() As wcfFidelity
        
        ''' <summary>
        ''' This is an Integer here, but wcfFidelity.IDCliente is a Nullable(Of Long). Copying one
        ''' into the other needs a HasValue check and a narrowing conversion that fails for values
        ''' above Integer.MaxValue.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IDClienteField As Integer
        
        ''' <summary>
        ''' IDNegozio is text, unlike the Integer IDs around it, so comparing or sorting it follows
        ''' string rules. For example, "10" sorts before "9".
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IDNegozioField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IDOperatoreField As Integer
        
        ''' <summary>
        ''' IDScontrinoTClient and IDScontrinoTServer are independent Integers that this class never
        ''' assigns or cross-checks. An absent element leaves 0, which cannot be told apart from an
        ''' explicit 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IDScontrinoTClientField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IDScontrinoTServerField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MovFidelityField() As wcfMovimentiFidelity
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NoteField As String
        
        ''' <summary>
        ''' NumeroCassa, NumeroChiusura and NumeroScFiscale are plain Integers with no sequence,
        ''' sign or uniqueness check here.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NumeroCassaField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NumeroChiusuraField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NumeroScFiscaleField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OrigineNumFiscaleField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PromoField() As wcfPromoScontrino
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RestoField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RigheField() As wcfRigaScontrino
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ScontoField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StagioneField As String
        
        ''' <summary>
        ''' Stato is a String in this contract but an Integer in wcfFidelity, so one cannot be
        ''' assigned to the other without a conversion.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SyncCSField As String
        
        ''' <summary>
        ''' No member is derived from another. Totale, Sconto, Deduzione and Resto each hold exactly
        ''' what was last assigned or received.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TotaleField As Decimal
        
        ''' <summary>
        ''' Worked case: a caller that sets VersatoCONT to 20 and VersatoCARTA to 30 must also set
        ''' TotaleVersato to 50 itself. Otherwise TotaleVersato stays at 0 and is sent as 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TotaleVersatoField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VersatoALTROField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VersatoASSEGNIField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VersatoCARTAField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VersatoCONTField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VersatoPOSField As Decimal
        
        ''' <summary>
        ''' This slot holds unknown elements of this record only. A wcfFidelity inside the Fidelity
        ''' array keeps its own, so unknown content at every level survives only when the same
        ''' object graph is sent back.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Anno() As String
            Get
                Return Me.AnnoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.AnnoField, value) <> true) Then
                    Me.AnnoField = value
                    Me.RaisePropertyChanged("Anno")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CodiceCard() As String
            Get
                Return Me.CodiceCardField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CodiceCardField, value) <> true) Then
                    Me.CodiceCardField = value
                    Me.RaisePropertyChanged("CodiceCard")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CodiceLotteria() As String
            Get
                Return Me.CodiceLotteriaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CodiceLotteriaField, value) <> true) Then
                    Me.CodiceLotteriaField = value
                    Me.RaisePropertyChanged("CodiceLotteria")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Data() As Date
            Get
                Return Me.DataField
            End Get
            Set
                ' DateTime.Equals compares ticks and ignores Kind. Assigning the same instant with
                ' a different Kind, such as Utc instead of Local, counts as unchanged: the field
                ' keeps the old Kind and no event fires.
                If (Me.DataField.Equals(value) <> true) Then
                    Me.DataField = value
                    Me.RaisePropertyChanged("Data")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Deduzione() As Decimal
            Get
                Return Me.DeduzioneField
            End Get
            Set
                ' Decimal.Equals ignores scale. With 1.0 stored, assigning 1.00 counts as no
                ' change, so the stored value keeps one decimal place and no event fires.
                ' Assigning 1.01 stores the new value and notifies. The other Decimal setters
                ' behave the same way.
                If (Me.DeduzioneField.Equals(value) <> true) Then
                    Me.DeduzioneField = value
                    Me.RaisePropertyChanged("Deduzione")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property FasciaPrezzo() As Integer
            Get
                Return Me.FasciaPrezzoField
            End Get
            Set
                ' Integer members compare by value. No range is enforced, so a negative
                ' FasciaPrezzo is stored and sent as given.
                If (Me.FasciaPrezzoField.Equals(value) <> true) Then
                    Me.FasciaPrezzoField = value
                    Me.RaisePropertyChanged("FasciaPrezzo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Fidelity() As wcfFidelity()
            Get
                ' The getter returns the stored array itself. Editing its elements changes this
                ' object in place, and no PropertyChanged is raised for that edit.
                Return Me.FidelityField
            End Get
            Set
                ' Replacing the array with a new instance notifies even when the contents are
                ' identical. Assigning the same reference back, as after an in-place edit, is
                ' silent, so handlers never hear about element edits through this property.
                If (Object.ReferenceEquals(Me.FidelityField, value) <> true) Then
                    Me.FidelityField = value
                    Me.RaisePropertyChanged("Fidelity")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property IDCliente() As Integer
            Get
                Return Me.IDClienteField
            End Get
            Set
                If (Me.IDClienteField.Equals(value) <> true) Then
                    Me.IDClienteField = value
                    Me.RaisePropertyChanged("IDCliente")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property IDNegozio() As String
            Get
                Return Me.IDNegozioField
            End Get
            Set
                If (Object.ReferenceEquals(Me.IDNegozioField, value) <> true) Then
                    Me.IDNegozioField = value
                    Me.RaisePropertyChanged("IDNegozio")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property IDOperatore() As Integer
            Get
                Return Me.IDOperatoreField
            End Get
            Set
                If (Me.IDOperatoreField.Equals(value) <> true) Then
                    Me.IDOperatoreField = value
                    Me.RaisePropertyChanged("IDOperatore")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property IDScontrinoTClient() As Integer
            Get
                Return Me.IDScontrinoTClientField
            End Get
            Set
                If (Me.IDScontrinoTClientField.Equals(value) <> true) Then
                    Me.IDScontrinoTClientField = value
                    Me.RaisePropertyChanged("IDScontrinoTClient")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property IDScontrinoTServer() As Integer
            Get
                Return Me.IDScontrinoTServerField
            End Get
            Set
                If (Me.IDScontrinoTServerField.Equals(value) <> true) Then
                    Me.IDScontrinoTServerField = value
                    Me.RaisePropertyChanged("IDScontrinoTServer")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MovFidelity() As wcfMovimentiFidelity()
            Get
                Return Me.MovFidelityField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MovFidelityField, value) <> true) Then
                    Me.MovFidelityField = value
                    Me.RaisePropertyChanged("MovFidelity")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Note() As String
            Get
                Return Me.NoteField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NoteField, value) <> true) Then
                    Me.NoteField = value
                    Me.RaisePropertyChanged("Note")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property NumeroCassa() As Integer
            Get
                Return Me.NumeroCassaField
            End Get
            Set
                If (Me.NumeroCassaField.Equals(value) <> true) Then
                    Me.NumeroCassaField = value
                    Me.RaisePropertyChanged("NumeroCassa")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property NumeroChiusura() As Integer
            Get
                Return Me.NumeroChiusuraField
            End Get
            Set
                If (Me.NumeroChiusuraField.Equals(value) <> true) Then
                    Me.NumeroChiusuraField = value
                    Me.RaisePropertyChanged("NumeroChiusura")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property NumeroScFiscale() As Integer
            Get
                Return Me.NumeroScFiscaleField
            End Get
            Set
                If (Me.NumeroScFiscaleField.Equals(value) <> true) Then
                    Me.NumeroScFiscaleField = value
                    Me.RaisePropertyChanged("NumeroScFiscale")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property OrigineNumFiscale() As String
            Get
                Return Me.OrigineNumFiscaleField
            End Get
            Set
                If (Object.ReferenceEquals(Me.OrigineNumFiscaleField, value) <> true) Then
                    Me.OrigineNumFiscaleField = value
                    Me.RaisePropertyChanged("OrigineNumFiscale")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Promo() As wcfPromoScontrino()
            Get
                Return Me.PromoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PromoField, value) <> true) Then
                    Me.PromoField = value
                    Me.RaisePropertyChanged("Promo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Resto() As Decimal
            Get
                Return Me.RestoField
            End Get
            Set
                If (Me.RestoField.Equals(value) <> true) Then
                    Me.RestoField = value
                    Me.RaisePropertyChanged("Resto")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Righe() As wcfRigaScontrino()
            Get
                Return Me.RigheField
            End Get
            Set
                ' Each nested collection notifies under its own property name. A handler watching
                ' Righe hears nothing when Promo, Fidelity or MovFidelity are replaced.
                If (Object.ReferenceEquals(Me.RigheField, value) <> true) Then
                    Me.RigheField = value
                    Me.RaisePropertyChanged("Righe")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Sconto() As Decimal
            Get
                Return Me.ScontoField
            End Get
            Set
                If (Me.ScontoField.Equals(value) <> true) Then
                    Me.ScontoField = value
                    Me.RaisePropertyChanged("Sconto")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Stagione() As String
            Get
                Return Me.StagioneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.StagioneField, value) <> true) Then
                    Me.StagioneField = value
                    Me.RaisePropertyChanged("Stagione")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Stato() As String
            Get
                Return Me.StatoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.StatoField, value) <> true) Then
                    Me.StatoField = value
                    Me.RaisePropertyChanged("Stato")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SyncCS() As String
            Get
                Return Me.SyncCSField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SyncCSField, value) <> true) Then
                    Me.SyncCSField = value
                    Me.RaisePropertyChanged("SyncCS")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Totale() As Decimal
            Get
                Return Me.TotaleField
            End Get
            Set
                If (Me.TotaleField.Equals(value) <> true) Then
                    Me.TotaleField = value
                    Me.RaisePropertyChanged("Totale")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property TotaleVersato() As Decimal
            Get
                Return Me.TotaleVersatoField
            End Get
            Set
                If (Me.TotaleVersatoField.Equals(value) <> true) Then
                    Me.TotaleVersatoField = value
                    Me.RaisePropertyChanged("TotaleVersato")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The five Versato amounts are separate members. Serialized in alphabetical order, they
        ''' follow TotaleVersato, with VersatoALTRO first and VersatoPOS last.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property VersatoALTRO() As Decimal
            Get
                Return Me.VersatoALTROField
            End Get
            Set
                If (Me.VersatoALTROField.Equals(value) <> true) Then
                    Me.VersatoALTROField = value
                    Me.RaisePropertyChanged("VersatoALTRO")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property VersatoASSEGNI() As Decimal
            Get
                Return Me.VersatoASSEGNIField
            End Get
            Set
                If (Me.VersatoASSEGNIField.Equals(value) <> true) Then
                    Me.VersatoASSEGNIField = value
                    Me.RaisePropertyChanged("VersatoASSEGNI")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property VersatoCARTA() As Decimal
            Get
                Return Me.VersatoCARTAField
            End Get
            Set
                If (Me.VersatoCARTAField.Equals(value) <> true) Then
                    Me.VersatoCARTAField = value
                    Me.RaisePropertyChanged("VersatoCARTA")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property VersatoCONT() As Decimal
            Get
                Return Me.VersatoCONTField
            End Get
            Set
                If (Me.VersatoCONTField.Equals(value) <> true) Then
                    Me.VersatoCONTField = value
                    Me.RaisePropertyChanged("VersatoCONT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property VersatoPOS() As Decimal
            Get
                Return Me.VersatoPOSField
            End Get
            Set
                If (Me.VersatoPOSField.Equals(value) <> true) Then
                    Me.VersatoPOSField = value
                    Me.RaisePropertyChanged("VersatoPOS")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The event is not a data member, so the data contract serializer never sends
        ''' subscriptions, and a received object starts with no handlers.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Record carried in wcfScontrino's Fidelity array. It holds free-text contact members, two
    ''' Nullable dates, a Nullable(Of Long) identifier and an Integer Stato, with the same field,
    ''' property and notification structure as the classes above.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute(Name:="wcfFidelity", [Namespace]:="http://schemas.datacontract.org/2004/07/NegoziWCF"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0")>  _
    Public Class wcfFidelity
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CAPField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CellulareField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CittaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CodiceCardField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CodiceCircuitoField As String
        
        ''' <summary>
        ''' Unlike wcfScontrino.Data, these dates are Nullable. Nothing means no value was given and
        ''' is sent as a nil element instead of a default date.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DataNascitaField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EmailField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FineValiditaField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IDClienteField As System.Nullable(Of Long)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IndirizzoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NoteField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PaeseField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ProvinciaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RagioneSocialeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SessoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatoField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SyncCSField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TelefonoField As String
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Contact and address members are free text with no length or format check. Each one uses
        ''' the reference-identity setter described for CompositeType.StringValue.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CAP() As String
            Get
                Return Me.CAPField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CAPField, value) <> true) Then
                    Me.CAPField = value
                    Me.RaisePropertyChanged("CAP")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Cellulare() As String
            Get
                Return Me.CellulareField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CellulareField, value) <> true) Then
                    Me.CellulareField = value
                    Me.RaisePropertyChanged("Cellulare")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Citta() As String
            Get
                Return Me.CittaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CittaField, value) <> true) Then
                    Me.CittaField = value
                    Me.RaisePropertyChanged("Citta")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CodiceCard() As String
            Get
                Return Me.CodiceCardField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CodiceCardField, value) <> true) Then
                    Me.CodiceCardField = value
                    Me.RaisePropertyChanged("CodiceCard")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CodiceCircuito() As String
            Get
                Return Me.CodiceCircuitoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CodiceCircuitoField, value) <> true) Then
                    Me.CodiceCircuitoField = value
                    Me.RaisePropertyChanged("CodiceCircuito")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DataNascita() As System.Nullable(Of Date)
            Get
                Return Me.DataNascitaField
            End Get
            Set
                ' Nullable Equals returns True when both sides are Nothing, False when exactly one
                ' is, and otherwise compares the dates. Clearing a set date, or setting a cleared
                ' one, notifies, while Nothing over Nothing stays silent.
                If (Me.DataNascitaField.Equals(value) <> true) Then
                    Me.DataNascitaField = value
                    Me.RaisePropertyChanged("DataNascita")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Email() As String
            Get
                Return Me.EmailField
            End Get
            Set
                If (Object.ReferenceEquals(Me.EmailField, value) <> true) Then
                    Me.EmailField = value
                    Me.RaisePropertyChanged("Email")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property FineValidita() As System.Nullable(Of Date)
            Get
                Return Me.FineValiditaField
            End Get
            Set
                If (Me.FineValiditaField.Equals(value) <> true) Then
                    Me.FineValiditaField = value
                    Me.RaisePropertyChanged("FineValidita")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property IDCliente() As System.Nullable(Of Long)
            Get
                Return Me.IDClienteField
            End Get
            Set
                ' The same Nullable rule applies: assigning 5 over Nothing notifies, while Nothing
                ' over Nothing and 5 over 5 do not.
                If (Me.IDClienteField.Equals(value) <> true) Then
                    Me.IDClienteField = value
                    Me.RaisePropertyChanged("IDCliente")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Indirizzo() As String
            Get
                Return Me.IndirizzoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.IndirizzoField, value) <> true) Then
                    Me.IndirizzoField = value
                    Me.RaisePropertyChanged("Indirizzo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Note() As String
            Get
                Return Me.NoteField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NoteField, value) <> true) Then
                    Me.NoteField = value
                    Me.RaisePropertyChanged("Note")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Paese() As String
            Get
                Return Me.PaeseField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PaeseField, value) <> true) Then
                    Me.PaeseField = value
                    Me.RaisePropertyChanged("Paese")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Provincia() As String
            Get
                Return Me.ProvinciaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ProvinciaField, value) <> true) Then
                    Me.ProvinciaField = value
                    Me.RaisePropertyChanged("Provincia")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property RagioneSociale() As String
            Get
                Return Me.RagioneSocialeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.RagioneSocialeField, value) <> true) Then
                    Me.RagioneSocialeField = value
                    Me.RaisePropertyChanged("RagioneSociale")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Sesso() As String
            Get
                Return Me.SessoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SessoField, value) <> true) Then
                    Me.SessoField = value
                    Me.RaisePropertyChanged("Sesso")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Integer Stato compares by value, so assigning 2 over 2 is silent and 3 over 2 notifies.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Stato() As Integer
            Get
                Return Me.StatoField
            End Get
            Set
                If (Me.StatoField.Equals(value) <> true) Then
                    Me.StatoField = value
                    Me.RaisePropertyChanged("Stato")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SyncCS() As String
            Get
                Return Me.SyncCSField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SyncCSField, value) <> true) Then
                    Me.SyncCSField = value
                    Me.RaisePropertyChanged("SyncCS")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Telefono() As String
            Get
                Return Me.TelefonoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TelefonoField, value) <> true) Then
                    Me.TelefonoField = value
                    Me.RaisePropertyChanged("Telefono")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Answer of every document-service operation. Values travel by name, so a name the other
    ''' side does not know fails the call instead of mapping to another value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="WCFrisultato", [Namespace]:="http://schemas.datacontract.org/2004/07/NegoziWCF")>  _
    Public Enum WCFrisultato As Integer
        
        ''' <summary>
        ''' 0 is also the default of any WCFrisultato variable or field never assigned. An
        ''' uninitialized result therefore reads as OK unless the code checks that a call actually
        ''' set it.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        OK = 0
        
        ''' <summary>
        ''' The numbers count only inside the process, in casts, stored integers and comparisons.
        ''' Renumbering members changes those local uses, not the messages.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ERRORE = 1
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ERRORESERVER = 2
        
        ''' <summary>
        ''' ERRORE, ERRORESERVER and STRUTTURADATINONCORRETTA are distinct codes. Code that only
        ''' tests for OK treats all three alike.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        STRUTTURADATINONCORRETTA = 3
    End Enum
    
End Namespace
