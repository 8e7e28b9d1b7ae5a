Imports System.Xml

Namespace fendalia.common

''' <summary>
''' The class wraps one XML file loaded at construction. Every write saves the whole document back
''' to the same path at once.
''' </summary>
Public Class XMLFileConfig
    Inherits Object

    Private _StrFile As String
    Private _Doc As XmlDocument = New XmlDocument

    'Inizalizzazione della classe specificando il nome del file da utilizzare
    Public Sub New(ByVal StrFile As String)
        _StrFile = StrFile
        ' This is cleared before Load, so external DTDs and entities referenced by the file are
        ' not resolved. Load throws if the file is missing or not well-formed.
        _Doc.XmlResolver = Nothing
        _Doc.Load(_StrFile)
    End Sub

    'Legge un'impostazione senza scrivere nel file se non è presente
    Public Function GetSettingDefault(ByVal StrKey As String, ByVal StrDefault As String) As String
        Dim PropertyNode As XmlNode

        ' The key sits between single quotes in the XPath, so it must not contain an apostrophe. A
        ' missing key returns the default without touching the file.
        PropertyNode = _Doc.SelectSingleNode("configuration/appSettings/add[@key='" & StrKey & "']")
        If PropertyNode Is Nothing Then
            Return StrDefault
        Else
            Return ReadWithDefault(PropertyNode.Attributes("value").Value, StrDefault)
        End If
    End Function

    'Crea o modifica un'impostazione
    Public Sub SetSetting(ByVal StrKey As String, ByVal StrValue As String)
        Try
            Dim PropertyNode As XmlNode

            PropertyNode = _Doc.SelectSingleNode("configuration/appSettings/add[@key='" & StrKey & "']")
            If PropertyNode Is Nothing Then
                CreateSetting(StrKey, StrValue)
            Else
                PropertyNode.Attributes("value").Value = StrValue
                _Doc.Save(_StrFile)
            End If
        Catch ex As Exception
            ' Any failure, including one from the save, is rethrown with the key and value in the
            ' message and the original as the inner exception.
            Throw New Exception("Errore nell'impostazione della proprietà " & StrKey & " con valore " & StrValue, ex)
        End Try
    End Sub

    'Crea un'impostazione
    Public Sub CreateSetting(ByVal StrKey As String, ByVal StrValue As String)
        Dim AppNode As XmlNode
        Dim NodeNew As XmlNode
        Dim AttributeKey, AttributeValue As XmlAttribute

        ' An existing key is left unchanged, so updates go through SetSetting. The appSettings
        ' section must already exist, because unlike the section overload this one does not create
        ' it.
        AppNode = _Doc.SelectSingleNode("configuration/appSettings/add[@key='" & StrKey & "']")
        If AppNode Is Nothing Then
            'Leggo il nodo di appSettings
            AppNode = _Doc.SelectSingleNode("configuration/appSettings")
            'Creo il nodo della proprietà
            NodeNew = _Doc.CreateNode(XmlNodeType.Element, "add", "")
            'Creo e inserisco gli attributi
            'key
            AttributeKey = _Doc.CreateAttribute("key")
            AttributeKey.Value = StrKey
            'value
            AttributeValue = _Doc.CreateAttribute("value")
            AttributeValue.Value = StrValue
            'Scrivo gli attributi nel nuovo nodo
            NodeNew.Attributes.Append(AttributeKey)
            NodeNew.Attributes.Append(AttributeValue)
            'Aggiungio il nodo
            AppNode.AppendChild(NodeNew)
            _Doc.Save(_StrFile)
        End If
    End Sub

    'Ritorna il valore se è valido oppure un valore di default
    Private Function ReadWithDefault(ByVal StrValue As String, ByVal StrDefault As String) As String
        ' Only Nothing falls back to the default, and an empty value is returned as is. IIf
        ' evaluates both arguments and returns Object.
        Return IIf(StrValue Is Nothing, StrDefault, StrValue)
    End Function

    'Legge il valore di un'impostazione dalla sezione specificata
    Public Function GetNodeDefault(ByVal StrNode As String, ByVal StrKey As String, ByVal StrDefault As String) As String
        Dim PropertyNode As XmlNode

        ' StrNode is a path below configuration, e.g. "appSettings". Reads never create it.
        PropertyNode = _Doc.SelectSingleNode("configuration/" & StrNode & "/add[@key='" & StrKey & "']")
        If PropertyNode Is Nothing Then
            Return StrDefault
        Else
            Return ReadWithDefault(PropertyNode.Attributes("value").Value, StrDefault)
        End If
    End Function

    'Crea o modifica il valore dell'impostazione nella sezione specificata
    Public Sub SetNodeValue(ByVal StrNode As String, ByVal StrKey As String, ByVal StrValue As String)
        Dim PropertyNode As XmlNode

        ' Unlike SetSetting, errors here propagate without wrapping.
        PropertyNode = _Doc.SelectSingleNode("configuration/" & StrNode & "/add[@key='" & StrKey & "']")
        If PropertyNode Is Nothing Then
            CreateSetting(StrNode, StrKey, StrValue)
        Else
            PropertyNode.Attributes("value").Value = StrValue
            _Doc.Save(_StrFile)
        End If
    End Sub

    'Crea l'impostazione nella sezione specificata
    Private Sub CreateSetting(ByVal StrNode As String, ByVal StrKey As String, ByVal StrValue As String)
        Dim AppNode As XmlNode
        Dim NodeNew As XmlNode
        Dim AttributeKey, AttributeValue As XmlAttribute

        AppNode = _Doc.SelectSingleNode("configuration/" & StrNode & "/add[@key='" & StrKey & "']")
        If AppNode Is Nothing Then
            'Leggo il nodo della sezione, creandolo se manca
            AppNode = _Doc.SelectSingleNode("configuration/" & StrNode)
            ' A missing section is created and saved first, so the file may be written twice for
            ' one new key.
            If AppNode Is Nothing Then
                CreateConfigurationNode(StrNode)
                AppNode = _Doc.SelectSingleNode("configuration/" & StrNode)
            End If

            'Creo il nodo della proprietà
            NodeNew = _Doc.CreateNode(XmlNodeType.Element, "add", "")
            'Creo e inserisco gli attributi
            'key
            AttributeKey = _Doc.CreateAttribute("key")
            AttributeKey.Value = StrKey
            'value
            AttributeValue = _Doc.CreateAttribute("value")
            AttributeValue.Value = StrValue
            'Scrivo gli attributi nel nuovo nodo
            NodeNew.Attributes.Append(AttributeKey)
            NodeNew.Attributes.Append(AttributeValue)
            'Aggiungio il nodo
            AppNode.AppendChild(NodeNew)
            _Doc.Save(_StrFile)
        End If
    End Sub

    Public Sub CreateConfigurationNode(ByVal StrNode As String)
        Dim AppNode As XmlNode

        ' StrNode becomes an element name, so it must be a single valid name with no "/". The root
        ' element must be configuration. An existing section is left untouched.
        AppNode = _Doc.SelectSingleNode("configuration/" & StrNode)
        If AppNode Is Nothing Then
            'Creo il nodo
            AppNode = _Doc.SelectSingleNode("configuration")
            Dim NodeNew As XmlNode = _Doc.CreateNode(XmlNodeType.Element, StrNode, "")
            ' The new section goes after the existing children of configuration.
            AppNode.AppendChild(NodeNew)
            _Doc.Save(_StrFile)
        End If
    End Sub
End Class
End Namespace
