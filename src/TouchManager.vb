' Keeps one reusable database command per operation for three tables (TouchCategoria, TouchStile,
' TouchPulsante): a delete-all and a parameterized insert for each. The constructor builds every
' command and its parameter list once through MyCastDB, so the public methods only bind a
' connection, fill in values and execute. Each public method opens its own connection from
' SQLDatabase.getDefaultOpenConnection inside a Using block, so the connection is disposed when
' the method returns or throws. The command fields are shared by all calls on an instance and keep
' the Connection and parameter values of the last call, and the inserts fill DataIns and UserIns
' themselves.
Imports DorvoRio.fendalia.common
Imports System.Data.Common

Public Class TouchManager

#Region "Costruttore"
    ''' <summary>
    ''' Il costruttore di default inizializza alcune variabili utilizzate
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' All commands must exist before any public method runs, because every method uses a
        ' command field without a null check.
        init()
    End Sub

    ''' <summary>
    ''' Builds the six commands without opening a connection, since commands get one only when a
    ''' public method assigns it.
    ''' </summary>
    Private Sub init()
        ' The three delete statements have no WHERE clause and no parameters, so each one removes
        ' every row of its table.
        comEliminaTutteLeCategorie = MyCastDB.NuovoCommand("DELETE FROM TouchCategoria")
        comEliminaTuttiGliStili = MyCastDB.NuovoCommand("DELETE FROM TouchStile")
        comEliminaTuttiIPulsanti = MyCastDB.NuovoCommand("DELETE FROM TouchPulsante")

        ' The SQL placeholders and the names passed to NuovoParametro must match exactly, because
        ' AddTouchCategoria later looks each parameter up by that name. DataIns and UserIns are
        ' not method arguments and are filled in at insert time.
        comInserisciTouchCategoria = MyCastDB.NuovoCommand("INSERT INTO [dbo].[TouchCategoria]([IDCategoria],[Descrizione],[Sequenza],[IDStile],[Note],[DataIns],[UserIns])  VALUES (@IDCategoria, @Descrizione, @Sequenza, @IDStile, @Note, @DataIns, @UserIns)")
        comInserisciTouchCategoria.Parameters.Add(MyCastDB.NuovoParametro("@IDCategoria", MyCastDB.tipiDati.Intero, 50))
        comInserisciTouchCategoria.Parameters.Add(MyCastDB.NuovoParametro("@Descrizione", MyCastDB.tipiDati.Testo, 50))
        comInserisciTouchCategoria.Parameters.Add(MyCastDB.NuovoParametro("@Sequenza", MyCastDB.tipiDati.Intero, 50))
        comInserisciTouchCategoria.Parameters.Add(MyCastDB.NuovoParametro("@IDStile", MyCastDB.tipiDati.Intero, 50))
        comInserisciTouchCategoria.Parameters.Add(MyCastDB.NuovoParametro("@Note", MyCastDB.tipiDati.Testo, 50))

        ' DataIns is registered as a date and UserIns as text, and all three insert commands
        ' follow the same pattern.
        comInserisciTouchCategoria.Parameters.Add(MyCastDB.NuovoParametro("@DataIns", MyCastDB.tipiDati.Data, 50))
        comInserisciTouchCategoria.Parameters.Add(MyCastDB.NuovoParametro("@UserIns", MyCastDB.tipiDati.Testo, 50))

        ' Bold, Italico and Visibile, along with Colore and Sfondo, are all registered as
        ' integers, so callers pass numbers rather than Boolean or Color values.
        comInserisciTouchStile = MyCastDB.NuovoCommand("INSERT INTO [dbo].[TouchStile]([IDStile],[Descrizione],[Bold],[Italico],[Colore],[Sfondo],[Visibile],[Immagine],[Note],[DataIns],[UserIns])  VALUES (@IDStile, @Descrizione, @Bold, @Italico, @Colore, @Sfondo, @Visibile, @Immagine, @Note, @DataIns, @UserIns)")
        comInserisciTouchStile.Parameters.Add(MyCastDB.NuovoParametro("@IDStile", MyCastDB.tipiDati.Intero, 50))
        comInserisciTouchStile.Parameters.Add(MyCastDB.NuovoParametro("@Descrizione", MyCastDB.tipiDati.Testo, 50))
        comInserisciTouchStile.Parameters.Add(MyCastDB.NuovoParametro("@Bold", MyCastDB.tipiDati.Intero, 50))
        comInserisciTouchStile.Parameters.Add(MyCastDB.NuovoParametro("@Italico", MyCastDB.tipiDati.Intero, 50))
        comInserisciTouchStile.Parameters.Add(MyCastDB.NuovoParametro("@Colore", MyCastDB.tipiDati.Intero, 50))
        comInserisciTouchStile.Parameters.Add(MyCastDB.NuovoParametro("@Sfondo", MyCastDB.tipiDati.Intero, 50))
        comInserisciTouchStile.Parameters.Add(MyCastDB.NuovoParametro("@Visibile", MyCastDB.tipiDati.Intero, 50))
        comInserisciTouchStile.Parameters.Add(MyCastDB.NuovoParametro("@Immagine", MyCastDB.tipiDati.Testo, 50))
        comInserisciTouchStile.Parameters.Add(MyCastDB.NuovoParametro("@Note", MyCastDB.tipiDati.Testo, 50))

        comInserisciTouchStile.Parameters.Add(MyCastDB.NuovoParametro("@DataIns", MyCastDB.tipiDati.Data, 50))
        comInserisciTouchStile.Parameters.Add(MyCastDB.NuovoParametro("@UserIns", MyCastDB.tipiDati.Testo, 50))


        ' IDCategoria and IDStile are written as given, and nothing here checks that matching
        ' category or style rows exist.
        comInserisciTouchPulsante = MyCastDB.NuovoCommand("INSERT INTO [dbo].[TouchPulsante]([IDPulsante],[IDCategoria],[Sequenza],[IDArticolo],[Descrizione],[Altezza],[Larghezza],[IDStile],[Note],[Coefficente],[Prezzo],[DataIns],[UserIns])  VALUES (@IDPulsante, @IDCategoria, @Sequenza, @IDArticolo, @Descrizione, @Altezza, @Larghezza, @IDStile, @Note, @Coefficente, @Prezzo, @DataIns, @UserIns)")
        comInserisciTouchPulsante.Parameters.Add(MyCastDB.NuovoParametro("@IDPulsante", MyCastDB.tipiDati.Intero, 50))
        comInserisciTouchPulsante.Parameters.Add(MyCastDB.NuovoParametro("@IDCategoria", MyCastDB.tipiDati.Intero, 50))
        comInserisciTouchPulsante.Parameters.Add(MyCastDB.NuovoParametro("@Sequenza", MyCastDB.tipiDati.Intero, 50))
        ' IDArticolo is registered as text, unlike the other identifiers, which matches the String
        ' argument of AddTouchPulsante.
        comInserisciTouchPulsante.Parameters.Add(MyCastDB.NuovoParametro("@IDArticolo", MyCastDB.tipiDati.Testo, 50))
        comInserisciTouchPulsante.Parameters.Add(MyCastDB.NuovoParametro("@Descrizione", MyCastDB.tipiDati.Testo, 50))
        comInserisciTouchPulsante.Parameters.Add(MyCastDB.NuovoParametro("@Altezza", MyCastDB.tipiDati.Intero, 50))
        comInserisciTouchPulsante.Parameters.Add(MyCastDB.NuovoParametro("@Larghezza", MyCastDB.tipiDati.Intero, 50))
        comInserisciTouchPulsante.Parameters.Add(MyCastDB.NuovoParametro("@IDStile", MyCastDB.tipiDati.Intero, 50))
        comInserisciTouchPulsante.Parameters.Add(MyCastDB.NuovoParametro("@Note", MyCastDB.tipiDati.Testo, 50))
        ' Coefficente and Prezzo are the only decimal parameters in the class.
        comInserisciTouchPulsante.Parameters.Add(MyCastDB.NuovoParametro("@Coefficente", MyCastDB.tipiDati.Decimale, 50))
        comInserisciTouchPulsante.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo", MyCastDB.tipiDati.Decimale, 50))
        comInserisciTouchPulsante.Parameters.Add(MyCastDB.NuovoParametro("@DataIns", MyCastDB.tipiDati.Data, 50))
        comInserisciTouchPulsante.Parameters.Add(MyCastDB.NuovoParametro("@UserIns", MyCastDB.tipiDati.Testo, 50))
    End Sub
