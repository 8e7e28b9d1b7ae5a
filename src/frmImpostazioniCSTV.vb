''' <summary>
''' Dialog for editing five connection settings (server, instance, database, user name, password)
''' that hands them back to the caller through read-only properties. The caller seeds the backing
''' fields and text boxes through the constructor, shows the form, then reads the properties after
''' it closes. The fields take the text-box contents only when OK is pressed, and Cancel closes
''' without copying. So after Cancel the properties still return the constructor values.
''' </summary>
Public Class frmImpostazioniCSTV

    Private mServer As String
    Private mIstanza As String
    Private mDatabase As String
    Private mUsername As String
    Private mPassword As String

    Public Sub New()
        InitializeComponent()
        mServer = ""
        mIstanza = ""
        mDatabase = ""
        mUsername = ""
        mPassword = ""
    End Sub

    ''' <summary>
    ''' Every argument is stored in its field, but a text box is filled only when its argument is
    ''' non-empty, so an empty argument leaves that box with its existing text.
    ''' </summary>
    Public Sub New(ByVal strServer As String, ByVal strIstanza As String, ByVal strDatabase As String, ByVal strUserName As String, ByVal strPassword As String)
        InitializeComponent()
        mServer = strServer
        mIstanza = strIstanza
        mDatabase = strDatabase
        mUsername = strUserName
        mPassword = strPassword

        If strServer <> "" Then
            txtServer.Text = strServer
        End If
        If strIstanza <> "" Then
            txtIstanza.Text = strIstanza
        End If
        If strDatabase <> "" Then
            txtDatabase.Text = strDatabase
        End If
        If strUserName <> "" Then
            txtUsername.Text = strUserName
        End If
        If strPassword <> "" Then
            txtPassword.Text = strPassword
        End If
    End Sub

    Public ReadOnly Property Server() As String
        Get
            Return mServer
        End Get
    End Property

    Public ReadOnly Property Istanza() As String
        Get
            Return mIstanza
        End Get
    End Property

    Public ReadOnly Property Database() As String
        Get
            Return mDatabase
        End Get
    End Property

    Public ReadOnly Property UserName() As String
        Get
            Return mUsername
        End Get
    End Property

    Public ReadOnly Property Password() As String
        Get
            Return mPassword
        End Get
    End Property

    ''' <summary>
    ''' Copies all five text boxes into the fields before closing, so the properties reflect the
    ''' user's edits.
    ''' </summary>
    Private Sub ImpostaConnessioni()
        mServer = txtServer.Text
        mIstanza = txtIstanza.Text
        mDatabase = txtDatabase.Text
        mUsername = txtUsername.Text
        mPassword = txtPassword.Text
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ImpostaConnessioni()
    End Sub

    Private Sub frmImpostazioniCSTV_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        Me.CenterToParent()
    End Sub


    ''' <summary>
    ''' Closes without copying the text boxes, so any edits are discarded.
    ''' </summary>
    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.Close()
    End Sub
End Class
