' Holds one record of decimal quantities, a date and two string identifiers, and exchanges it
' through data-contract serialization under the contract name and namespace set on the class. Each
' property reads and writes a private backing field, and its setter raises PropertyChanged only
' when the new value differs from the stored one, so bound views refresh only on real changes.
' ExtensionData keeps any incoming members this contract does not declare, so they can be written
' back out unchanged. The SerializableAttribute, NonSerialized and OptionalField markers also let
' the same fields go through field-based serialization.
Option Strict On
Option Explicit On


Namespace TorleVel
    
    ''' <summary>
    ''' DataContract Name and Namespace set the element names seen on the wire, so both sides must
    ''' keep them identical for messages to match. SerializableAttribute additionally allows
    ''' field-based serialization of the private fields below.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="ItemGiacenza", [Namespace]:="http://schemas.datacontract.org/2004/07/wcfGiacenze"),  _
     System.SerializableAttribute()>  _
    Public Class ItemGiacenza
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' NonSerialized keeps this field out of field-based serialization. The data-contract
        ''' serializer fills it through ExtensionData with members it does not recognise, and it
        ''' stays Nothing when there are none.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets a field-serialized stream that lacks this field still load, leaving
        ''' it at 0D. The same applies to every field marked this way below.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mCaricoBolleClientField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mCaricoBolleServerField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mCaricoRettificaField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mCaricoScontriniClientField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mCaricoScontriniServerField As Decimal
        
        ''' <summary>
        ''' When absent from a field-serialized stream, this stays at the Date default,
        ''' DateTime.MinValue, rather than a meaningful date.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mDataAggTotaleGiacenzaField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mGiacenzaTotaleField As Decimal
        
        ''' <summary>
        ''' String fields default to Nothing, so consumers may need to handle a missing identifier.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mIDArticoloField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mIDNegozioField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mOrdinatoField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mPackingListField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mScaricoBolleClientField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mScaricoBolleServerField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mScaricoRettificaField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mScaricoScontriniClientField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mScaricoScontriniServerField As Decimal
        
        ''' <summary>
        ''' The serializer sets this property directly, and it raises no change notification, unlike
        ''' the data members.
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
        ''' DataMember has no Name here, so the property name itself is the wire element name, and
        ''' renaming the property breaks the contract. Without IsRequired, a missing element leaves
        ''' the field at its default.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mCaricoBolleClient() As Decimal
            Get
                Return Me.mCaricoBolleClientField
            End Get
            Set
                ' Decimal.Equals compares numeric value and ignores scale. Setting 1.00D over a
                ' stored 1.0D therefore counts as no change: the old scale is kept and no event is
                ' raised.
                If (Me.mCaricoBolleClientField.Equals(value) <> true) Then
                    Me.mCaricoBolleClientField = value
                    ' The name passed must match the property name exactly, or listeners filtering
                    ' on that name will miss the change.
                    Me.RaisePropertyChanged("mCaricoBolleClient")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mCaricoBolleServer() As Decimal
            Get
                Return Me.mCaricoBolleServerField
            End Get
            Set
                If (Me.mCaricoBolleServerField.Equals(value) <> true) Then
                    Me.mCaricoBolleServerField = value
                    Me.RaisePropertyChanged("mCaricoBolleServer")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mCaricoRettifica() As Decimal
            Get
                Return Me.mCaricoRettificaField
            End Get
            Set
                If (Me.mCaricoRettificaField.Equals(value) <> true) Then
                    Me.mCaricoRettificaField = value
                    Me.RaisePropertyChanged("mCaricoRettifica")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mCaricoScontriniClient() As Decimal
            Get
                Return Me.mCaricoScontriniClientField
            End Get
            Set
                If (Me.mCaricoScontriniClientField.Equals(value) <> true) Then
                    Me.mCaricoScontriniClientField = value
                    Me.RaisePropertyChanged("mCaricoScontriniClient")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mCaricoScontriniServer() As Decimal
            Get
                Return Me.mCaricoScontriniServerField
            End Get
            Set
                If (Me.mCaricoScontriniServerField.Equals(value) <> true) Then
                    Me.mCaricoScontriniServerField = value
                    Me.RaisePropertyChanged("mCaricoScontriniServer")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mDataAggTotaleGiacenza() As Date
            Get
                Return Me.mDataAggTotaleGiacenzaField
            End Get
            Set
                ' Date.Equals compares ticks and ignores Kind. A value for the same instant with a
                ' different Kind is treated as unchanged, so the stored Kind is kept.
                If (Me.mDataAggTotaleGiacenzaField.Equals(value) <> true) Then
                    Me.mDataAggTotaleGiacenzaField = value
                    Me.RaisePropertyChanged("mDataAggTotaleGiacenza")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mGiacenzaTotale() As Decimal
            Get
                Return Me.mGiacenzaTotaleField
            End Get
            Set
                ' The setter only stores the value it receives. Nothing in this class derives it
                ' from, or checks it against, the other quantities.
                If (Me.mGiacenzaTotaleField.Equals(value) <> true) Then
                    Me.mGiacenzaTotaleField = value
                    Me.RaisePropertyChanged("mGiacenzaTotale")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mIDArticolo() As String
            Get
                Return Me.mIDArticoloField
            End Get
            Set
                ' ReferenceEquals compares object identity, not text. A different String instance
                ' holding the same characters still counts as a change, gets assigned and raises
                ' the event. Assigning Nothing over Nothing raises nothing.
                If (Object.ReferenceEquals(Me.mIDArticoloField, value) <> true) Then
                    Me.mIDArticoloField = value
                    Me.RaisePropertyChanged("mIDArticolo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mIDNegozio() As String
            Get
                Return Me.mIDNegozioField
            End Get
            Set
                ' Identity comparison as in mIDArticolo: equal text in a new String instance still
                ' triggers the event.
                If (Object.ReferenceEquals(Me.mIDNegozioField, value) <> true) Then
                    Me.mIDNegozioField = value
                    Me.RaisePropertyChanged("mIDNegozio")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mOrdinato() As Decimal
            Get
                Return Me.mOrdinatoField
            End Get
            Set
                ' The same value-based comparison as the other Decimal setters applies, so a
                ' change in scale alone raises no event.
                If (Me.mOrdinatoField.Equals(value) <> true) Then
                    Me.mOrdinatoField = value
                    Me.RaisePropertyChanged("mOrdinato")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mPackingList() As Decimal
            Get
                Return Me.mPackingListField
            End Get
            Set
                If (Me.mPackingListField.Equals(value) <> true) Then
                    Me.mPackingListField = value
                    Me.RaisePropertyChanged("mPackingList")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mScaricoBolleClient() As Decimal
            Get
                Return Me.mScaricoBolleClientField
            End Get
            Set
                ' The setter accepts any Decimal, including negative values. No range is enforced
                ' here.
                If (Me.mScaricoBolleClientField.Equals(value) <> true) Then
                    Me.mScaricoBolleClientField = value
                    Me.RaisePropertyChanged("mScaricoBolleClient")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mScaricoBolleServer() As Decimal
            Get
                Return Me.mScaricoBolleServerField
            End Get
            Set
                If (Me.mScaricoBolleServerField.Equals(value) <> true) Then
                    Me.mScaricoBolleServerField = value
                    Me.RaisePropertyChanged("mScaricoBolleServer")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mScaricoRettifica() As Decimal
            Get
                Return Me.mScaricoRettificaField
            End Get
            Set
                If (Me.mScaricoRettificaField.Equals(value) <> true) Then
                    Me.mScaricoRettificaField = value
                    Me.RaisePropertyChanged("mScaricoRettifica")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mScaricoScontriniClient() As Decimal
            Get
                Return Me.mScaricoScontriniClientField
            End Get
            Set
                If (Me.mScaricoScontriniClientField.Equals(value) <> true) Then
                    Me.mScaricoScontriniClientField = value
                    Me.RaisePropertyChanged("mScaricoScontriniClient")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mScaricoScontriniServer() As Decimal
            Get
                Return Me.mScaricoScontriniServerField
            End Get
            Set
                ' After deserialization, values arrive through these setters and raise
                ' PropertyChanged for each member that differs from its default.
                If (Me.mScaricoScontriniServerField.Equals(value) <> true) Then
                    Me.mScaricoScontriniServerField = value
                    Me.RaisePropertyChanged("mScaricoScontriniServer")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers run synchronously on whichever thread calls a setter. UI-bound listeners
        ''' therefore need the setter invoked on their own thread.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so a derived class can signal its own properties. VB's RaiseEvent does nothing
        ''' when no handler is attached, so no null check is needed.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' A fresh PropertyChangedEventArgs is allocated on every real change, and the sender
            ' passed is this instance.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