#End Region

    ''' <summary>
    ''' Elimina tutti i dati Touch
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub EliminaTuttiIDatiTouch()
        ' All three deletes run on this one connection, which is disposed at End Using.
        Using connessione As DbConnection = SQLDatabase.getDefaultOpenConnection

            ' The deletes run in order (categories, then styles, then buttons), each as a separate
            ' statement with no transaction around them. If a later ExecuteNonQuery throws, the
            ' rows already deleted stay deleted.
            comEliminaTutteLeCategorie.Connection = connessione
            comEliminaTutteLeCategorie.ExecuteNonQuery()

            comEliminaTuttiGliStili.Connection = connessione
            comEliminaTuttiGliStili.ExecuteNonQuery()

            comEliminaTuttiIPulsanti.Connection = connessione
            comEliminaTuttiIPulsanti.ExecuteNonQuery()

        End Using
    End Sub

    ''' <summary>
    ''' Elimina tutte le Categoria
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub EliminaTuttiTouchCategoria()
        ' Does the same as the first step of EliminaTuttiIDatiTouch, but on its own connection,
        ' and leaves styles and buttons untouched.
        Using connessione As DbConnection = SQLDatabase.getDefaultOpenConnection

            comEliminaTutteLeCategorie.Connection = connessione
            comEliminaTutteLeCategorie.ExecuteNonQuery()

        End Using
    End Sub


    ''' <summary>
    ''' Elimina tutti gli Stili
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub EliminaTuttiTouchStile()
        ' Runs only the style delete, so categories and buttons keep their IDStile values.
        Using connessione As DbConnection = SQLDatabase.getDefaultOpenConnection


            comEliminaTuttiGliStili.Connection = connessione
            comEliminaTuttiGliStili.ExecuteNonQuery()

        End Using
    End Sub


    ''' <summary>
    ''' Elimina tutti i Pulsanti
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub EliminaTuttiTouchPulsante()
        ' Runs only the button delete, so categories and styles remain.
        Using connessione As DbConnection = SQLDatabase.getDefaultOpenConnection


            comEliminaTuttiIPulsanti.Connection = connessione
            comEliminaTuttiIPulsanti.ExecuteNonQuery()

        End Using
    End Sub

    ''' <summary>
    ''' Each public method reassigns Connection before executing, so the connection left on a field
    ''' after a call has already been disposed.
    ''' </summary>
    Private comEliminaTutteLeCategorie As DbCommand
    Private comEliminaTuttiGliStili As DbCommand
    Private comEliminaTuttiIPulsanti As DbCommand


