' Moves data files between an FTP server, a local WorkingDir folder and an Archive folder under
' the application's startup directory, and loads the imported XML files into DataTables. Incoming
' archives are unpacked by estraiZIPfile into temporary folders whose names start with tmpName.
' The recognised files are copied into the per-type WorkingDir subfolders that
' controllaCartelleBase makes sure exist, and cancellaDirectoryTMP removes every such temporary
' folder afterwards. The shop exchange runs in this order: putFTPFiles zips a file list with
' creaZipFile and uploads it, getFTPFiles downloads and unpacks into WorkingDir\IN_Negozi\ plus
' the Negozio.IDNegozio folder, caricaDataTable reads each XML file from there, and
' cancellaFilesImportazione and delFTPFiles clean up both sides. The catalog methods copy or move
' processed files into Archive subfolders named by year or stamped with the time, and progress is
' reported through the OperazioneInCorso and OperazioneCompletata events.
Imports System.Data.SqlClient
Imports System.IO
Imports DorvoRio.fendalia.common
Imports DorvoRio.fendalia.common.SQLDatabase

Namespace Manager

    ''' <summary>
    ''' Paths are fixed by the constructor. Between calls, the only state that changes is the ftp
    ''' field, which each FTP method replaces with a new client, plus the folders on disk.
    ''' </summary>
    Public Class FilesManager

        'utilizzato per segnalare il completamento del trasferimento di un file
        Public Event OperazioneInCorso(ByVal Avanzamento As Integer, ByVal Totale As Integer)
        ''' <summary>
        ''' Raised at the end of getFile, getFiles and getFTPFiles, and at the end of every
        ''' cancellaDirectoryTMP call. Because getFile and getFiles call cancellaDirectoryTMP in
        ''' their Finally blocks, a listener sees it twice after one successful call of those two,
        ''' and once when they fail.
        ''' </summary>
        Public Event OperazioneCompletata()

        'utilizzato per passare i messaggi sullo stato di esecuzione dopo il trasferimento
        Dim AggiornaProgressBarEvent As EventArgs = New EventArgs

        'nomi delle cartelle
        Const NegoziNameFolder As String = "Negozi"
        ''' <summary>
        ''' Each of these names is a WorkingDir subfolder created by controllaCartelleBase. Negozi,
        ''' Tabelle, Ordini and PackingList are also Archive subfolders used by the catalog methods.
        ''' </summary>
        Const TabelleNameFolder As String = "Tabelle"
        Const OrdiniNameFolder As String = "Ordini"
        Const PackingListNameFolder As String = "PackingList"
        ''' <summary>
        ''' Besides the WorkingDir subfolder, IN_Negozi is reused as a scratch folder directly under
        ''' the system temp path by putFTPFiles, getFTPFiles and possoEseguireEsportazioneRidotta,
        ''' and each of them wipes it before use.
        ''' </summary>
        Const IN_NegoziNameFolder As String = "IN_Negozi"

        'puntatore istanza del FTP client
        Private ftp As fendalia.common.FTPclient

        'path file sorgente e di destinazione
        Private mFilesDstPath As String     'path file di destinazione
        ''' <summary>
        ''' The folder scanned by getFiles. Every file found there is deleted after it has been
        ''' handled, whether or not its name was recognised.
        ''' </summary>
        Private mFilesSrcPath As String     'path file di sorgente
        ''' <summary>
        ''' The host given to every FTPclient this class builds, except in the putFTPFiles overload
        ''' that receives its own site.
        ''' </summary>
        Private mFilesFtpPath As String     'path sito FTP
        ''' <summary>
        ''' The system temp path, which ends with a directory separator. tmpName and a Guid are
        ''' appended directly to it to form a unique extraction folder.
        ''' </summary>
        Private mFilesTmpPath As String     'path cartella temporanea
        ''' <summary>
        ''' Ends with a backslash, like mFilesDstPath, so folder names such as TabelleNameFolder are
        ''' appended without adding a separator.
        ''' </summary>
        Private mFilesArchivePath As String     'path cartella archivio

        'nome root file temporaneo
        Const tmpName As String = "SPCX56G01"

        ''' <summary>
        ''' Only stores paths and creates nothing. WorkingDir and its subfolders appear on the first
        ''' getFile, getFiles or getFTPFiles call through controllaCartelleBase, and Archive
        ''' subfolders appear when a catalog method first needs them.
        ''' </summary>
        Public Sub New(ByVal FilesSrcPath As String, ByVal FTPPath As String)
            Try
                ' The trailing backslash is relied on throughout the class, for instance in
                ' mFilesDstPath & "IN_Negozi\", where no separator is added.
                mFilesDstPath = Application.StartupPath & "\WorkingDir\"
                mFilesArchivePath = Application.StartupPath & "\Archive\"
                mFilesSrcPath = FilesSrcPath
                mFilesFtpPath = FTPPath
                mFilesTmpPath = System.IO.Path.GetTempPath
            Catch ex As Exception
                ' Any failure is rethrown wrapped in a plain Exception with the original as
                ' InnerException, the same pattern most methods here follow. Callers therefore
                ' have to inspect InnerException for the real error type.
                Throw New Exception("Errore nel costruttore di FilesManager!", ex)
            End Try
        End Sub

        'effettua il controllo sulla struttura base delle cartelle
        Private Sub controllaCartelleBase()
            ' Each of the five WorkingDir subfolders is created only when missing. CreateDirectory
            ' also creates WorkingDir itself when it is absent, so this is the only setup that
            ' getFile, getFiles and getFTPFiles need before copying into those folders.
            Try

                If Not Directory.Exists(mFilesDstPath & NegoziNameFolder) Then
                    Directory.CreateDirectory(mFilesDstPath & "\" & NegoziNameFolder)
                    System.Threading.Thread.Sleep(50)
                End If
                If Not Directory.Exists(mFilesDstPath & OrdiniNameFolder) Then
                    Directory.CreateDirectory(mFilesDstPath & "\" & OrdiniNameFolder)
                    System.Threading.Thread.Sleep(50)
                End If
                If Not Directory.Exists(mFilesDstPath & TabelleNameFolder) Then
                    Directory.CreateDirectory(mFilesDstPath & "\" & TabelleNameFolder)
                    System.Threading.Thread.Sleep(50)
                End If
                If Not Directory.Exists(mFilesDstPath & PackingListNameFolder) Then
                    Directory.CreateDirectory(mFilesDstPath & "\" & PackingListNameFolder)
                    System.Threading.Thread.Sleep(50)
                End If
                If Not Directory.Exists(mFilesDstPath & IN_NegoziNameFolder) Then
                    Directory.CreateDirectory(mFilesDstPath & "\" & IN_NegoziNameFolder)
                    System.Threading.Thread.Sleep(50)
                End If
            Catch ex As Exception
                ' Unlike the catalog methods, a failure here propagates. getFile, getFiles and
                ' getFTPFiles then wrap it again in their own exception.
                Throw New Exception("Eccezione nella creazione della struttura base delle cartelle", ex)
            End Try
        End Sub

        '**********************************************************************************
        'funzione: catalogaPL()
        'parametri: NomeFilePL come String
        'ritorno: 
        'descrizione: cataloga il file della packing list PL
        '**********************************************************************************
        Public Sub catalogaPL(ByVal NomeFilePLB As String, ByVal NomeFileLSB As String, ByVal Stagioni As String, ByVal AnnoLst As List(Of String), Optional ByVal CancellaFile As Boolean = True)
            Dim isAI As Boolean = False 'se false carica PE
            Dim isPE As Boolean = False 'se false carica PE
            Dim isCC As Boolean = False 'se true carica CC
            Dim filepath As String
            Dim filepathAI As String
            Dim filepathPE As String
            Dim filepathCC As String

            ' The destination root is Archive\PackingList. For each year, the first file and, when
            ' NomeFileLSB is not blank, the second file go under root\year\AI\, root\year\PE\ or
            ' directly under root\year\.
            filepath = mFilesArchivePath & PackingListNameFolder

            Try
                If Stagioni.Contains("A") Or Stagioni.Contains("I") Then
                    isAI = True
                End If
                If Stagioni.Contains("P") Or Stagioni.Contains("E") Then
                    isPE = True
                End If
                If Stagioni.Contains("C") Then
                    isCC = True
                End If
                For Each myAnno As String In AnnoLst
                    ' Years below 100 are expanded: "15" becomes 2015, while "2015" and any value
                    ' of 100 or more stay as given. A non-numeric entry makes CInt throw, which
                    ' ends the whole method in the Catch below before any source is deleted.
                    If CInt(myAnno) < 100 Then
                        myAnno = 2000 + CInt(myAnno)
                    End If
                    filepathAI = filepath & "\" & myAnno & "\AI\"
                    filepathPE = filepath & "\" & myAnno & "\PE\"
                    filepathCC = filepath & "\" & myAnno & "\"

                    ' Any older archived copy with the same file name is deleted first, because
                    ' File.Copy without the overwrite flag throws when the target already exists.
                    If isAI Then
                        If Not Directory.Exists(filepathAI) Then
                            Directory.CreateDirectory(filepathAI)
                        End If
                        System.Threading.Thread.Sleep(50)

                        If File.Exists(filepathAI & Path.GetFileName(NomeFilePLB)) Then
                            File.Delete(filepathAI & Path.GetFileName(NomeFilePLB))
                            System.Threading.Thread.Sleep(50)
                        End If
                        File.Copy(NomeFilePLB, filepathAI & Path.GetFileName(NomeFilePLB))
                        System.Threading.Thread.Sleep(50)

                        ' The second file is optional: an empty or whitespace-only NomeFileLSB
                        ' skips its copy here and in the PE and C blocks.
                        If (NomeFileLSB.Trim <> "") Then
                            If File.Exists(filepathAI & Path.GetFileName(NomeFileLSB)) Then
                                File.Delete(filepathAI & Path.GetFileName(NomeFileLSB))
                                System.Threading.Thread.Sleep(50)
                            End If

                            File.Copy(NomeFileLSB, filepathAI & Path.GetFileName(NomeFileLSB))
                            System.Threading.Thread.Sleep(50)
                        End If
                    End If

                    ' Repeats the AI steps into the PE subfolder, so a year receives both copies
                    ' when Stagioni names both seasons.
                    If isPE Then
                        If Not Directory.Exists(filepathPE) Then
                            Directory.CreateDirectory(filepathPE)
                        End If
                        System.Threading.Thread.Sleep(50)

                        If File.Exists(filepathPE & Path.GetFileName(NomeFilePLB)) Then
                            File.Delete(filepathPE & Path.GetFileName(NomeFilePLB))
                            System.Threading.Thread.Sleep(50)
                        End If
                        File.Copy(NomeFilePLB, filepathPE & Path.GetFileName(NomeFilePLB))
                        System.Threading.Thread.Sleep(50)

                        If (NomeFileLSB.Trim <> "") Then
                            If File.Exists(filepathPE & Path.GetFileName(NomeFileLSB)) Then
                                File.Delete(filepathPE & Path.GetFileName(NomeFileLSB))
                                System.Threading.Thread.Sleep(50)
                            End If

                            File.Copy(NomeFileLSB, filepathPE & Path.GetFileName(NomeFileLSB))
                            System.Threading.Thread.Sleep(50)
                        End If
                    End If

                    ' The C case targets the year folder itself, so its copies sit next to the AI
                    ' and PE subfolders rather than inside one of them.
                    If isCC Then
                        If Not Directory.Exists(filepathCC) Then
                            Directory.CreateDirectory(filepathCC)
                        End If
                        System.Threading.Thread.Sleep(50)

                        If File.Exists(filepathCC & Path.GetFileName(NomeFilePLB)) Then
                            File.Delete(filepathCC & Path.GetFileName(NomeFilePLB))
                            System.Threading.Thread.Sleep(50)
                        End If
                        File.Copy(NomeFilePLB, filepathCC & Path.GetFileName(NomeFilePLB))
                        System.Threading.Thread.Sleep(50)

                        If (NomeFileLSB.Trim <> "") Then
                            If File.Exists(filepathCC & Path.GetFileName(NomeFileLSB)) Then
                                File.Delete(filepathCC & Path.GetFileName(NomeFileLSB))
                                System.Threading.Thread.Sleep(50)
                            End If

                            File.Copy(NomeFileLSB, filepathCC & Path.GetFileName(NomeFileLSB))
                            System.Threading.Thread.Sleep(50)
                        End If
                    End If


                Next

                ' Sources are deleted only after every year and season has been copied. If any
                ' step throws, control jumps to the Catch and both source files stay where they
                ' are, while copies already made remain in the archive. With an empty AnnoLst or
                ' no matching season letter nothing is copied, yet the sources are still deleted
                ' when CancellaFile is True.
                If CancellaFile Then
                    File.Delete(NomeFilePLB)
                    System.Threading.Thread.Sleep(50)
                    If NomeFileLSB <> "" Then
                        File.Delete(NomeFileLSB)
                    End If
                    System.Threading.Thread.Sleep(50)
                End If
            Catch ex As Exception
                ' Failures are logged and not rethrown, so the caller receives no signal that
                ' cataloguing stopped part way.
                MyLog.SystemError("FilesManager", "Errore nella catalogazione delle PackingList: " & NomeFilePLB, ex)
            End Try
        End Sub
        '**********************************************************************************
        'funzione: catalogaOrdine()
        'parametri: NomeFile come String
        'ritorno: 
        'descrizione: cataloga il file con il nome passato come parametro
        '**********************************************************************************
        Public Sub catalogaOrdine(ByVal NomeFile As String, ByVal Stagioni As String, ByVal AnnoLst As List(Of String), Optional ByVal CancellaFile As Boolean = True)
            Dim isAI As Boolean = False 'se false carica PE
            Dim isPE As Boolean = False 'se false carica PE
            Dim filepath As String

            filepath = mFilesArchivePath & OrdiniNameFolder

            Try
                If Stagioni.Contains("A") Or Stagioni.Contains("I") Then
                    isAI = True
                End If
                If Stagioni.Contains("P") Or Stagioni.Contains("E") Then
                    isPE = True
                End If
                For Each myAnno As String In AnnoLst
                    ' Years below 100 get 2000 added, so "9" becomes "2009". A non-numeric year
                    ' throws inside CInt and is handled by the logging Catch, leaving the source
                    ' file undeleted.
                    If CInt(myAnno) < 100 Then
                        myAnno = 2000 + CInt(myAnno)
                    End If
                    Dim filepathAI As String = filepath & "\" & myAnno & "\AI\"
                    Dim filepathPE As String = filepath & "\" & myAnno & "\PE\"

                    If isAI Then
                        If Not Directory.Exists(filepathAI) Then
                            Directory.CreateDirectory(filepathAI)
                        End If
                        System.Threading.Thread.Sleep(50)

                        ' The old archived copy is removed first because File.Copy would otherwise
                        ' fail on an existing target.
                        If File.Exists(filepathAI & Path.GetFileName(NomeFile)) Then
                            File.Delete(filepathAI & Path.GetFileName(NomeFile))
                            System.Threading.Thread.Sleep(50)
                        End If
                        File.Copy(NomeFile, filepathAI & Path.GetFileName(NomeFile))
                        System.Threading.Thread.Sleep(50)
                    End If

                    If isPE Then
                        If Not Directory.Exists(filepathPE) Then
                            Directory.CreateDirectory(filepathPE)
                        End If
                        System.Threading.Thread.Sleep(50)

                        If File.Exists(filepathPE & Path.GetFileName(NomeFile)) Then
                            File.Delete(filepathPE & Path.GetFileName(NomeFile))
                            System.Threading.Thread.Sleep(50)
                        End If
                        File.Copy(NomeFile, filepathPE & Path.GetFileName(NomeFile))
                        System.Threading.Thread.Sleep(50)
                    End If
                Next

                ' Reached only when all copies succeeded. As in catalogaPL, the source is deleted
                ' even when no season letter matched and nothing was archived.
                If CancellaFile Then
                    File.Delete(NomeFile)
                    System.Threading.Thread.Sleep(50)
                End If
            Catch ex As Exception
                MyLog.SystemError("FilesManager", "Errore nella catalogazione degli ordini: " & NomeFile, ex)
            End Try
        End Sub
        '*********************************************************************************
        'funzione: catalogaTabelle()
        'parametri: NomeFileTabelle come ByVal String
        'ritorno: 
        'descrizione: procede alla catalogazione del file delle tabelle
        '*********************************************************************************
        Public Sub catalogaTabelle(ByVal nomeFileTabelle As String)
            ' The stamp joins year, month, day, hour, minute and second without zero padding, so
            ' month 3 adds "3" and month 11 adds "11". It is inserted between the base name and
            ' the extension, so tabelle.xml becomes tabelle followed by the stamp and then .xml.
            Dim MyTime As String = _
            CStr(Now.Year) & CStr(Now.Month) & CStr(Now.Day) & CStr(Now.Hour) & CStr(Now.Minute) & CStr(Now.Second)

            'controlla se cartella "Tabelle" esiste, no la crea
            If Not Directory.Exists(mFilesArchivePath & TabelleNameFolder) Then
                Directory.CreateDirectory(mFilesArchivePath & TabelleNameFolder)
            End If
            ' Unlike the other catalog methods, this one moves rather than copies, so the source
            ' disappears. File.Move throws when a file with the same stamped name already exists,
            ' for example after two calls within the same second, and nothing here catches that.
            System.Threading.Thread.Sleep(50)

            'move file
            System.IO.File.Move(nomeFileTabelle, mFilesArchivePath & "Tabelle\" & Path.GetFileNameWithoutExtension(nomeFileTabelle) & MyTime & Path.GetExtension(nomeFileTabelle))
            System.Threading.Thread.Sleep(50)
        End Sub
        '*********************************************************************************
        'funzione: catalogaNegozi()
        'parametri: NomeFileNegozi come ByVal String
        'ritorno: 
        'descrizione: procede alla catalogazione del file dei negozi
        '*********************************************************************************
        Public Sub catalogaNegozi(ByVal nomeFileNegozi As String)
            ' Works like catalogaTabelle but targets the Negozi archive folder. The unpadded stamp
            ' and the uncaught File.Move behave the same way.
            Dim MyTime As String = _
            CStr(Now.Year) & CStr(Now.Month) & CStr(Now.Day) & CStr(Now.Hour) & CStr(Now.Minute) & CStr(Now.Second)

            'controlla se cartella "Negozi" esiste, no la crea
            If Not Directory.Exists(mFilesArchivePath & NegoziNameFolder) Then
                Directory.CreateDirectory(mFilesArchivePath & NegoziNameFolder)
            End If
            System.Threading.Thread.Sleep(50)

            'move file
            System.IO.File.Move(nomeFileNegozi, mFilesArchivePath & "Negozi\" & Path.GetFileNameWithoutExtension(nomeFileNegozi) & MyTime & Path.GetExtension(nomeFileNegozi))
            System.Threading.Thread.Sleep(50)
        End Sub

        ''' <summary>
        ''' The requested file kind. In this class, only Negozio, Ordine, PackingList and Tabella
        ''' are mapped to a WorkingDir subfolder and recognised by valutaSeSpostareIlFile and
        ''' spostaFile.
        ''' </summary>
        Public Enum TipoFile
            Ordine          'file tipo ORDINE di Minuto
            Tabella         'file tipo TABELLE di Minuto
            Negozio         'file tipo NEGOZI di Minuto 
            PackingList     'file tipo PackingLIst di Minuto
            Inventario      'file tipo Inventario di Minuto
            ElencoArticoli  'file tipo ElencoArticoli di Minuto
        End Enum

        '*********************************************************************************
        'funzione: getFile()
        'parametri: MyFile come String
        '           Tipo come intero che indica quale file è stato fornito all'ingresso
        'ritorno: List of String
        'descrizione: effettua il controllo del contesto di esecuzione e se necessario estrae
        '             il file zip e restituisce l'elenco dei file contenuti
        '   cancella la directory temporanea creata
        '
        '*********************************************************************************
        Public Function getFile(ByVal MyFile As String, ByVal Tipo As TipoFile) As List(Of String)
            ' Processes one file. If it is a .zip, it and any archives nested in it are unpacked
            ' into a new temp folder and the matching top-level files are copied out; otherwise
            ' the file itself is checked and copied. The returned list holds the WorkingDir paths
            ' of the copies, and the input file is never deleted here. Plain System.IO calls do
            ' not enlist in the ambient transaction, so copies already made stay in place when an
            ' exception skips scope.Complete.
            Using scope As New Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, objTO)
                Dim ListFile() As IO.FileInfo
                Dim ListTempFile As New List(Of String)
                Dim workingDir As String = ""
                ' tempDir starts as the bare temp path and is replaced by the per-call extraction
                ' folder only in the zip branch.
                Dim tempDir As String = mFilesTmpPath
                Dim FolderName As String = ""
                Try

                    Dim FileInput As New System.IO.FileInfo(MyFile)
                    Dim DirectoryInput As System.IO.DirectoryInfo
                    Dim DirectoryTmp As System.IO.DirectoryInfo
                    Dim FileTMP As System.IO.FileInfo

                    Dim stringTime As String = ""

                    'effettua il controllo sulla struttura base delle cartelle
                    controllaCartelleBase()

                    'procede al trasferimento effettivo del file
                    Select Case Tipo
                        ' Types without a case here leave FolderName empty. valutaSeSpostareIlFile
                        ' also returns False for them, so no copy is attempted and the result is
                        ' an empty list.
                        Case TipoFile.Negozio : FolderName = NegoziNameFolder
                        Case TipoFile.Ordine : FolderName = OrdiniNameFolder
                        Case TipoFile.PackingList : FolderName = PackingListNameFolder
                        Case TipoFile.Tabella : FolderName = TabelleNameFolder
                    End Select

                    'determina il tipo di files zip
                    If Path.GetExtension(FileInput.Name).ToLower = ".zip" Then
                        'deve effettuare lo spacchettamento del file
                        workingDir = mFilesTmpPath & tmpName & Guid.NewGuid.ToString
                        ' The Guid suffix makes each call's folder unique. The tmpName prefix is
                        ' what lets cancellaDirectoryTMP find and delete the folder in the Finally
                        ' block.
                        tempDir = workingDir
                        'controlla se può ricrearlo
                        If Directory.Exists(workingDir) Then
                            Directory.Delete(workingDir, True)
                        End If
                        Directory.CreateDirectory(workingDir)
                        System.Threading.Thread.Sleep(50)

                        ' Extraction goes into the same folder that is scanned next, so archives
                        ' contained in the package land beside the other extracted files.
                        estraiZIPfile(FileInput.FullName, tempDir)

                        DirectoryTmp = New System.IO.DirectoryInfo(workingDir)

                        'estrae i file dal file originale fino a che non sono ancora presenti file di tipo .ZIP
                        Do While DirectoryTmp.GetFiles("*.zip").Length > 0

                            '#################################################
                            ListFile = DirectoryTmp.GetFiles("*.zip")
                            ' Loops until no .zip remains, expanding each nested archive into the
                            ' same flat folder and then deleting it. A package holding a.zip,
                            ' which itself holds b.zip, therefore needs two passes of the outer
                            ' loop. Entries with the same name from different archives overwrite
                            ' each other, because estraiZIPfile deletes an existing target before
                            ' writing.
                            For Each FileTMP In ListFile

                                estraiZIPfile(FileTMP.FullName, tempDir)

                                ' The path is rebuilt from the name and extension. It equals
                                ' FileTMP.FullName because GetFiles returned only archives lying
                                ' directly in tempDir.
                                File.Delete(tempDir & "\" & Path.GetFileNameWithoutExtension(FileTMP.Name) & Path.GetExtension(FileTMP.Name))
                                System.Threading.Thread.Sleep(50)
                            Next
                            '#################################################

                        Loop

                        ' Only top-level files are considered. Files extracted into subfolders of
                        ' the temp folder are neither checked nor copied.
                        ListFile = DirectoryTmp.GetFiles("*.*")
                        For Each FileTMP In ListFile

                            ' valutaSeSpostareIlFile accepts a name only if it matches the
                            ' requested Tipo. For Ordine only a base name of exactly ordini
                            ' passes, so ordini000001.xml is skipped here although spostaFile
                            ' would accept it.
                            If valutaSeSpostareIlFile(FileTMP.Name, Tipo) Then

                                ' Packing lists keep their name, so a later one with the same name
                                ' replaces the earlier copy. Every other type gets a 14-digit
                                ' stamp in yyyyMMddHHmmss form before the extension, with each
                                ' part after the year padded to two digits by the "0#" format, so
                                ' month 3 becomes "03".
                                If Tipo = TipoFile.PackingList Then
                                    'nel caso delle packinglist non devo cambiare il nome
                                    stringTime = ""
                                Else
                                    'costruisce il tempo da associare ai files da spostare per archivarli separatamente
                                    Dim MyTime() As String = {Now.Year, Format(Now.Month, "0#"), Format(Now.Day, "0#"), Format(Now.Hour, "0#"), Format(Now.Minute, "0#"), Format(Now.Second, "0#")}
                                    stringTime = String.Concat(MyTime)
                                End If

                                'verifica se il file esiste già, se si lo cancella
                                If File.Exists(mFilesDstPath & FolderName & "\" & Path.GetFileNameWithoutExtension(FileTMP.Name) & stringTime & Path.GetExtension(FileTMP.Name)) Then
                                    File.Delete(mFilesDstPath & FolderName & "\" & Path.GetFileNameWithoutExtension(FileTMP.Name) & stringTime & Path.GetExtension(FileTMP.Name))
                                    System.Threading.Thread.Sleep(50)
                                End If
                                'move file nella giusta directory
                                File.Copy(FileTMP.FullName, mFilesDstPath & FolderName & "\" & Path.GetFileNameWithoutExtension(FileTMP.Name) & stringTime & Path.GetExtension(FileTMP.Name))
                                System.Threading.Thread.Sleep(50)

                                ' The list records the destination path, not the temp path,
                                ' because cancellaDirectoryTMP removes the temp folder before the
                                ' caller sees the result.
                                ListTempFile.Add(mFilesDstPath & FolderName & "\" & Path.GetFileNameWithoutExtension(FileTMP.Name) & stringTime & Path.GetExtension(FileTMP.Name))

                            End If
                        Next

                        DirectoryTmp = Nothing
                        ListFile = Nothing
                        FileTMP = Nothing

                    Else
                        'ORA verifica che tipo di file deve spostare
                        If valutaSeSpostareIlFile(FileInput.Name, Tipo) Then
                            ' A non-zip input goes through the same name check and stamping. A
                            ' file whose name does not match the Tipo is left untouched, and the
                            ' returned list is empty.
                            If Tipo = TipoFile.PackingList Then
                                'nel caso delle packinglist non devo cambiare il nome
                                stringTime = ""
                            Else
                                'costruisce il tempo da associare ai files da spostare per archivarli separatamente
                                Dim MyTime() As String = {Now.Year, Now.Month.ToString("0#"), Now.Day.ToString("0#"), Now.Hour.ToString("0#"), Now.Minute.ToString("0#"), Now.Second.ToString("0#")}
                                stringTime = String.Concat(MyTime)
                            End If

                            'verifica se il file esiste già, se si lo cancella
                            If File.Exists(mFilesDstPath & FolderName & "\" & Path.GetFileNameWithoutExtension(FileInput.Name) & stringTime & Path.GetExtension(FileInput.Name)) Then
                                File.Delete(mFilesDstPath & FolderName & "\" & Path.GetFileNameWithoutExtension(FileInput.Name) & stringTime & Path.GetExtension(FileInput.Name))
                                System.Threading.Thread.Sleep(50)
                            End If
                            'move file nella giusta directory
                            File.Copy(FileInput.FullName, mFilesDstPath & FolderName & "\" & Path.GetFileNameWithoutExtension(FileInput.Name) & stringTime & Path.GetExtension(FileInput.Name))
                            System.Threading.Thread.Sleep(50)

                            ListTempFile.Add(mFilesDstPath & FolderName & "\" & Path.GetFileNameWithoutExtension(FileInput.Name) & stringTime & Path.GetExtension(FileInput.Name))
                        End If
                    End If

                    'segnala il completamento del trasferimento di un file
                    RaiseEvent OperazioneCompletata()
                    'chiude la directory originale
                    DirectoryInput = Nothing
                    'libera il file temporaneo
                    FileInput = Nothing

                    ' Complete is reached only when every step succeeded. The Return inside the
                    ' Using still runs the Finally block and disposes the scope before the caller
                    ' gets the list.
                    scope.Complete()
                    Return ListTempFile

                Catch ex As Exception
                    Throw New Exception("Eccezione in getFiles", ex)
                Finally
                    ' Removes every tmpName-prefixed folder under the temp path, not only the one
                    ' this call made, so the extraction folder is gone even when an exception
                    ' interrupted the work.
                    cancellaDirectoryTMP()
                End Try
            End Using
        End Function

        ''' <summary>
        ''' Collects the files of one Tipo for processing. It first lists whatever that type's
        ''' WorkingDir subfolder already holds, then works through the source folder, unpacking .zip
        ''' files and passing each extracted or plain file to spostaFile. spostaFile copies every
        ''' recognised type to its own subfolder but adds to the list only those of the requested
        ''' Tipo. Every source file is deleted after handling, whether or not anything in it was
        ''' recognised.
        ''' </summary>
        Public Function getFiles(ByVal Tipo As TipoFile) As List(Of String)
            Using scope As New Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, objTO)
                Dim ListFile() As IO.FileInfo
                Dim indexFile As Integer
                Dim ListTempFile As New List(Of String)
                Dim workingDir As String = ""
                Dim FolderName As String = ""
                Try
                    Dim FileInput As System.IO.FileInfo
                    Dim DirectoryInput As System.IO.DirectoryInfo

                    'effettua il controllo sulla struttura base delle cartelle
                    controllaCartelleBase()

                    'procede al trasferimento effettivo del file
                    Select Case Tipo
                        Case TipoFile.Negozio : FolderName = NegoziNameFolder
                        Case TipoFile.Ordine : FolderName = OrdiniNameFolder
                        Case TipoFile.PackingList : FolderName = PackingListNameFolder
                        Case TipoFile.Tabella : FolderName = TabelleNameFolder
                    End Select

                    'move file che ci sono eventualmente già nella destinazione
                    DirectoryInput = New System.IO.DirectoryInfo(mFilesDstPath & FolderName)
                    ' Files left in the destination by an earlier call are returned again, so work
                    ' that was not finished last time comes back on the next call. spostaFile's
                    ' Contains check stops a re-copied file with the same path from appearing
                    ' twice.
                    ListFile = DirectoryInput.GetFiles("*.*")

                    For Each f As FileInfo In ListFile
                        'aggiunge il file trovato
                        ListTempFile.Add(f.FullName)
                    Next

                    ' The source listing is taken once, so files that arrive in mFilesSrcPath
                    ' during the loop wait for the next call.
                    DirectoryInput = New System.IO.DirectoryInfo(mFilesSrcPath)
                    ListFile = DirectoryInput.GetFiles("*.*")
                    indexFile = 0
                    For Each FileInput In ListFile
                        'determina il tipo di files zip
                        If Path.GetExtension(FileInput.Name).ToLower = ".zip" Then
                            'deve effettuare lo spacchettamento del file
                            workingDir = mFilesTmpPath & tmpName & Guid.NewGuid.ToString
                            'controlla se può ricrearlo
                            If Directory.Exists(workingDir) Then
                                Directory.Delete(workingDir, True)
                                System.Threading.Thread.Sleep(50)
                            End If
                            ' Each source archive gets its own Guid folder, so archives from
                            ' different source files never mix. All of these folders are removed
                            ' together by cancellaDirectoryTMP at the end.
                            Directory.CreateDirectory(workingDir)
                            System.Threading.Thread.Sleep(50)

                            estraiZIPfile(FileInput.FullName, workingDir)

                            Dim DirectoryTmp As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(workingDir)
                            Dim FileTMP As System.IO.FileInfo
                            Dim ListFileTMP() As IO.FileInfo

                            Dim tmpNameCartella As String = mFilesTmpPath & tmpName & Guid.NewGuid.ToString
                            Dim aDirectory As New IO.DirectoryInfo(tmpNameCartella)

                            'estrae i file dal file originale fino a che non sono ancora presenti file di tipo .ZIP
                            Do While DirectoryTmp.GetFiles("*.zip").Length > 0
                                '#################################################
                                ListFileTMP = DirectoryTmp.GetFiles("*.zip")
                                ' Nested archives are expanded in place and deleted, pass after
                                ' pass, until the folder holds no .zip. As in getFile, entries
                                ' with the same name from different archives overwrite each other.
                                For Each FileTMP In ListFileTMP

                                    estraiZIPfile(FileTMP.FullName, workingDir)

                                    File.Delete(workingDir & "\" & Path.GetFileNameWithoutExtension(FileTMP.Name) & Path.GetExtension(FileTMP.Name))
                                    System.Threading.Thread.Sleep(50)
                                Next
                                '#################################################

                            Loop


                            'cancella la sottocartella
                            Try
                                Directory.Delete(tmpNameCartella)
                                System.Threading.Thread.Sleep(50)
                            Catch ex As Exception

                            End Try


                            ' Only the top-level files of the extraction folder are passed on, and
                            ' spostaFile decides for each one whether and where to copy it.
                            ListFileTMP = DirectoryTmp.GetFiles("*.*")
                            For Each FileTMP In ListFileTMP

                                spostaFile(FileTMP.FullName, Tipo, ListTempFile)

                            Next

                            DirectoryTmp = Nothing
                            ListFileTMP = Nothing
                            FileTMP = Nothing
                        Else
                            ' A plain file goes straight to spostaFile. A name that matches no
                            ' known type is ignored there, but the file is still deleted from the
                            ' source below.
                            spostaFile(FileInput.FullName, Tipo, ListTempFile)
                        End If

                        ' indexFile counts processed source files, so after the second of five
                        ' files the event reports 2 of 5, however many entries each archive held.
                        indexFile += 1

                        'segnala il completamento del trasferimento di un file
                        RaiseEvent OperazioneInCorso(indexFile, ListFile.Length)
                        'libera il file temporaneo
                        File.Delete(FileInput.FullName)
                        System.Threading.Thread.Sleep(50)

                    Next

                    'segnala il completamento del trasferimento di un file
                    RaiseEvent OperazioneCompletata()
                    'chiude la directory originale
                    DirectoryInput = Nothing
                    'libera tutti gli array
                    ListFile = Nothing
                    'libera il file temporaneo
                    FileInput = Nothing

                    ' Complete runs only after the whole source folder was processed. If an
                    ' exception occurs midway, sources already deleted stay gone and their copies
                    ' stay in WorkingDir, where the next call lists them again through the initial
                    ' scan.
                    scope.Complete()
                    'restituisce le liste dei file trasferiti
                    Return ListTempFile

                Catch ex As Exception
                    Throw New Exception("Eccezione in getFiles", ex)
                Finally
                    cancellaDirectoryTMP()
                End Try
            End Using
        End Function

        Private Sub spostaFile(ByVal NomeFile As String, ByVal TipoDaCaricare As TipoFile, ByRef lstStr As List(Of String))
            ' The type is taken from the file name, not from TipoDaCaricare, after lowering case.
            ' negozi and tabelle must match exactly, while ordini, pl and ls match as a prefix. So
            ' Ordini000001.XML counts as an order, plA.txt as a packing list, and anything else is
            ' skipped without an error.
            Try
                Dim stringTime As String
                Dim FolderName As String
                Dim isDaCaricare As Boolean = True
                Dim TipoFileMinuto As TipoFile

                'definizione del tipo di file
                If Path.GetFileNameWithoutExtension(NomeFile).ToLower = "negozi" Then
                    TipoFileMinuto = TipoFile.Negozio
                ElseIf Path.GetFileNameWithoutExtension(NomeFile).ToLower.StartsWith("ordini") Then 'orini sono validi anche ordini000001.xml
                    TipoFileMinuto = TipoFile.Ordine
                ElseIf Path.GetFileNameWithoutExtension(NomeFile).ToLower.StartsWith("pl") Or Path.GetFileNameWithoutExtension(NomeFile).ToLower.StartsWith("ls") Then
                    TipoFileMinuto = TipoFile.PackingList
                ElseIf Path.GetFileNameWithoutExtension(NomeFile).ToLower = "tabelle" Then
                    TipoFileMinuto = TipoFile.Tabella
                Else
                    'il file non rientra tra quelli da trattare come tipo minuto e quindi non lo deve gestire e lo scarta
                    isDaCaricare = False
                End If

                If isDaCaricare Then   'il file è da processare quindi lo sposta nella destinazione corretta

                    FolderName = ""
                    Select Case TipoFileMinuto
                        Case TipoFile.Negozio : FolderName = NegoziNameFolder
                        Case TipoFile.Ordine : FolderName = OrdiniNameFolder
                        Case TipoFile.PackingList : FolderName = PackingListNameFolder
                        Case TipoFile.Tabella : FolderName = TabelleNameFolder
                    End Select

                    'effettua il controllo della tipologia, si deve accumulare unicamente un lavoro realmente da caricare, per il resto non deve effettuare gestioni di accumulo
                    If TipoFileMinuto = TipoFile.PackingList Or TipoFileMinuto = TipoFile.Tabella Or TipoFileMinuto = TipoFile.Negozio Then
                        ' Packing lists, tables and shops keep their name, so a new copy replaces
                        ' the previous one. Only orders are stamped, which lets several orders
                        ' with the same base name coexist in the Ordini folder.
                        stringTime = ""
                    Else
                        System.Threading.Thread.Sleep(5)  'aggiunge un delay per rendere i file unici anche in caso di forzatura
                        ' The stamp appends milliseconds to the 14 date and time digits. "0#" pads
                        ' to at least two digits, so 7 ms gives "07" and 123 ms gives "123",
                        ' making the whole stamp 16 or 17 digits long.
                        Dim MyTime2() As String = {Now.Year, Format(Now.Month, "0#"), Format(Now.Day, "0#"), Format(Now.Hour, "0#"), Format(Now.Minute, "0#"), Format(Now.Second, "0#"), Format(Now.Millisecond, "0#")}
                        stringTime = String.Concat(MyTime2)
                    End If

                    'verifica se il file esiste già, se si lo cancella
                    If File.Exists(mFilesDstPath & FolderName & "\" & Path.GetFileNameWithoutExtension(NomeFile) & stringTime & Path.GetExtension(NomeFile)) Then
                        File.Delete(mFilesDstPath & FolderName & "\" & Path.GetFileNameWithoutExtension(NomeFile) & stringTime & Path.GetExtension(NomeFile))
                        System.Threading.Thread.Sleep(50)
                    End If

                    'move file nella giusta directory
                    File.Copy(NomeFile, mFilesDstPath & FolderName & "\" & Path.GetFileNameWithoutExtension(NomeFile) & stringTime & Path.GetExtension(NomeFile))
                    System.Threading.Thread.Sleep(50)

                    ' Files of other recognised types are still copied to their folders but left
                    ' out of the list. For example, a negozi.xml inside an order archive lands in
                    ' WorkingDir\Negozi, while the call for Ordine returns only the order paths.
                    If TipoFileMinuto = TipoDaCaricare Then
                        ' The Contains check matters for unstamped names: the same packing list
                        ' found twice, or already listed by the destination scan in getFiles, is
                        ' returned only once.
                        If Not lstStr.Contains(mFilesDstPath & FolderName & "\" & Path.GetFileNameWithoutExtension(NomeFile) & stringTime & Path.GetExtension(NomeFile)) Then
                            lstStr.Add(mFilesDstPath & FolderName & "\" & Path.GetFileNameWithoutExtension(NomeFile) & stringTime & Path.GetExtension(NomeFile))
                        End If
                    End If
                End If

            Catch ex As Exception
                Throw New Exception("Eccezione nella valutazione e spostamento del file!", ex)
            End Try
        End Sub

        Private Sub cancellaDirectoryTMP()
            ' Scans only the direct subfolders of the system temp path and recursively deletes
            ' those whose name begins with tmpName. A folder that cannot be deleted throws here,
            ' and because this runs inside Finally blocks, that exception replaces any exception
            ' the caller was already propagating.
            Dim tmpDirectoryList As String() = Directory.GetDirectories(mFilesTmpPath)
            Dim indexTMP As Integer
            For Each tmpDirectory In tmpDirectoryList
                indexTMP = 0
                ' DoEvents processes queued window messages between deletions, such as repaints of
                ' a progress display, when this runs on the UI thread.
                System.Windows.Forms.Application.DoEvents()
                If Path.GetFileName(tmpDirectory).StartsWith(tmpName) Then
                    Directory.Delete(tmpDirectory, True)
                    System.Threading.Thread.Sleep(50)
                    indexTMP += 1
                    'segnala il completamento del trasferimento di un file
                    RaiseEvent OperazioneInCorso(indexTMP, tmpDirectory.Length)
                End If
            Next
            'segnala il completamento del trasferimento di un file
            RaiseEvent OperazioneCompletata()
        End Sub

        Private Function valutaSeSpostareIlFile(ByVal NomeFile As String, ByVal Tipo As TipoFile) As Boolean
            ' Checks the base name only against the requested Tipo, after lowering case: negozi,
            ' ordini and tabelle must match exactly, and pl or ls as a prefix. For Inventario,
            ' ElencoArticoli or any other value no case applies, and the function ends without a
            ' Return, which in Visual Basic yields False.
            Try

                Select Case Tipo
                    Case TipoFile.Negozio
                        If Path.GetFileNameWithoutExtension(NomeFile).ToLower = "negozi" Then
                            Return True
                        Else
                            Return False
                        End If
                    Case TipoFile.Ordine
                        If Path.GetFileNameWithoutExtension(NomeFile).ToLower = "ordini" Then
                            Return True
                        Else
                            Return False
                        End If
                    Case TipoFile.PackingList
                        If Path.GetFileNameWithoutExtension(NomeFile).ToLower.StartsWith("pl") Or Path.GetFileNameWithoutExtension(NomeFile).ToLower.StartsWith("ls") Then
                            Return True
                        Else
                            Return False
                        End If
                    Case TipoFile.Tabella
                        If Path.GetFileNameWithoutExtension(NomeFile).ToLower = "tabelle" Then
                            Return True
                        Else
                            Return False
                        End If
                End Select
            Catch ex As Exception
                Throw New Exception("Eccezione nella valutazione del file da importare!", ex)
            End Try
        End Function

        '************************************************************************************************************************
        'funzione: delFTPFiles()
        'parametri: LSTFiles come List of String
        'ritorno: Boolean
        'descrizione: cancella il contenuto di un elenco di file dal server
        '***********************************************************************************************************************
        Public Function delFTPFiles(ByVal LSTfiles As List(Of String), ByVal Negozio As Manager.NegoziManager.Negozio, ByVal chiamante As TipoChiamante) As Boolean
            ' Logs in with the Negozio credentials and deletes each listed name from one remote
            ' folder: /OUT/ for a Server caller and /IN/ for a Client. This is the same folder
            ' getFTPFiles reads for that caller. A failed delete does not stop the loop.
            Using scope As New Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, objTO)
                Try
                    Dim response As Boolean = True

                    Dim MyTime() As String = {Now.Year, Now.Month, Now.Day, Now.Hour, Now.Minute, Now.Second}
                    Dim stringTime As String = String.Concat(MyTime)

                    Dim FilePath As String

                    'istanzia l'oggetto FTP client
                    ftp = New fendalia.common.FTPclient(mFilesFtpPath, Negozio.IDNegozio, Negozio.FTPPassword)

                    'deve andare nella directory giusta
                    If chiamante = TipoChiamante.Server Then
                        'si sta facendo la lista dei file ricevuti
                        FilePath = "/OUT/"
                    Else
                        'si sta facendo la lista dei file trasferiti
                        FilePath = "/IN/"
                    End If

                    response = True
                    'effettua la cancellazione di ogni singolo file
                    For Each FTPfile As String In LSTfiles
                        'effettua lo spostamento della directory direttamente sul sito del server FTP
                        If Not ftp.FtpDelete(FilePath & FTPfile) Then
                            response = False
                        End If
                    Next

                    scope.Complete()
                    ' With an empty list the loop does nothing and True is returned. Otherwise,
                    ' one failed delete, such as 1 of 3, makes the result False even though the
                    ' other two files were removed.
                    Return response Or LSTfiles.Count = 0
                Catch ex As Exception
                    Throw New Exception("Eccezione nella cancellazione dei file FTP.", ex)
                End Try
            End Using
        End Function
        '************************************************************************************************************************
        'funzione: putFTPFiles
        'parametri: LSTFiles come String
        'ritorno: Boolean
        'descrizione: effettua la spedizione (upload) del file passato come parametro sul sito del server FTP
        '***********************************************************************************************************************
        Public Function putFTPFiles(ByVal LSTfiles As List(Of String), ByVal Negozio As Manager.NegoziManager.Negozio, ByVal chiamante As TipoChiamante) As Boolean
            ' Packs all listed files into one DataSync.zip in the temp IN_Negozi folder and
            ' uploads it with the Negozio credentials. A Server caller uploads to /IN/ and a
            ' Client to /OUT/, the opposite of the folder each one reads in getFTPFiles. The temp
            ' folder is wiped and recreated first, so a package left by an earlier call is never
            ' sent again.
            Using scope As New Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, objTO)
                Try
                    Dim response As Boolean = True
                    Dim MyTime() As String = {Now.Year, Now.Month, Now.Day, Now.Hour, Now.Minute, Now.Second}
                    Dim stringTime As String = String.Concat(MyTime)

                    Dim FilePath As String, workingDir As String
                    Dim FileZip As String = "DataSync.zip"

                    workingDir = System.IO.Path.GetTempPath

                    'crea la cartella di lavorazione temporanea
                    If Directory.Exists(workingDir & IN_NegoziNameFolder) Then
                        Directory.Delete(workingDir & IN_NegoziNameFolder, True)
                    End If
                    Directory.CreateDirectory(workingDir & IN_NegoziNameFolder)
                    System.Threading.Thread.Sleep(50)

                    ' Compression level 7 is passed explicitly. Each file is stored under its bare
                    ' name, so the receiving getFTPFiles finds them at the top level of its
                    ' extraction folder, the only level it copies.
                    creaZipFile(workingDir & "IN_Negozi\" & FileZip, LSTfiles, 7)
                    'istanzia l'oggetto FTP client
                    ftp = New fendalia.common.FTPclient(mFilesFtpPath, Negozio.IDNegozio, Negozio.FTPPassword)

                    'deve andare nella directory giusta
                    If chiamante = TipoChiamante.Server Then
                        'si sta facendo la lista dei file da caricare
                        FilePath = "/IN/"
                    Else
                        'si sta facendo la lista dei file da Caricare
                        FilePath = "/OUT/"
                    End If

                    'effettua l'upload dl file di dati verso il server binario
                    If Not ftp.Upload(workingDir & "IN_Negozi\" & FileZip, FilePath & FileZip, True, True) Then
                        response = False
                    End If

                    ' An Upload that returns False gives a False result without an exception. The
                    ' local DataSync.zip stays in the temp folder until a later call wipes
                    ' IN_Negozi.
                    scope.Complete()
                    Return response
                Catch ex As Exception
                    Throw New Exception("Eccezione nell'invio FTP del files.", ex)
                End Try
            End Using
        End Function

        ''' <summary>
        ''' Uploads each file separately, keeping its file name, to any FTP site with the given
        ''' credentials, optionally after setting CurrentDirectory to folder; an empty folder keeps
        ''' the client's starting directory. ftpPassivo is passed to Upload in the position where
        ''' the Negozio overload always passes True. The loop continues past failed uploads, and the
        ''' result is False if any of them failed.
        ''' </summary>
        Public Function putFTPFiles(ByVal LSTfiles As List(Of String), ByVal folder As String, ByVal strSitoFTP As String, ByVal strUserFTP As String, ByVal strPassFTP As String, Optional ByVal ftpPassivo As Boolean = True) As Boolean
            Using scope As New Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, objTO)
                Try
                    Dim response As Boolean = True

                    Dim MyTime() As String = {Now.Year, Now.Month, Now.Day, Now.Hour, Now.Minute, Now.Second}
                    Dim stringTime As String = String.Concat(MyTime)

                    ftp = New fendalia.common.FTPclient(strSitoFTP, strUserFTP, strPassFTP)

                    If folder <> "" Then
                        'se il parametro è stato fornito effettua il cambio di directory
                        ftp.CurrentDirectory = folder
                    End If

                    For Each singleFileComplete As String In LSTfiles
                        If Not ftp.Upload(singleFileComplete, Path.GetFileName(singleFileComplete), ftpPassivo, True) Then
                            response = False
                        End If
                    Next

                    scope.Complete()
                    Return response
                Catch ex As Exception
                    Throw New Exception("Eccezione nell'invio FTP del files.", ex)
                End Try
            End Using
        End Function
        '**********************************************************************************************************************
        'funzione: getFTPFiles()
        'parametri: Negozio specificato nella chiamata (MA impostato nella fase di lancio d'applicazione)
        'ritorno: Boolean
        'descrizione: permette la ricezione dei files dal server FTP
        '**********************************************************************************************************************
        Public Function getFTPFiles(ByVal Negozio As Manager.NegoziManager.Negozio, ByVal chiamante As TipoChiamante) As List(Of String)
            'apro transazione per il DB
            Using scope As New Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, objTO)
                ' Downloads every file in the shop's FTP folder into WorkingDir\IN_Negozi\ plus
                ' the Negozio.IDNegozio folder, unpacks .zip packages there and returns the local paths.
                ' Server callers read /OUT/ and clients /IN/, the reverse of the folders
                ' putFTPFiles writes to, so each side receives what the other sent. Server copies
                ' are not removed here; delFTPFiles does that.
                Try

                    Dim response As New List(Of String)
                    Dim outString, workingDir As String
                    Dim dirString As String
                    Dim FTPres As fendalia.common.FTPdirectory
                    Dim FTPDirSrc As fendalia.common.FTPdirectory
                    Dim ListFile() As IO.FileInfo

                    ' Progress uses fixed steps out of 6. Step 3 is raised again for every
                    ' downloaded file and steps 4 and 5 for every package, so with several files a
                    ' listener sees the step go back from 5 to 3 before reaching 6.
                    RaiseEvent OperazioneInCorso(1, 6)
                    'istanzia l'oggetto FTP client
                    ftp = New fendalia.common.FTPclient(mFilesFtpPath, Negozio.IDNegozio, Negozio.FTPPassword)

                    'crea la cartella di ricezione dei files direttamente nel server
                    If Directory.Exists(mFilesDstPath & IN_NegoziNameFolder & "\" & Negozio.IDNegozio) Then
                        Directory.Delete(mFilesDstPath & IN_NegoziNameFolder & "\" & Negozio.IDNegozio, True)
                        System.Threading.Thread.Sleep(50)
                    End If
                    ' Deleting and recreating this folder means the result and later
                    ' caricaDataTable calls see only this download. Files from an earlier import
                    ' are removed whether or not cancellaFilesImportazione ran.
                    Directory.CreateDirectory(mFilesDstPath & IN_NegoziNameFolder & "\" & Negozio.IDNegozio)
                    System.Threading.Thread.Sleep(50)

                    'effettua il controllo sulla struttura base delle cartelle
                    controllaCartelleBase()

                    'deve andare nella directory giusta
                    If chiamante = TipoChiamante.Server Then
                        'si sta facendo la lista dei file ricevuti
                        dirString = "/OUT/"
                    Else
                        'si sta facendo la lista dei file trasferiti
                        dirString = "/IN/"
                    End If

                    RaiseEvent OperazioneInCorso(2, 6)
                    'effettua la chiamata
                    FTPres = ftp.ListDirectoryDetail(dirString)
                    'recupera l'elenco dei file
                    FTPDirSrc = FTPres.GetFiles("")

                    'ora tratta la lista dei file
                    For Each FTPfile As fendalia.common.FTPfileInfo In FTPDirSrc
                        'effettua lo spostamento della directory direttamente sul sito del server FTP
                        If Not ftp.Download(FTPfile.FullName, mFilesDstPath & IN_NegoziNameFolder & "\" & Negozio.IDNegozio & "\" & Path.GetFileName(FTPfile.Filename), True) Then
                            ' A failed download returns Nothing rather than a partial list and
                            ' skips scope.Complete. Files already downloaded stay in the
                            ' Negozio.IDNegozio folder, so callers must check for Nothing before
                            ' using the result.
                            Return Nothing
                        End If

                        RaiseEvent OperazioneInCorso(3, 6)
                        'file spostato quindi può processarlo
                        outString = mFilesDstPath & IN_NegoziNameFolder & "\" & Negozio.IDNegozio & "\" & Path.GetFileName(FTPfile.Filename)

                        ' Each package is unpacked into the temp IN_Negozi folder, which is wiped
                        ' before every package, and only its top-level files are copied to the
                        ' Negozio.IDNegozio folder. The .zip itself is then deleted, so the result
                        ' holds only the extracted files.
                        If Path.GetExtension(outString).ToLower = ".zip" Then
                            'controlla se cartella temporanea esiste, se no la crea
                            workingDir = Path.GetTempPath

                            'crea la cartella di lavorazione temporanea
                            If Directory.Exists(workingDir & IN_NegoziNameFolder) Then
                                Directory.Delete(workingDir & IN_NegoziNameFolder, True)
                            End If
                            Directory.CreateDirectory(workingDir & IN_NegoziNameFolder)
                            System.Threading.Thread.Sleep(50)

                            estraiZIPfile(outString, workingDir & IN_NegoziNameFolder)

                            RaiseEvent OperazioneInCorso(4, 6)

                            Dim DirectoryTmp As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(workingDir & IN_NegoziNameFolder)
                            ListFile = DirectoryTmp.GetFiles("*.*")
                            For Each FileUnZIP As IO.FileInfo In ListFile
                                ' File.Copy without overwrite throws if the target exists, for
                                ' example when two downloaded packages both contain a file with
                                ' the same name. That exception ends the call through the Catch
                                ' below.
                                File.Copy(FileUnZIP.FullName, mFilesDstPath & IN_NegoziNameFolder & "\" & Negozio.IDNegozio & "\" & Path.GetFileNameWithoutExtension(FileUnZIP.Name) & Path.GetExtension(FileUnZIP.Name))
                                System.Threading.Thread.Sleep(50)
                                response.Add(mFilesDstPath & IN_NegoziNameFolder & "\" & Negozio.IDNegozio & "\" & Path.GetFileNameWithoutExtension(FileUnZIP.Name) & Path.GetExtension(FileUnZIP.Name))
                            Next

                            RaiseEvent OperazioneInCorso(5, 6)

                            File.Delete(outString)
                            System.Threading.Thread.Sleep(50)
                        Else
                            ' A non-zip file is returned at its download path unchanged.
                            response.Add(outString)
                        End If

                    Next


                    RaiseEvent OperazioneInCorso(6, 6)

                    scope.Complete()
                    'segnala il completamento del trasferimento di un file
                    RaiseEvent OperazioneCompletata()

                    Return response

                Catch ex As Exception
                    Throw New Exception("Eccezione nella ricezione files dal server FTP.", ex)
                End Try
            End Using
        End Function

        '*******************************************************************************************
        'funzione: estraiZIPfile
        'parametri: filename come String
        'ritorno:
        'descrizione: estrae il contenuto del file zip nella cartella temporanea creata ad hoc
        '********************************************************************************************
        Private Sub estraiZIPfile(ByVal fpath As String, ByVal destPath As String)
            ' Writes every file entry of the archive under destPath, recreating the entry's
            ' relative subfolders and replacing any existing file of the same name. Entries whose
            ' resolved path falls outside destPath are skipped without notice, and directory
            ' entries produce nothing by themselves. Because this method opens its own Required
            ' scope, a failure here also dooms the calling method's ambient transaction.
            Using scope As New Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, objTO)
                Dim bufferSize As Integer = 2048
                Dim buffer(bufferSize) As Byte
                Dim size As Integer
                Dim entry As ICSharpCode.SharpZipLib.Zip.ZipEntry
                Dim oStream As Stream
                Dim fStreamDST As FileStream = Nothing
                Dim zipFile As ICSharpCode.SharpZipLib.Zip.ZipFile = Nothing

                Try
                    'verifica se la cartella destinazione esiste, se no la crea
                    If Not Directory.Exists(destPath) Then
                        Directory.CreateDirectory(destPath)
                        System.Threading.Thread.Sleep(50)
                    End If

                    'istanzia un oggetto di tipo DirectoryInfo sulla cartella da creare
                    Dim directoryDST As DirectoryInfo = New DirectoryInfo(destPath)
                    ' The trailing separator makes the prefix test exact. With destPath C:\T\X, an
                    ' entry ..\X2\a.txt resolves to C:\T\X2\a.txt, which starts with C:\T\X but
                    ' not with C:\T\X\, so it is skipped.
                    Dim baseDST As String = Path.GetFullPath(destPath).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
                    'istanzia l'oggetto ZipFile
                    zipFile = New ICSharpCode.SharpZipLib.Zip.ZipFile(fpath)

                    For Each entry In zipFile
                        'estrae il contenuto del file zip
                        If Not entry.IsDirectory Then
                            ' GetFullPath resolves .. segments, so the comparison below sees the
                            ' real target. For example, sub\..\a.txt becomes destPath\a.txt and is
                            ' kept.
                            Dim entryPath As String = Path.GetFullPath(destPath & "\" & entry.Name)
                            'considera solo le voci che restano all'interno della cartella di destinazione
                            If Not entryPath.StartsWith(baseDST, StringComparison.OrdinalIgnoreCase) Then
                                Continue For
                            End If
                            oStream = zipFile.GetInputStream(entry)
                            ' Subfolders named in the entry are created under destPath before the
                            ' file is opened, because File.Open does not create missing folders.
                            If Path.GetDirectoryName(entry.Name) <> "" Then
                                directoryDST.CreateSubdirectory(Path.GetDirectoryName(entry.Name))
                                System.Threading.Thread.Sleep(50)
                            End If
                            If System.IO.File.Exists(entryPath) Then
                                System.IO.File.Delete(entryPath)
                                System.Threading.Thread.Sleep(50)
                            End If

                            fStreamDST = File.Open(entryPath, FileMode.Create)
                            ' Copies in chunks until Read returns 0, which marks the end of the
                            ' entry's data. A read that returns fewer bytes than requested is
                            ' written as is, and the loop continues.
                            Do While True
                                size = oStream.Read(buffer, 0, bufferSize)
                                Select Case True
                                    Case size > 0 : fStreamDST.Write(buffer, 0, size)
                                    Case Else : Exit Do
                                End Select
                            Loop
                            fStreamDST.Close()
                            fStreamDST.Dispose()
                        End If
                    Next
                    'libera tutti gli oggetti
                    entry = Nothing
                    oStream = Nothing
                    fStreamDST = Nothing
                    bufferSize = Nothing
                    size = Nothing
                    buffer = Nothing
                    directoryDST = Nothing
                    zipFile.Close()
                    zipFile = Nothing

                    scope.Complete()
                    'file trasferito, allora lo segnala
                Catch ex As Exception
                    Throw New Exception("Eccezione nell'estrazione dei files.", ex)
                Finally
                    ' If an entry fails midway, the open output file and the archive are still
                    ' closed here, which leaves a partly written file at its target path.
                    If fStreamDST IsNot Nothing Then fStreamDST.Close()
                    If zipFile IsNot Nothing Then zipFile.Close()
                End Try
            End Using
        End Sub
        '*******************************************************************************************
        'funzione: creaZipFile
        'parametri: filename come String, filesList come List(of String)
        'ritorno:
        'descrizione: crea un file compresso contenente tutti i files passati nella List of(String)
        '********************************************************************************************
        Public Sub creaZipFile(ByVal ZipFileName As String, ByVal sourceFiles As List(Of String), Optional ByVal LivelloCompressione As Integer = 7)
            ' Writes all sourceFiles into one new archive at ZipFileName, replacing any existing
            ' file there. Each entry is named by the bare file name, so sources from different
            ' folders with the same name give entries with the same name. An empty list produces
            ' an archive with no entries, and LivelloCompressione is passed unchanged to SetLevel.
            Using scope As New Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, objTO)
                Dim zipOutStream As ICSharpCode.SharpZipLib.Zip.ZipOutputStream = Nothing
                Dim fin As FileStream = Nothing
                Try
                    Dim numRead As Integer
                    Dim buffer() As Byte
                    zipOutStream = New ICSharpCode.SharpZipLib.Zip.ZipOutputStream(File.Create(ZipFileName))
                    Dim myCrc As New ICSharpCode.SharpZipLib.Checksum.Crc32()
                    zipOutStream.SetLevel(LivelloCompressione)

                    For Each zfile As String In sourceFiles
                        Dim entry As New ICSharpCode.SharpZipLib.Zip.ZipEntry(Path.GetFileName(zfile))
                        fin = File.OpenRead(zfile)

                        ' A new 200000-byte buffer is allocated for each file, which is copied in
                        ' as many reads as needed. For example, 450000 bytes take three reads of
                        ' 200000, 200000 and 50000 bytes.
                        buffer = New Byte((200000) - 1) {}
                        myCrc.Reset()
                        zipOutStream.PutNextEntry(entry)

                        ' The loop stops when the stream position reaches the file length, so an
                        ' empty source file writes an entry with no data.
                        Do While fin.Position < fin.Length
                            numRead = fin.Read(buffer, 0, buffer.Length)
                            zipOutStream.Write(buffer, 0, numRead)
                            myCrc.Update(New ArraySegment(Of Byte)(buffer, 0, numRead))
                        Loop

                        ' The checksum, timestamp and size are set on the entry after its data has
                        ' been written. The CRC covers exactly the bytes passed to Write, and the
                        ' timestamp is the source's creation time, not its last write time.
                        entry.Crc = myCrc.Value
                        entry.DateTime = File.GetCreationTime(zfile)
                        entry.Size = fin.Length
                        fin.Close()
                    Next
                    ' Finish writes the archive's closing directory. Close then also closes the
                    ' FileStream from File.Create that the zip stream wraps.
                    zipOutStream.Finish()
                    zipOutStream.Close()

                    scope.Complete()
                Catch ex As Exception
                    Throw New Exception("Eccezione nella creazione dei files.", ex)
                Finally
                    If fin IsNot Nothing Then fin.Close()
                    If zipOutStream IsNot Nothing Then zipOutStream.Close()
                End Try
            End Using
        End Sub

        Public Function possoEseguireEsportazioneRidotta(ByVal negozio As Manager.NegoziManager.Negozio) As Boolean
            ' Returns False when the Negozio's /IN/ folder on the FTP server holds an Options.xml,
            ' either as a plain file or at the top level of a downloaded .zip, and also when any
            ' download fails. Otherwise it returns True, including for an empty folder. The check
            ' always uses /IN/, downloads every file completely to look inside packages, and
            ' removes nothing from the server.
            Using scope As New Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, objTO)
                'permette l'eseuzione se non ci sono file zip nella IN del server

                Dim dirString As String
                Dim FTPres As fendalia.common.FTPdirectory
                Dim FTPDirSrc As fendalia.common.FTPdirectory
                Dim Risposta As Boolean

                Try

                    Dim listaNomiFiles As List(Of String)

                    Risposta = True
                    listaNomiFiles = New List(Of String)

                    'istanzia l'oggetto FTP client
                    ftp = New fendalia.common.FTPclient(mFilesFtpPath, negozio.IDNegozio, negozio.FTPPassword)

                    Dim outString As String
                    Dim fileScaricato As String

                    ' The temp IN_Negozi folder is shared with putFTPFiles and getFTPFiles, so
                    ' this call wipes any package those methods left there.
                    outString = System.IO.Path.GetTempPath & IN_NegoziNameFolder

                    'crea la cartella di ricezione dei files direttamente nel server
                    If Directory.Exists(outString) Then
                        Directory.Delete(outString, True)
                    End If
                    Directory.CreateDirectory(outString)
                    System.Threading.Thread.Sleep(50)

                    'deve andare nella directory giusta
                    dirString = "/IN/"

                    'effettua la chiamata
                    FTPres = ftp.ListDirectoryDetail(dirString)
                    'recupera l'elenco dei file
                    FTPDirSrc = FTPres.GetFiles("")

                    'ora tratta la lista dei file
                    For Each FTPfile As fendalia.common.FTPfileInfo In FTPDirSrc
                        'effettua lo spostamento della directory direttamente sul sito del server FTP
                        If Not ftp.Download(FTPfile.FullName, outString & "\" & Path.GetFileName(FTPfile.Filename), True) Then
                            ' A failed download ends the check at once with False, the same answer
                            ' as a found Options.xml.
                            Return False
                        End If
                        'file spostato quindi può processarlo
                        fileScaricato = outString & "\" & Path.GetFileName(FTPfile.Filename)

                        ' Each package is unpacked into a zip subfolder that is recreated for
                        ' every archive and removed afterwards. Only its top level is searched for
                        ' Options.xml.
                        If Path.GetExtension(fileScaricato).ToLower = ".zip" Then

                            If Directory.Exists(outString & "\zip") Then
                                Directory.Delete(outString & "\zip", True)
                            End If
                            Directory.CreateDirectory(outString & "\zip")
                            System.Threading.Thread.Sleep(50)

                            estraiZIPfile(fileScaricato, outString & "\zip")

                            Dim myDir = New DirectoryInfo(outString & "\zip")
                            Dim files() As FileInfo = myDir.GetFiles("Options.xml")

                            If files.Count > 0 Then
                                Risposta = False
                            End If

                            If Directory.Exists(outString & "\zip") Then
                                Directory.Delete(outString & "\zip", True)
                            End If

                        Else
                            If Path.GetFileName(fileScaricato) = "Options.xml" Then
                                Risposta = False
                            End If
                        End If
                    Next


                    ' The downloaded files stay in the temp IN_Negozi folder after the check,
                    ' until a later call wipes it.
                    scope.Complete()
                    'restituisce un valore sulla base di eventuali files
                    Return Risposta

                Catch ex As Exception
                    Throw New Exception("Eccezione nella verifica dei file nel server FTP.", ex)
                End Try
            End Using
        End Function
        '********************************************************************************************
        'funzione: caricaDataTable
        'parametri: Tipo contiene il tipo di DataTable da caricare
        'ritorno:
        'descrizione: consente di importare il tipo di DataTable richiesto dal file XML su un singolo 
        '             Datatable Object
        '********************************************************************************************
        Public Function caricaDataTable(ByVal tipo As TipoDataTable, ByVal Negozio As Manager.NegoziManager.Negozio) As DataTable
            ' Reads one XML file from WorkingDir\IN_Negozi\ plus the Negozio.IDNegozio folder. Returns
            ' Nothing when an optional file is absent, when the file yields no table, or on any
            ' error; errors are logged as warnings and never rethrown, so callers must check for
            ' Nothing.
            Dim MyData As New DataSet
            Try
                MyLog.SystemWarnig("Import dati", "Path file: " & mFilesDstPath & "\IN_Negozi\" & Negozio.IDNegozio, Nothing)
                MyData.Clear()

                ' Most types read a file that has to exist, or the read throws and the Catch runs.
                ' Only ScontriniPromo, Fatture and FattureT, Promozione, BuonoSconto and the types
                ' from Fidelity onward in the list below check for the file first.
                ' XmlReadMode.ReadSchema takes the table structure from a schema inline in the
                ' file.
                Select Case tipo
                    Case TipoDataTable.MarchiNegozio
                        MyData.ReadXml(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\MarchiNegozio.xml", XmlReadMode.ReadSchema)
                    Case TipoDataTable.Articoli
                        MyData.ReadXml(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\Articoli.xml", XmlReadMode.ReadSchema)
                    Case TipoDataTable.BarCode
                        MyData.ReadXml(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\BarCode.xml", XmlReadMode.ReadSchema)
                    Case TipoDataTable.DesVar
                        MyData.ReadXml(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\DesVar.xml", XmlReadMode.ReadSchema)
                    Case TipoDataTable.Giacenze
                        MyData.ReadXml(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\Giacenze.xml", XmlReadMode.ReadSchema)
                    Case TipoDataTable.Negozi
                        MyData.ReadXml(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\Negozi.xml", XmlReadMode.ReadSchema)
                    Case TipoDataTable.OperatoriNegozio
                        ' Some file names differ from the enum name: OperatoriNegozio reads
                        ' Operatori.xml, StagioniNegozio reads Stagioni.xml and
                        ' MovimentiInventario reads MovInv.xml.
                        MyData.ReadXml(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\Operatori.xml", XmlReadMode.ReadSchema)
                    Case TipoDataTable.StagioniNegozio
                        MyData.ReadXml(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\Stagioni.xml", XmlReadMode.ReadSchema)
                    Case TipoDataTable.PossessoriNegozi
                        MyData.ReadXml(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\PossessoriNegozi.xml", XmlReadMode.ReadSchema)
                    Case TipoDataTable.Scontrini
                        MyData.ReadXml(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\Scontrini.xml", XmlReadMode.ReadSchema)
                    Case TipoDataTable.ScontriniPromo
                        If IO.File.Exists(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\ScontriniPromo.xml") Then
                            MyData.ReadXml(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\ScontriniPromo.xml", XmlReadMode.ReadSchema)
                        End If
                    Case TipoDataTable.Tirella
                        MyData.ReadXml(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\Tirella.xml", XmlReadMode.ReadSchema)
                    Case TipoDataTable.Trasferimenti
                        MyData.ReadXml(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\Trasferimenti.xml", XmlReadMode.ReadSchema)
                    Case TipoDataTable.Options
                        MyData.ReadXml(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\Options.xml", XmlReadMode.ReadSchema)
                    Case TipoDataTable.Spezzato
                        MyData.ReadXml(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\Spezzato.xml", XmlReadMode.ReadSchema)
                    Case TipoDataTable.MovimentiInventario
                        MyData.ReadXml(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\MovInv.xml", XmlReadMode.ReadSchema)
                    ' Fatture and FattureT read the same Fatture.xml and both return its first
                    ' table, so the second type does not select a different table.
                    Case TipoDataTable.Fatture, TipoDataTable.FattureT
                        If IO.File.Exists(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\Fatture.xml") Then
                            MyData.ReadXml(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\Fatture.xml", XmlReadMode.ReadSchema)
                        Else
                            ' Only Fatture logs its absence. The other optional files are skipped
                            ' with no log line besides the summary below.
                            MyLog.SystemWarnig("FilesManager", "File delle Fatture non presente per il negozio " & Negozio.IDNegozio, Nothing)
                        End If
                    Case TipoDataTable.Iva
                        MyData.ReadXml(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\Iva.xml", XmlReadMode.ReadSchema)
                    Case TipoDataTable.Promozione
                        If IO.File.Exists(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\Promozioni.xml") Then
                            MyData.ReadXml(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\Promozioni.xml", XmlReadMode.ReadSchema)
                        End If
                    Case TipoDataTable.BuonoSconto
                        If IO.File.Exists(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\BuoniSconto.xml") Then
                            MyData.ReadXml(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\BuoniSconto.xml", XmlReadMode.ReadSchema)
                        End If
                    Case TipoDataTable.Fidelity
                        If IO.File.Exists(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\Fidelity.xml") Then
                            MyData.ReadXml(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\Fidelity.xml", XmlReadMode.ReadSchema)
                        End If
                    Case TipoDataTable.MovimentiFidelity
                        If IO.File.Exists(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\MovimentiFidelity.xml") Then
                            MyData.ReadXml(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\MovimentiFidelity.xml", XmlReadMode.ReadSchema)
                        End If
                    Case TipoDataTable.PromozioniFidelity
                        If IO.File.Exists(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\PromozioniFidelity.xml") Then
                            MyData.ReadXml(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\PromozioniFidelity.xml", XmlReadMode.ReadSchema)
                        End If
                    Case TipoDataTable.PromoArticoliT
                        If IO.File.Exists(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\PromoArticoliT.xml") Then
                            MyData.ReadXml(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\PromoArticoliT.xml", XmlReadMode.ReadSchema)
                        End If
                    Case TipoDataTable.PromoArticoliD
                        If IO.File.Exists(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\PromoArticoliD.xml") Then
                            MyData.ReadXml(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\PromoArticoliD.xml", XmlReadMode.ReadSchema)
                        End If
                    Case TipoDataTable.BarCodeEliminati
                        If IO.File.Exists(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\BarCodeEliminati.xml") Then
                            MyData.ReadXml(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\BarCodeEliminati.xml", XmlReadMode.ReadSchema)
                        End If
                    Case TipoDataTable.KitArticolo
                        If IO.File.Exists(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\KitArticolo.xml") Then
                            MyData.ReadXml(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\KitArticolo.xml", XmlReadMode.ReadSchema)
                        End If
                    Case TipoDataTable.TouchCategoria
                        If IO.File.Exists(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\TouchCategoria.xml") Then
                            MyData.ReadXml(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\TouchCategoria.xml", XmlReadMode.ReadSchema)
                        End If
                    Case TipoDataTable.TouchStile
                        If IO.File.Exists(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\TouchStile.xml") Then
                            MyData.ReadXml(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\TouchStile.xml", XmlReadMode.ReadSchema)
                        End If
                    Case TipoDataTable.TouchPulsante
                        If IO.File.Exists(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\TouchPulsante.xml") Then
                            MyData.ReadXml(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\TouchPulsante.xml", XmlReadMode.ReadSchema)
                        End If
                    Case TipoDataTable.ListiniPrezziT
                        If IO.File.Exists(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\ListiniPrezziT.xml") Then
                            MyData.ReadXml(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\ListiniPrezziT.xml", XmlReadMode.ReadSchema)
                        End If
                    Case TipoDataTable.ListiniPrezziD
                        If IO.File.Exists(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\ListiniPrezziD.xml") Then
                            MyData.ReadXml(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\ListiniPrezziD.xml", XmlReadMode.ReadSchema)
                        End If
                End Select
                ' The summary is logged on every path that gets this far, including when no file
                ' was read and the table count is 0.
                MyLog.SystemWarnig("FilesManager", "Importazione dei dati da XML per l'elemento: " & Convert.ToString(tipo) & " con tot. tabelle " & MyData.Tables.Count.ToString, Nothing)
                If MyData.Tables.Count > 0 Then
                    ' Only Tables(0) is returned, so any further tables defined in the file's
                    ' schema never reach the caller.
                    Return MyData.Tables(0)
                Else
                    Return Nothing
                End If
            Catch ex As Exception
                MyLog.SystemWarnig("FilesManager", "Errore nell' importazione dei dati da XML per l'elemento: " & Convert.ToString(tipo), ex)
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Selects which XML file caricaDataTable reads from the Negozio.IDNegozio import folder.
        ''' The underlying integer values follow declaration order starting at 0, so inserting a
        ''' member shifts the values of every member after it.
        ''' </summary>
        Public Enum TipoDataTable
            Trasferimenti
            DesVar
            Negozi
            PossessoriNegozi
            MarchiNegozio
            OperatoriNegozio
            StagioniNegozio
            Giacenze
            Articoli
            BarCode
            Scontrini
            Tirella
            Options
            Spezzato
            MovimentiInventario
            Fatture
            FattureT
            Iva
            ScontriniPromo
            Fidelity
            Promozione
            BuonoSconto
            MovimentiFidelity
            PromozioniFidelity
            PromoArticoliT
            PromoArticoliD
            BarCodeEliminati
            KitArticolo
            TouchCategoria
            TouchStile
            TouchPulsante
            ListiniPrezziT
            ListiniPrezziD
        End Enum

        Public Sub cancellaFilesImportazione(ByVal Negozio As Manager.NegoziManager.Negozio)
            ' Deletes a fixed set of import files in order. File.Delete does nothing for a missing
            ' file, so an absent file is not an error, but a missing Negozio.IDNegozio folder or a
            ' locked file throws, stops the remaining deletions, and is only logged. Optional
            ' files read by caricaDataTable other than ScontriniPromo.xml and Fatture.xml, such as
            ' Promozioni.xml or Fidelity.xml, are not deleted here and stay until getFTPFiles
            ' recreates the folder.
            Try
                File.Delete(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\MarchiNegozio.xml")
                File.Delete(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\Articoli.xml")
                File.Delete(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\BarCode.xml")
                File.Delete(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\DesVar.xml")
                File.Delete(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\Giacenze.xml")
                File.Delete(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\Negozi.xml")
                File.Delete(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\Operatori.xml")
                File.Delete(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\Stagioni.xml")
                File.Delete(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\PossessoriNegozi.xml")
                File.Delete(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\Scontrini.xml")
                File.Delete(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\Tirella.xml")
                File.Delete(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\Trasferimenti.xml")
                File.Delete(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\Spezzato.xml")
                File.Delete(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\Options.xml")
                File.Delete(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\MovInv.xml")
                File.Delete(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\Iva.xml")
                File.Delete(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\Fatture.xml")
                Try
                    ' ScontriniPromo.xml has its own guard, so a failure on it is ignored rather
                    ' than logged and cannot skip anything, since it is the last delete.
                    File.Delete(mFilesDstPath & "IN_Negozi\" & Negozio.IDNegozio & "\ScontriniPromo.xml")
                Catch ex As Exception

                End Try
            Catch ex As Exception
                MyLog.SystemError("FilesManager", "Errore in cancellazione file di importazione.", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Server makes getFTPFiles and delFTPFiles use /OUT/ and putFTPFiles use /IN/, and Client
        ''' reverses both, so each side downloads from the folder the other side uploads to.
        ''' </summary>
        Public Enum TipoChiamante
            Client
            Server
        End Enum

    End Class

End Namespace
