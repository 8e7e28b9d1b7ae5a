Option Strict On
Option Explicit On

Namespace SalvaDocumenti
    
    ''' <summary>
    ''' Data contract for one stock transfer. Its contract name and namespace must match what the
    ''' document service expects, or the service and this client will not read each other's
    ''' messages. Every data member is optional on the wire. A message that omits an element leaves
    ''' that member at its default: Nothing for strings and the array, 0 for numbers, False for
    ''' flags, and Date.MinValue for dates.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="wcfTrasferimento", [Namespace]:="http://schemas.datacontract.org/2004/07/NegoziWCF")>  _
    Public Class wcfTrasferimento
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds elements received from the service that this class has no member for.
        ''' DataContractSerializer writes them back out when the same instance is sent again. The
        ''' field is excluded from binary serialization, so that path does not carry them.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets binary deserialization accept a stream that lacks this field. The
        ''' same rule applies to every field below it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AnnoField As String
        
        ''' <summary>
        ''' Like every String member here, Nothing and an empty string stay distinct. In VB, "" =
        ''' Nothing is True, but the setter's ReferenceEquals("", Nothing) is False. On a fresh
        ''' instance, assigning "" stores it and raises PropertyChanged. The message then carries an
        ''' empty element instead of one marked nil.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AnnoStagioneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AspettoColliField As String
        
        ''' <summary>
        ''' CAPDestinatario, CAPDestinazione and CAPMittente are three independent strings, and so
        ''' are the Citta, Indirizzo, Paese and Provincia groups below. No member fills, checks or
        ''' copies another, so setting one member of a group leaves the other two as they were.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CAPDestinatarioField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CAPDestinazioneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CAPMittenteField As String
        
        ''' <summary>
        ''' Ordinal order puts CFDestinatario after CAPMittente and before Causale. 'A' (0x41) sorts
        ''' before 'F' (0x46), and 'F' sorts before the lowercase 'a' (0x61). Character codes decide
        ''' where each element lands, not dictionary order.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CFDestinatarioField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CausaleField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CittaDestinatarioField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CittaDestinazioneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CittaMittenteField As String
        
        ''' <summary>
        ''' Integer with no range check in its setter, so a negative count such as -1 is stored,
        ''' announced and sent like any other value. Suppose a message's Colli element holds a
        ''' number beyond Integer.MaxValue, such as 3000000000. It cannot be read into this field,
        ''' and deserializing the whole transfer fails with an exception.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ColliField As Integer
        
        ''' <summary>
        ''' On a new instance this holds Date.MinValue, whose Ticks are 0. Because the setter
        ''' compares with Equals, assigning Date.MinValue before anything else raises no
        ''' PropertyChanged. The same applies to mDataBolla and mDataMailDestinatario.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DataTrasferimentoNegozioField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DescrizioneDestinazioneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DescrizioneMittenteField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FaxDestinatarioField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IDNegozioDestinazioneField As String
        
        ''' <summary>
        ''' IDNegozioDestinazione and IDNegozioMittente are unchecked Strings. The class accepts the
        ''' same value in both, Nothing in either, or text in any format.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IDNegozioMittenteField As String
        
        ''' <summary>
        ''' Kept as String, while IDTrasferimentoTServer and mIDTrasferimentoTClient are Integer.
        ''' Nothing in this class converts between these identifiers or checks that they agree; each
        ''' is stored and sent exactly as assigned.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IDTrasferimentoNegozioField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IDTrasferimentoTServerField As Integer
        
        ''' <summary>
        ''' The Indirizzo members come after IDTrasferimentoTServer in the message, because at the
        ''' second character ordinal comparison sees 'D' (0x44) before 'n' (0x6E).
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IndirizzoDestinatarioField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IndirizzoDestinazioneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IndirizzoMittenteField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MezzoTrasportoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NoteField As String
        
        ''' <summary>
        ''' Integer defaulting to 0. The setter neither checks nor produces it, so two transfers can
        ''' carry the same number unless callers prevent it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NumeroTrasferimentoNegozioField As Integer
        
        ''' <summary>
        ''' PIVADestinatario is written before PaeseDestinatario because at the second character 'I'
        ''' (0x49) is less than 'a' (0x61). A case-insensitive sort would reverse the pair, so
        ''' element order cannot be predicted by reading the names alphabetically.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PIVADestinatarioField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PaeseDestinatarioField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PaeseDestinazioneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PaeseMittenteField As String
        
        ''' <summary>
        ''' Decimal, so a value such as 12.345 is kept exactly, with no binary rounding. The field
        ''' has no range check. Zero is both its default and a value a caller can set, and nothing
        ''' here tells the two apart.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PesoField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PortoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ProvinciaDestinatarioField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ProvinciaDestinazioneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ProvinciaMittenteField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RagioneSocialeDestinatarioField As String
        
        ''' <summary>
        ''' Array of transfer lines. It is Nothing, not empty, when the message carries no lines, so
        ''' check for Nothing before reading Length or looping.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RigheField() As wcfRigaTrasferimento
        
        ''' <summary>
        ''' Stagione and AnnoStagione are separate strings. Setting one raises only its own event,
        ''' and nothing keeps them consistent with each other or with Anno.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StagioneField As String
        
        ''' <summary>
        ''' This member and wcfRigaTrasferimento.SyncCS are separate strings. Setting it on the
        ''' transfer does not touch the lines in Righe, and setting it on a line raises no event on
        ''' the transfer.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SyncCSField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TelefonoDestinatarioField As String
        
        ''' <summary>
        ''' Vettore is the last uppercase name, so its element comes just before the m-prefixed
        ''' ones. 'V' (0x56) is below every lowercase letter, including 'm' (0x6D).
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VettoreField As String
        
        ''' <summary>
        ''' A Date whose Kind travels with it. DataContractSerializer writes a Utc value with a Z
        ''' suffix, a Local value with its offset, and an Unspecified value with neither. Each Kind
        ''' is therefore read back differently, and a Local value arrives converted to the
        ''' receiver's local time.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mDataBollaField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mDataMailDestinatarioField As Date
        
        ''' <summary>
        ''' Nothing in this class links this flag to mDataBolla. Setting one never sets or clears
        ''' the other, so callers must keep the pair consistent themselves. The same holds for the
        ''' other mEsiste flags and their matching members.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mEsisteDataBollaField As Boolean
        
        ''' <summary>
        ''' A worked case of the unlinked pair. A message with this flag True but no
        ''' mDataMailDestinatario element deserializes to True and Date.MinValue. A message with the
        ''' date but no flag gives False and that date. Read both before relying on either.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mEsisteDataMailDestinatarioField As Boolean
        
        ''' <summary>
        ''' Paired with the Long mIDClienteDestinazione. A False flag with an ID of 0 is the state
        ''' of a fresh instance, and also of a message that omits both elements.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mEsisteIDClienteDestinazioneField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mEsisteNumBollaField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mIDClienteDestinazioneField As Long
        
        ''' <summary>
        ''' This ID is a separate member from IDTrasferimentoTServer, and neither setter reads or
        ''' writes the other. With no Order set, the two are far apart in the message:
        ''' IDTrasferimentoTServer sits among the uppercase names and this one after Vettore.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mIDTrasferimentoTClientField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mNumBollaField As Integer
        
        ''' <summary>
        ''' Free string with no list of allowed values in this class. Any text, an empty string or
        ''' Nothing is stored and sent unchanged.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mStatoBollaField As String
        
        ''' <summary>
        ''' Needed for IExtensibleDataObject. Assigning it raises no PropertyChanged, unlike every
        ''' other property here.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                ' Returns the object that DataContractSerializer stored while reading a message.
                ' For an instance built in code and never deserialized, it is Nothing until
                ' assigned.
                Return Me.extensionDataField
            End Get
            Set
                ' Assigning Nothing discards the unknown elements, so the next send of this
                ' instance carries only the declared members. Copying ExtensionData from one
                ' instance to another makes the second carry the first one's unknown elements.
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataMember with no Name uses the property name as the element name. Renaming this
        ''' property changes the message format. With no Order set, members are serialized in
        ''' ordinal name order, so a rename can also move the element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Anno() As String
            Get
                Return Me.AnnoField
            End Get
            Set
                ' ReferenceEquals compares instances, not text. A string with the same characters
                ' in a different instance still counts as a change and raises PropertyChanged.
                ' Assigning the same instance, or Nothing over Nothing, raises nothing. All the
                ' string properties follow this rule.
                If (Object.ReferenceEquals(Me.AnnoField, value) <> true) Then
                    Me.AnnoField = value
                    Me.RaisePropertyChanged("Anno")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' IsRequired and EmitDefaultValue keep their defaults. The element may be absent when
        ''' reading, but it is still written when sending: a Nothing string goes out as an element
        ''' marked nil, and a number at 0 still goes out as 0. The same holds for every DataMember
        ''' in this file.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AnnoStagione() As String
            Get
                Return Me.AnnoStagioneField
            End Get
            Set
                ' String literals are interned, so assigning the literal "A" twice passes the same
                ' instance and raises PropertyChanged once. A string built at run time, for
                ' example by concatenation, is a new instance even when its text is "A", so it
                ' raises the event again.
                If (Object.ReferenceEquals(Me.AnnoStagioneField, value) <> true) Then
                    Me.AnnoStagioneField = value
                    Me.RaisePropertyChanged("AnnoStagione")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AspettoColli() As String
            Get
                Return Me.AspettoColliField
            End Get
            Set
                If (Object.ReferenceEquals(Me.AspettoColliField, value) <> true) Then
                    Me.AspettoColliField = value
                    Me.RaisePropertyChanged("AspettoColli")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' XML element names are case-sensitive, so the service must use this exact casing. An
        ''' element spelled CapDestinatario would be treated as unknown and kept in ExtensionData,
        ''' leaving this member Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CAPDestinatario() As String
            Get
                Return Me.CAPDestinatarioField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CAPDestinatarioField, value) <> true) Then
                    Me.CAPDestinatarioField = value
                    Me.RaisePropertyChanged("CAPDestinatario")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CAPDestinazione() As String
            Get
                Return Me.CAPDestinazioneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CAPDestinazioneField, value) <> true) Then
                    Me.CAPDestinazioneField = value
                    Me.RaisePropertyChanged("CAPDestinazione")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CAPMittente() As String
            Get
                Return Me.CAPMittenteField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CAPMittenteField, value) <> true) Then
                    Me.CAPMittenteField = value
                    Me.RaisePropertyChanged("CAPMittente")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CFDestinatario() As String
            Get
                Return Me.CFDestinatarioField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CFDestinatarioField, value) <> true) Then
                    Me.CFDestinatarioField = value
                    Me.RaisePropertyChanged("CFDestinatario")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Causale() As String
            Get
                Return Me.CausaleField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CausaleField, value) <> true) Then
                    Me.CausaleField = value
                    Me.RaisePropertyChanged("Causale")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CittaDestinatario() As String
            Get
                Return Me.CittaDestinatarioField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CittaDestinatarioField, value) <> true) Then
                    Me.CittaDestinatarioField = value
                    Me.RaisePropertyChanged("CittaDestinatario")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CittaDestinazione() As String
            Get
                Return Me.CittaDestinazioneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CittaDestinazioneField, value) <> true) Then
                    Me.CittaDestinazioneField = value
                    Me.RaisePropertyChanged("CittaDestinazione")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CittaMittente() As String
            Get
                Return Me.CittaMittenteField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CittaMittenteField, value) <> true) Then
                    Me.CittaMittenteField = value
                    Me.RaisePropertyChanged("CittaMittente")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Colli() As Integer
            Get
                Return Me.ColliField
            End Get
            Set
                ' Value types are compared with Equals, so assigning the current number again
                ' raises no event.
                If (Me.ColliField.Equals(value) <> true) Then
                    Me.ColliField = value
                    Me.RaisePropertyChanged("Colli")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DataTrasferimentoNegozio() As Date
            Get
                Return Me.DataTrasferimentoNegozioField
            End Get
            Set
                ' Date.Equals compares only ticks and ignores Kind. A value that differs only in
                ' Kind is not stored, and the old Kind is kept. For example, a Local value
                ' followed by the same ticks as Utc leaves the Local value in place.
                If (Me.DataTrasferimentoNegozioField.Equals(value) <> true) Then
                    ' Reached only when the ticks differ. The new value, with its own Kind, then
                    ' replaces the old one whole.
                    Me.DataTrasferimentoNegozioField = value
                    Me.RaisePropertyChanged("DataTrasferimentoNegozio")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DescrizioneDestinazione() As String
            Get
                Return Me.DescrizioneDestinazioneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DescrizioneDestinazioneField, value) <> true) Then
                    Me.DescrizioneDestinazioneField = value
                    Me.RaisePropertyChanged("DescrizioneDestinazione")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DescrizioneMittente() As String
            Get
                Return Me.DescrizioneMittenteField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DescrizioneMittenteField, value) <> true) Then
                    Me.DescrizioneMittenteField = value
                    Me.RaisePropertyChanged("DescrizioneMittente")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property FaxDestinatario() As String
            Get
                Return Me.FaxDestinatarioField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FaxDestinatarioField, value) <> true) Then
                    Me.FaxDestinatarioField = value
                    Me.RaisePropertyChanged("FaxDestinatario")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property IDNegozioDestinazione() As String
            Get
                Return Me.IDNegozioDestinazioneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.IDNegozioDestinazioneField, value) <> true) Then
                    Me.IDNegozioDestinazioneField = value
                    Me.RaisePropertyChanged("IDNegozioDestinazione")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property IDNegozioMittente() As String
            Get
                Return Me.IDNegozioMittenteField
            End Get
            Set
                If (Object.ReferenceEquals(Me.IDNegozioMittenteField, value) <> true) Then
                    Me.IDNegozioMittenteField = value
                    Me.RaisePropertyChanged("IDNegozioMittente")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property IDTrasferimentoNegozio() As String
            Get
                Return Me.IDTrasferimentoNegozioField
            End Get
            Set
                If (Object.ReferenceEquals(Me.IDTrasferimentoNegozioField, value) <> true) Then
                    Me.IDTrasferimentoNegozioField = value
                    Me.RaisePropertyChanged("IDTrasferimentoNegozio")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property IDTrasferimentoTServer() As Integer
            Get
                Return Me.IDTrasferimentoTServerField
            End Get
            Set
                ' Worked case: starting from 0, assigning 0 raises nothing. Assigning 15 stores it
                ' and raises "IDTrasferimentoTServer", and assigning 15 again raises nothing.
                If (Me.IDTrasferimentoTServerField.Equals(value) <> true) Then
                    Me.IDTrasferimentoTServerField = value
                    Me.RaisePropertyChanged("IDTrasferimentoTServer")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property IndirizzoDestinatario() As String
            Get
                Return Me.IndirizzoDestinatarioField
            End Get
            Set
                If (Object.ReferenceEquals(Me.IndirizzoDestinatarioField, value) <> true) Then
                    Me.IndirizzoDestinatarioField = value
                    Me.RaisePropertyChanged("IndirizzoDestinatario")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property IndirizzoDestinazione() As String
            Get
                Return Me.IndirizzoDestinazioneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.IndirizzoDestinazioneField, value) <> true) Then
                    Me.IndirizzoDestinazioneField = value
                    Me.RaisePropertyChanged("IndirizzoDestinazione")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property IndirizzoMittente() As String
            Get
                Return Me.IndirizzoMittenteField
            End Get
            Set
                If (Object.ReferenceEquals(Me.IndirizzoMittenteField, value) <> true) Then
                    Me.IndirizzoMittenteField = value
                    Me.RaisePropertyChanged("IndirizzoMittente")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MezzoTrasporto() As String
            Get
                Return Me.MezzoTrasportoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MezzoTrasportoField, value) <> true) Then
                    Me.MezzoTrasportoField = value
                    Me.RaisePropertyChanged("MezzoTrasporto")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Note() As String
            Get
                Return Me.NoteField
            End Get
            Set
                ' Note exists on this class and on wcfRigaTrasferimento as separate fields. A
                ' handler attached to the transfer hears only this one.
                If (Object.ReferenceEquals(Me.NoteField, value) <> true) Then
                    Me.NoteField = value
                    Me.RaisePropertyChanged("Note")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property NumeroTrasferimentoNegozio() As Integer
            Get
                Return Me.NumeroTrasferimentoNegozioField
            End Get
            Set
                If (Me.NumeroTrasferimentoNegozioField.Equals(value) <> true) Then
                    Me.NumeroTrasferimentoNegozioField = value
                    Me.RaisePropertyChanged("NumeroTrasferimentoNegozio")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property PIVADestinatario() As String
            Get
                Return Me.PIVADestinatarioField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PIVADestinatarioField, value) <> true) Then
                    Me.PIVADestinatarioField = value
                    Me.RaisePropertyChanged("PIVADestinatario")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property PaeseDestinatario() As String
            Get
                Return Me.PaeseDestinatarioField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PaeseDestinatarioField, value) <> true) Then
                    Me.PaeseDestinatarioField = value
                    Me.RaisePropertyChanged("PaeseDestinatario")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property PaeseDestinazione() As String
            Get
                Return Me.PaeseDestinazioneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PaeseDestinazioneField, value) <> true) Then
                    Me.PaeseDestinazioneField = value
                    Me.RaisePropertyChanged("PaeseDestinazione")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property PaeseMittente() As String
            Get
                Return Me.PaeseMittenteField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PaeseMittenteField, value) <> true) Then
                    Me.PaeseMittenteField = value
                    Me.RaisePropertyChanged("PaeseMittente")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Peso on the transfer and mPeso on each line are unrelated here. No code sums the lines
        ''' into this member, so it keeps whatever the caller assigned even after Righe changes.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Peso() As Decimal
            Get
                Return Me.PesoField
            End Get
            Set
                ' Decimal.Equals compares value, not scale. Assigning 2.50 over 2.5 counts as no
                ' change, so the stored value keeps scale 1 and no event is raised.
                If (Me.PesoField.Equals(value) <> true) Then
                    Me.PesoField = value
                    Me.RaisePropertyChanged("Peso")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Porto() As String
            Get
                Return Me.PortoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PortoField, value) <> true) Then
                    Me.PortoField = value
                    Me.RaisePropertyChanged("Porto")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ProvinciaDestinatario() As String
            Get
                Return Me.ProvinciaDestinatarioField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ProvinciaDestinatarioField, value) <> true) Then
                    Me.ProvinciaDestinatarioField = value
                    Me.RaisePropertyChanged("ProvinciaDestinatario")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ProvinciaDestinazione() As String
            Get
                Return Me.ProvinciaDestinazioneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ProvinciaDestinazioneField, value) <> true) Then
                    Me.ProvinciaDestinazioneField = value
                    Me.RaisePropertyChanged("ProvinciaDestinazione")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ProvinciaMittente() As String
            Get
                Return Me.ProvinciaMittenteField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ProvinciaMittenteField, value) <> true) Then
                    Me.ProvinciaMittenteField = value
                    Me.RaisePropertyChanged("ProvinciaMittente")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Last of the Destinatario strings in element order. It precedes Righe because 'a' sorts
        ''' before 'i' at the second character.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property RagioneSocialeDestinatario() As String
            Get
                Return Me.RagioneSocialeDestinatarioField
            End Get
            Set
                If (Object.ReferenceEquals(Me.RagioneSocialeDestinatarioField, value) <> true) Then
                    Me.RagioneSocialeDestinatarioField = value
                    Me.RaisePropertyChanged("RagioneSocialeDestinatario")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Transfer lines. Only assigning a different array raises PropertyChanged. Changing
        ''' elements inside the current array, or assigning the same array back, raises nothing.
        ''' Assign a new array when listeners must see the change.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Righe() As wcfRigaTrasferimento()
            Get
                ' Returns the stored array itself, not a copy. Any element a caller replaces
                ' through it changes this transfer directly and silently.
                Return Me.RigheField
            End Get
            Set
                ' Reference comparison: two arrays with equal contents are still separate
                ' instances, so assigning one over the other always raises the event.
                If (Object.ReferenceEquals(Me.RigheField, value) <> true) Then
                    ' Assigning Nothing clears the lines and raises "Righe". The message then
                    ' carries a nil Righe element rather than an empty list.
                    Me.RigheField = value
                    Me.RaisePropertyChanged("Righe")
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
        Public Property TelefonoDestinatario() As String
            Get
                Return Me.TelefonoDestinatarioField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TelefonoDestinatarioField, value) <> true) Then
                    Me.TelefonoDestinatarioField = value
                    Me.RaisePropertyChanged("TelefonoDestinatario")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Vettore() As String
            Get
                Return Me.VettoreField
            End Get
            Set
                If (Object.ReferenceEquals(Me.VettoreField, value) <> true) Then
                    Me.VettoreField = value
                    Me.RaisePropertyChanged("Vettore")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Lowercase names sort after every uppercase name in ordinal order, so the m-prefixed
        ''' members are written last. Renaming them to start with a capital letter would move their
        ''' elements within the message.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mDataBolla() As Date
            Get
                Return Me.mDataBollaField
            End Get
            Set
                ' Given the same ticks, it stores nothing. On a fresh instance, a caller that sets
                ' mEsisteDataBolla to True and then assigns Date.MinValue sees only the flag's
                ' event.
                If (Me.mDataBollaField.Equals(value) <> true) Then
                    Me.mDataBollaField = value
                    Me.RaisePropertyChanged("mDataBolla")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mDataMailDestinatario() As Date
            Get
                Return Me.mDataMailDestinatarioField
            End Get
            Set
                If (Me.mDataMailDestinatarioField.Equals(value) <> true) Then
                    Me.mDataMailDestinatarioField = value
                    Me.RaisePropertyChanged("mDataMailDestinatario")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The Boolean flag is stored and notified on its own. Setting it to True does not require,
        ''' check or change mDataBolla.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mEsisteDataBolla() As Boolean
            Get
                Return Me.mEsisteDataBollaField
            End Get
            Set
                If (Me.mEsisteDataBollaField.Equals(value) <> true) Then
                    Me.mEsisteDataBollaField = value
                    Me.RaisePropertyChanged("mEsisteDataBolla")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mEsisteDataMailDestinatario() As Boolean
            Get
                Return Me.mEsisteDataMailDestinatarioField
            End Get
            Set
                If (Me.mEsisteDataMailDestinatarioField.Equals(value) <> true) Then
                    Me.mEsisteDataMailDestinatarioField = value
                    Me.RaisePropertyChanged("mEsisteDataMailDestinatario")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mEsisteIDClienteDestinazione() As Boolean
            Get
                Return Me.mEsisteIDClienteDestinazioneField
            End Get
            Set
                If (Me.mEsisteIDClienteDestinazioneField.Equals(value) <> true) Then
                    Me.mEsisteIDClienteDestinazioneField = value
                    Me.RaisePropertyChanged("mEsisteIDClienteDestinazione")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mEsisteNumBolla() As Boolean
            Get
                Return Me.mEsisteNumBollaField
            End Get
            Set
                ' Boolean Equals: changing False to True raises "mEsisteNumBolla" once, and
                ' assigning True again raises nothing. mNumBolla keeps its value through the
                ' change.
                If (Me.mEsisteNumBollaField.Equals(value) <> true) Then
                    Me.mEsisteNumBollaField = value
                    Me.RaisePropertyChanged("mEsisteNumBolla")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' This member is Long, while the other numeric IDs here are Integer. Values above
        ''' Integer.MaxValue, such as 3000000000, fit here but cannot be copied into an Integer
        ''' under Option Strict without an explicit conversion, and that conversion overflows.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mIDClienteDestinazione() As Long
            Get
                Return Me.mIDClienteDestinazioneField
            End Get
            Set
                ' Long.Equals compares all 64 bits. 4294967296 and 0 share their low 32 bits but
                ' still count as different and raise the event.
                If (Me.mIDClienteDestinazioneField.Equals(value) <> true) Then
                    Me.mIDClienteDestinazioneField = value
                    Me.RaisePropertyChanged("mIDClienteDestinazione")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Integer member. Unset, it is 0 both here and on the wire, so a real value of 0 cannot be
        ''' told apart from a missing one.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mIDTrasferimentoTClient() As Integer
            Get
                Return Me.mIDTrasferimentoTClientField
            End Get
            Set
                If (Me.mIDTrasferimentoTClientField.Equals(value) <> true) Then
                    Me.mIDTrasferimentoTClientField = value
                    Me.RaisePropertyChanged("mIDTrasferimentoTClient")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Same rule as mIDTrasferimentoTClient: 0 is both the default and a possible value. No
        ''' code here marks the difference; only the separate mEsisteNumBolla flag, set by callers,
        ''' can carry it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mNumBolla() As Integer
            Get
                Return Me.mNumBollaField
            End Get
            Set
                ' Worked case: on a fresh instance mNumBolla is 0 and mEsisteNumBolla is False.
                ' Assigning 0 raises nothing and changes neither, so the instance still looks as
                ' if no number was set.
                If (Me.mNumBollaField.Equals(value) <> true) Then
                    Me.mNumBollaField = value
                    Me.RaisePropertyChanged("mNumBolla")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The last element written for a transfer. Among the m-prefixed names, mStatoBolla sorts
        ''' after mNumBolla because 'S' follows 'N'.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mStatoBolla() As String
            Get
                Return Me.mStatoBollaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.mStatoBollaField, value) <> true) Then
                    Me.mStatoBollaField = value
                    Me.RaisePropertyChanged("mStatoBolla")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Raised by every data-member setter except ExtensionData, and only when the comparison
        ''' above reports a change. When DataContractSerializer fills data members it goes through
        ''' these setters, but handlers attached afterwards see none of those events.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so a derived type can raise the event for its own members. The name passed
        ''' must match the property name exactly, or bound listeners will not refresh.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The field is assigned before this call, so handlers read the new value. With no
            ' handler attached, RaiseEvent does nothing. An exception thrown by a handler reaches
            ' the setter's caller after the new value is already stored.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Data contract for one line of a stock transfer (wcfTrasferimento.Righe), under the same
    ''' contract namespace as the other document types. Members carry no Order, so they travel in
    ''' ordinal order of their names; an absent member reads as 0 or Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="wcfRigaTrasferimento", [Namespace]:="http://schemas.datacontract.org/2004/07/NegoziWCF")>  _
    Public Class wcfRigaTrasferimento
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Unknown elements received inside one line are kept on that line's instance only. A line
        ''' rebuilt as a new object, or a Righe array filled with new objects, drops them on the
        ''' next send.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Deduzione, Importo, Prezzo, Quantita and Sconto are independent Decimals. No member
        ''' computes Importo or any other from the rest. After changing Quantita or Prezzo, a caller
        ''' must set any dependent values itself.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeduzioneField As Decimal
        
        ''' <summary>
        ''' IDTrasferimentoDClient is written before IDTrasferimentoDServer, since 'C' (0x43)
        ''' precedes 'S' (0x53). Both default to 0, and nothing here ties either to the parent
        ''' transfer's IDs.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IDTrasferimentoDClientField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IDTrasferimentoDServerField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ImportoField As Decimal
        
        ''' <summary>
        ''' Integer that is not checked against the line's position in Righe; the array's order
        ''' decides the order in which lines are written. Two lines may carry the same NRiga, and a
        ''' line may keep 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NRigaField As Integer
        
        ''' <summary>
        ''' Note follows NRiga on the wire, because 'R' (0x52) sorts before 'o' (0x6F).
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NoteField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PrezzoField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private QuantitaField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ScontoField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SyncCSField As String
        
        ''' <summary>
        ''' mAnnoArticolo and mStagioneArticolo are Strings, like the transfer's Anno and Stagione.
        ''' Nothing copies the transfer's values into its lines or checks that they agree.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mAnnoArticoloField As String
        
        ''' <summary>
        ''' Long, while the neighbouring mFasciaPrezzo is Integer. A value such as 2147483648 fits
        ''' here, but CInt of it throws OverflowException.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mCategoriaField As Long
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mCostoArticoloField As Decimal
        
        ''' <summary>
        ''' An Integer, unlike mPrezzoFascia, which is a Decimal. They are separate members, and
        ''' neither setter updates the other.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mFasciaPrezzoField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mIDArticoloField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mPesoField As Decimal
        
        ''' <summary>
        ''' mPrezzoArticolo and mCostoArticolo are stored beside Prezzo without any comparison. A
        ''' line can carry a Prezzo different from mPrezzoArticolo, and the class accepts it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mPrezzoArticoloField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mPrezzoFasciaField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mStagioneArticoloField As String
        
        ''' <summary>
        ''' DataContractSerializer fills this for each line it reads. One transfer can therefore
        ''' hold a separate ExtensionDataObject for each line, plus its own.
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
        Public Property Deduzione() As Decimal
            Get
                Return Me.DeduzioneField
            End Get
            Set
                ' Decimal.Equals ignores scale. With Deduzione at 1.0, assigning 1.00 leaves 1.0
                ' stored and raises nothing, while assigning 1.01 stores it and raises
                ' "Deduzione".
                If (Me.DeduzioneField.Equals(value) <> true) Then
                    Me.DeduzioneField = value
                    Me.RaisePropertyChanged("Deduzione")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property IDTrasferimentoDClient() As Integer
            Get
                Return Me.IDTrasferimentoDClientField
            End Get
            Set
                If (Me.IDTrasferimentoDClientField.Equals(value) <> true) Then
                    Me.IDTrasferimentoDClientField = value
                    Me.RaisePropertyChanged("IDTrasferimentoDClient")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property IDTrasferimentoDServer() As Integer
            Get
                Return Me.IDTrasferimentoDServerField
            End Get
            Set
                If (Me.IDTrasferimentoDServerField.Equals(value) <> true) Then
                    Me.IDTrasferimentoDServerField = value
                    Me.RaisePropertyChanged("IDTrasferimentoDServer")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' With no Order, Importo is written between IDTrasferimentoDServer and NRiga. 'IDT' sorts
        ''' before 'Imp' because 'D' precedes 'm', and 'I' precedes 'N'.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Importo() As Decimal
            Get
                Return Me.ImportoField
            End Get
            Set
                If (Me.ImportoField.Equals(value) <> true) Then
                    Me.ImportoField = value
                    Me.RaisePropertyChanged("Importo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property NRiga() As Integer
            Get
                Return Me.NRigaField
            End Get
            Set
                ' Renumbering lines one by one raises one "NRiga" event per line, on that line's
                ' own PropertyChanged. The parent transfer raises nothing.
                If (Me.NRigaField.Equals(value) <> true) Then
                    Me.NRigaField = value
                    Me.RaisePropertyChanged("NRiga")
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
        Public Property Prezzo() As Decimal
            Get
                Return Me.PrezzoField
            End Get
            Set
                If (Me.PrezzoField.Equals(value) <> true) Then
                    Me.PrezzoField = value
                    Me.RaisePropertyChanged("Prezzo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Quantita() As Decimal
            Get
                Return Me.QuantitaField
            End Get
            Set
                ' Negative and zero quantities pass the same way as positive ones. The only test
                ' is whether the Decimal value differs; for example, going from 0 to -2 raises
                ' "Quantita".
                If (Me.QuantitaField.Equals(value) <> true) Then
                    Me.QuantitaField = value
                    Me.RaisePropertyChanged("Quantita")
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
        Public Property mAnnoArticolo() As String
            Get
                Return Me.mAnnoArticoloField
            End Get
            Set
                If (Object.ReferenceEquals(Me.mAnnoArticoloField, value) <> true) Then
                    Me.mAnnoArticoloField = value
                    Me.RaisePropertyChanged("mAnnoArticolo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mCategoria() As Long
            Get
                Return Me.mCategoriaField
            End Get
            Set
                If (Me.mCategoriaField.Equals(value) <> true) Then
                    Me.mCategoriaField = value
                    Me.RaisePropertyChanged("mCategoria")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mCostoArticolo() As Decimal
            Get
                Return Me.mCostoArticoloField
            End Get
            Set
                If (Me.mCostoArticoloField.Equals(value) <> true) Then
                    Me.mCostoArticoloField = value
                    Me.RaisePropertyChanged("mCostoArticolo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mFasciaPrezzo() As Integer
            Get
                Return Me.mFasciaPrezzoField
            End Get
            Set
                If (Me.mFasciaPrezzoField.Equals(value) <> true) Then
                    Me.mFasciaPrezzoField = value
                    Me.RaisePropertyChanged("mFasciaPrezzo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mIDArticolo() As String
            Get
                Return Me.mIDArticoloField
            End Get
            Set
                ' A String compared by reference, unlike the Integer IDs of this line. The same
                ' text in a new string instance raises PropertyChanged again.
                If (Object.ReferenceEquals(Me.mIDArticoloField, value) <> true) Then
                    Me.mIDArticoloField = value
                    Me.RaisePropertyChanged("mIDArticolo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mPeso() As Decimal
            Get
                Return Me.mPesoField
            End Get
            Set
                If (Me.mPesoField.Equals(value) <> true) Then
                    Me.mPesoField = value
                    Me.RaisePropertyChanged("mPeso")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mPrezzoArticolo() As Decimal
            Get
                Return Me.mPrezzoArticoloField
            End Get
            Set
                If (Me.mPrezzoArticoloField.Equals(value) <> true) Then
                    Me.mPrezzoArticoloField = value
                    Me.RaisePropertyChanged("mPrezzoArticolo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mPrezzoFascia() As Decimal
            Get
                Return Me.mPrezzoFasciaField
            End Get
            Set
                If (Me.mPrezzoFasciaField.Equals(value) <> true) Then
                    Me.mPrezzoFasciaField = value
                    Me.RaisePropertyChanged("mPrezzoFascia")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mStagioneArticolo() As String
            Get
                Return Me.mStagioneArticoloField
            End Get
            Set
                If (Object.ReferenceEquals(Me.mStagioneArticoloField, value) <> true) Then
                    Me.mStagioneArticoloField = value
                    Me.RaisePropertyChanged("mStagioneArticolo")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers here hear only this line's members. wcfTrasferimento subscribes to nothing, so
        ''' a listener on the transfer is not told when a line in Righe changes. Attach to each line
        ''' as well.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Each call builds a new PropertyChangedEventArgs with the given name. Nothing or an empty
        ''' string is not rejected here and reaches handlers as passed.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Runs every handler on the thread that called the setter, before the setter returns.
            ' During deserialization, that is the thread running DataContractSerializer.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' The document service's contract (NegoziWCF Service1): each operation stores one document sent
    ''' by a shop and answers with a WCFrisultato. ConfigurationName is the contract name that the
    ''' endpoint in the configuration file refers to.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="SalvaDocumenti.IService1")>  _
    Public Interface IService1
        
        ''' <summary>
        ''' Action and ReplyAction are fixed strings, so renaming the VB method leaves them
        ''' unchanged. The operation name is not fixed, however, so a rename changes the request's
        ''' wrapper element and breaks the exchange. The parameter name sc is also the element name
        ''' inside that wrapper.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/SalvaScontrino", ReplyAction:="http://tempuri.org/IService1/SalvaScontrinoResponse")>  _
        Function SalvaScontrino(ByVal sc As DorvoRio.SalvaDocumenti.wcfScontrino) As DorvoRio.SalvaDocumenti.WCFrisultato
        
        ''' <summary>
        ''' Both parameters travel in one request, as elements fid then mov inside the wrapper, in
        ''' the order declared here. Swapping or renaming them changes the message the service
        ''' receives.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/SalvaMovimentiFidelity", ReplyAction:="http://tempuri.org/IService1/SalvaMovimentiFidelityResponse")>  _
        Function SalvaMovimentiFidelity(ByVal fid As DorvoRio.SalvaDocumenti.wcfFidelity, ByVal mov As DorvoRio.SalvaDocumenti.wcfMovimentiFidelity) As DorvoRio.SalvaDocumenti.WCFrisultato
        
        ''' <summary>
        ''' Request-reply with no IsOneWay. The caller blocks until the WCFrisultato arrives or the
        ''' binding's timeout ends the call with an exception. The whole wcfTrasferimento graph,
        ''' including each line in Righe, goes in one message.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/SalvaTrasferimento", ReplyAction:="http://tempuri.org/IService1/SalvaTrasferimentoResponse")>  _
        Function SalvaTrasferimento(ByVal tr As DorvoRio.SalvaDocumenti.wcfTrasferimento) As DorvoRio.SalvaDocumenti.WCFrisultato
    End Interface
    
    ''' <summary>
    ''' Typed client of the document service. Binding and address come from the one endpoint
    ''' configured for SalvaDocumenti.IService1; callers may then point Endpoint.Address elsewhere and
    ''' set ClientCredentials before the first call opens the channel. Once the channel has faulted
    ''' the instance makes no further calls, so a failed call needs a new client.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class Service1Client
        Inherits System.ServiceModel.ClientBase(Of DorvoRio.SalvaDocumenti.IService1)
        Implements DorvoRio.SalvaDocumenti.IService1
        
        ''' <summary>
        ''' The parameterless base constructor reads binding and address from configuration. If the
        ''' configuration has no endpoint for this contract, or more than one, it fails with
        ''' InvalidOperationException before any call is made.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Each operation passes a lambda to Chiama instead of calling Me.Channel directly. The
        ''' whole call, including creating the channel on first use, then runs with the thread's
        ''' SynchronizationContext cleared.
        ''' </summary>
        Public Function SalvaScontrino(ByVal sc As DorvoRio.SalvaDocumenti.wcfScontrino) As DorvoRio.SalvaDocumenti.WCFrisultato Implements DorvoRio.SalvaDocumenti.IService1.SalvaScontrino
            ' sc is captured by the lambda and read only when Chiama invokes it. T is inferred as
            ' WCFrisultato from the lambda's return type.
            Return Chiama(Function() Me.Channel.SalvaScontrino(sc))
        End Function
        
        Public Function SalvaMovimentiFidelity(ByVal fid As DorvoRio.SalvaDocumenti.wcfFidelity, ByVal mov As DorvoRio.SalvaDocumenti.wcfMovimentiFidelity) As DorvoRio.SalvaDocumenti.WCFrisultato Implements DorvoRio.SalvaDocumenti.IService1.SalvaMovimentiFidelity
            ' fid and mov are captured together and sent in one call. If the call throws, no reply
            ' confirms either of them, whatever the service may have stored.
            Return Chiama(Function() Me.Channel.SalvaMovimentiFidelity(fid, mov))
        End Function
        
        Public Function SalvaTrasferimento(ByVal tr As DorvoRio.SalvaDocumenti.wcfTrasferimento) As DorvoRio.SalvaDocumenti.WCFrisultato Implements DorvoRio.SalvaDocumenti.IService1.SalvaTrasferimento
            ' tr is serialized during the call, together with its ExtensionData and each line's.
            ' Unknown elements received earlier on these same instances are sent back to the
            ' service.
            Return Chiama(Function() Me.Channel.SalvaTrasferimento(tr))
        End Function
        
        ''' <summary>
        ''' Runs a call of the channel without the caller's SynchronizationContext, as a call of .NET's
        ''' client runs on whatever thread makes it. Mono's HTTP client resumes part of the call on that
        ''' context: from the main window's thread (tmrTask sending the documents left behind), blocked
        ''' in the call, the service's reply then waits for a message loop that can't run, and the call
        ''' ends in its timeout with the document stored at the head office and left NEW at the shop.
        ''' </summary>
        Private Function Chiama(Of T)(ByVal chiamata As System.Func(Of T)) As T
            ' Saved first so the Finally can put it back. On a thread with no context this is
            ' Nothing, and restoring it leaves the thread as it was.
            Dim contesto As System.Threading.SynchronizationContext = System.Threading.SynchronizationContext.Current
            ' Affects only the calling thread; other threads, and this one after the Finally, are
            ' unaffected. While it is cleared, code that would resume on
            ' SynchronizationContext.Current finds Nothing and continues on the thread pool
            ' instead.
            System.Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
            ' The Try wraps only the call. A timeout, a fault or any other exception from the
            ' channel still restores the context before it propagates.
            Try
                ' The value is computed here, then the Finally runs, and only then does it reach
                ' the caller. The caller never observes the cleared context.
                Return chiamata()
            Finally
                ' Restores exactly the saved object. Code that posts to the caller's context after
                ' the call keeps working as before.
                System.Threading.SynchronizationContext.SetSynchronizationContext(contesto)
            End Try
        End Function
    End Class

End Namespace