#Region "Inserimento Categoria Stili e Pulsanti"
    ''' <summary>
    ''' These commands are created in init and reused for every insert, so parameter values persist
    ''' between calls until they are overwritten.
    ''' </summary>
    Private comInserisciTouchCategoria As DbCommand
    Private comInserisciTouchStile As DbCommand
    Private comInserisciTouchPulsante As DbCommand

    ''' <summary>
    ''' The caller supplies the ID rather than having it generated, so a duplicate IDCategoria is
    ''' sent to the database as is.
    ''' </summary>
    Public Sub AddTouchCategoria(ByVal IDCategoria As Integer, ByVal Descrizione As String, ByVal Sequenza As Integer, ByVal IDStile As Integer, ByVal Note As String)
        Using connessione As DbConnection = SQLDatabase.getDefaultOpenConnection


            ' The command must be bound to the newly opened connection before ExecuteNonQuery, or
            ' it would still point at the previous call's disposed connection.
            comInserisciTouchCategoria.Connection = connessione
            comInserisciTouchCategoria.Parameters("@IDCategoria").Value = IDCategoria
            comInserisciTouchCategoria.Parameters("@Descrizione").Value = Descrizione
            comInserisciTouchCategoria.Parameters("@Sequenza").Value = Sequenza
            comInserisciTouchCategoria.Parameters("@IDStile").Value = IDStile
            ' Note is assigned as it is, and a Nothing string is not converted to DBNull here.
            comInserisciTouchCategoria.Parameters("@Note").Value = Note
            ' DateTime.Now gives the local machine time at the moment of the insert, so rows
            ' inserted in one batch get slightly different timestamps.
            comInserisciTouchCategoria.Parameters("@DataIns").Value = DateTime.Now
            ' UserIns is read from CurrentUser.GetInstance().Nome on every call, so it records
            ' whoever is current at insert time.
            comInserisciTouchCategoria.Parameters("@UserIns").Value = CurrentUser.GetInstance().Nome
            comInserisciTouchCategoria.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Each argument maps to the parameter of the same name, and the method adds the two audit
    ''' fields.
    ''' </summary>
    Public Sub AddTouchStile(ByVal IDStile As Integer, ByVal Descrizione As String, ByVal Bold As Integer, ByVal Italico As Integer, ByVal Colore As Integer, ByVal Sfondo As Integer, ByVal Visibile As Integer, ByVal Immagine As String, ByVal Note As String)
        Using connessione As DbConnection = SQLDatabase.getDefaultOpenConnection


            comInserisciTouchStile.Connection = connessione
            comInserisciTouchStile.Parameters("@IDStile").Value = IDStile
            comInserisciTouchStile.Parameters("@Descrizione").Value = Descrizione
            ' Bold, Italico and Visibile arrive as Integer, so the caller chooses the numeric
            ' value that is stored.
            comInserisciTouchStile.Parameters("@Bold").Value = Bold
            comInserisciTouchStile.Parameters("@Italico").Value = Italico
            comInserisciTouchStile.Parameters("@Colore").Value = Colore
            comInserisciTouchStile.Parameters("@Sfondo").Value = Sfondo
            comInserisciTouchStile.Parameters("@Visibile").Value = Visibile
            comInserisciTouchStile.Parameters("@Immagine").Value = Immagine
            comInserisciTouchStile.Parameters("@Note").Value = Note
            comInserisciTouchStile.Parameters("@DataIns").Value = DateTime.Now
            comInserisciTouchStile.Parameters("@UserIns").Value = CurrentUser.GetInstance().Nome
            comInserisciTouchStile.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Inserts one button row. Sequenza, Altezza and Larghezza are stored exactly as given.
    ''' </summary>
    Public Sub AddTouchPulsante(ByVal IDPulsante As Integer, ByVal IDCategoria As Integer, ByVal Sequenza As Integer, ByVal IDArticolo As String, ByVal Descrizione As String, ByVal Altezza As Integer, ByVal Larghezza As Integer, ByVal IDStile As Integer, ByVal Note As String, ByVal Coefficente As Decimal, ByVal Prezzo As Decimal)
        Using connessione As DbConnection = SQLDatabase.getDefaultOpenConnection


            comInserisciTouchPulsante.Connection = connessione

            ' Each value overwrites what the previous call left in the shared parameter, so every
            ' parameter, including the audit ones, has to be set on every call.
            comInserisciTouchPulsante.Parameters("@IDPulsante").Value = IDPulsante
            comInserisciTouchPulsante.Parameters("@IDCategoria").Value = IDCategoria
            comInserisciTouchPulsante.Parameters("@Sequenza").Value = Sequenza
            comInserisciTouchPulsante.Parameters("@IDArticolo").Value = IDArticolo
            comInserisciTouchPulsante.Parameters("@Descrizione").Value = Descrizione
            comInserisciTouchPulsante.Parameters("@Altezza").Value = Altezza
            comInserisciTouchPulsante.Parameters("@Larghezza").Value = Larghezza
            comInserisciTouchPulsante.Parameters("@IDStile").Value = IDStile
            comInserisciTouchPulsante.Parameters("@Note").Value = Note
            ' No rounding or range check is done here. For example, Prezzo 2.50 with Coefficente 1
            ' is stored unchanged.
            comInserisciTouchPulsante.Parameters("@Coefficente").Value = Coefficente
            comInserisciTouchPulsante.Parameters("@Prezzo").Value = Prezzo

            comInserisciTouchPulsante.Parameters("@DataIns").Value = DateTime.Now
            comInserisciTouchPulsante.Parameters("@UserIns").Value = CurrentUser.GetInstance().Nome
            ' The affected-row count is discarded, so a failed insert shows up only as an
            ' exception, and the Using block still disposes the connection.
            comInserisciTouchPulsante.ExecuteNonQuery()
        End Using
    End Sub

#End Region

End Class
