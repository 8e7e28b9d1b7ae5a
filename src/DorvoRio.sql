-- DorvoRio database schema (SQL Server 2017 T-SQL, batches separated by GO).
-- Creates every table and view the program reads and writes, the functions and the procedure it
-- calls, and the few rows a fresh installation needs before its first start. Column names, types
-- and identities follow the program's own SQL, typed DataSets, TableAdapters and LINQ entities.
-- Run it once on an empty database (README: "Database").

-- ===================================================================== master data

-- The shops' copy of an article (ArticoliManager's insert of the rows the head office sends) leaves
-- out StampaInStagione and CMP, which the article reads as numbers: 0, a new article's StampaInStagione
-- and its CMP when it has no cost.
CREATE TABLE Articolo (
    IDArticolo nvarchar(50) NOT NULL PRIMARY KEY,
    Articolo nvarchar(50) NULL,
    Taglia nvarchar(5) NULL,
    Colore nvarchar(5) NULL,
    Descrizione nvarchar(100) NULL,
    Gruppo nvarchar(10) NULL,
    Famiglia nvarchar(10) NULL,
    Sesso nvarchar(5) NULL,
    Linea nvarchar(10) NULL,
    Tipologia nvarchar(10) NULL,
    Continuativo nvarchar(5) NULL,
    Fascia nvarchar(5) NULL,
    Reparto nvarchar(5) NULL,
    Tema nvarchar(5) NULL,
    Occasione nvarchar(50) NULL,
    Costo decimal(18,4) NULL,
    Prezzo decimal(18,4) NULL,
    Stato nvarchar(10) NULL,
    Tipo nvarchar(50) NULL,
    DataIns datetime NULL,
    UserIns nvarchar(50) NULL,
    DataMod datetime NULL,
    UserMod nvarchar(50) NULL,
    Anno nvarchar(5) NULL,
    Azione nvarchar(50) NULL,
    Collezione nvarchar(5) NULL,
    DataUltimoPrezzo datetime NULL,
    Marchio nvarchar(5) NULL,
    NumStagione nvarchar(5) NULL,
    Prezzo1 decimal(18,4) NULL,
    Prezzo2 decimal(18,4) NULL,
    Prezzo3 decimal(18,4) NULL,
    Prezzo4 decimal(18,4) NULL,
    Prezzo5 decimal(18,4) NULL,
    Stagione nvarchar(5) NULL,
    Uscita nvarchar(5) NULL,
    StatoPrezzo nvarchar(10) NULL,
    LockArticolo nvarchar(10) NULL,
    Categoria int NULL,
    StatoPrezzoClient nvarchar(10) NULL,
    StampaInStagione int NOT NULL DEFAULT 0,
    CMP decimal(18,4) NOT NULL DEFAULT 0,
    Iva nvarchar(50) NULL,
    TipoCodice nvarchar(5) NULL,
    Fornitore nvarchar(5) NULL,
    Modello nvarchar(5) NULL,
    Composizione nvarchar(5) NULL,
    Note1 nvarchar(100) NULL,
    Note2 nvarchar(100) NULL,
    Um nvarchar(5) NULL
)
GO

-- Filled by INSERT INTO _articoloEliminato SELECT Articolo.*, barcode, user, date text
-- (ArticoliManager): Articolo's columns in the same order, then the three extra ones.
CREATE TABLE _articoloEliminato (
    IDArticolo nvarchar(50) NOT NULL,
    Articolo nvarchar(50) NULL,
    Taglia nvarchar(5) NULL,
    Colore nvarchar(5) NULL,
    Descrizione nvarchar(100) NULL,
    Gruppo nvarchar(10) NULL,
    Famiglia nvarchar(10) NULL,
    Sesso nvarchar(5) NULL,
    Linea nvarchar(10) NULL,
    Tipologia nvarchar(10) NULL,
    Continuativo nvarchar(5) NULL,
    Fascia nvarchar(5) NULL,
    Reparto nvarchar(5) NULL,
    Tema nvarchar(5) NULL,
    Occasione nvarchar(50) NULL,
    Costo decimal(18,4) NULL,
    Prezzo decimal(18,4) NULL,
    Stato nvarchar(10) NULL,
    Tipo nvarchar(50) NULL,
    DataIns datetime NULL,
    UserIns nvarchar(50) NULL,
    DataMod datetime NULL,
    UserMod nvarchar(50) NULL,
    Anno nvarchar(5) NULL,
    Azione nvarchar(50) NULL,
    Collezione nvarchar(5) NULL,
    DataUltimoPrezzo datetime NULL,
    Marchio nvarchar(5) NULL,
    NumStagione nvarchar(5) NULL,
    Prezzo1 decimal(18,4) NULL,
    Prezzo2 decimal(18,4) NULL,
    Prezzo3 decimal(18,4) NULL,
    Prezzo4 decimal(18,4) NULL,
    Prezzo5 decimal(18,4) NULL,
    Stagione nvarchar(5) NULL,
    Uscita nvarchar(5) NULL,
    StatoPrezzo nvarchar(10) NULL,
    LockArticolo nvarchar(10) NULL,
    Categoria int NULL,
    StatoPrezzoClient nvarchar(10) NULL,
    StampaInStagione int NULL,
    CMP decimal(18,4) NULL,
    Iva nvarchar(50) NULL,
    TipoCodice nvarchar(5) NULL,
    Fornitore nvarchar(5) NULL,
    Modello nvarchar(5) NULL,
    Composizione nvarchar(5) NULL,
    Note1 nvarchar(100) NULL,
    Note2 nvarchar(100) NULL,
    Um nvarchar(5) NULL,
    Barcode nvarchar(50) NULL,
    Utente nvarchar(50) NULL,
    DataEliminazione nvarchar(50) NULL
)
GO

CREATE TABLE Barcode (
    IDBarcode int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Barcode nvarchar(50) NULL,
    IDArticolo nvarchar(50) NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL
)
GO

CREATE TABLE BarcodeEliminati (
    IDBarcode int NULL,
    Barcode nvarchar(50) NULL,
    IDArticolo nvarchar(50) NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL,
    UserDel nvarchar(50) NULL,
    DataDel datetime NULL
)
GO

CREATE TABLE Spezzato (
    IDSpezzato int NOT NULL PRIMARY KEY,
    IDArticolo nvarchar(50) NULL,
    Descrizione nvarchar(100) NULL,
    Costo decimal(18,4) NULL,
    Prezzo decimal(18,4) NULL,
    Prezzo1 decimal(18,4) NULL,
    Prezzo2 decimal(18,4) NULL,
    Prezzo3 decimal(18,4) NULL,
    Prezzo4 decimal(18,4) NULL,
    Prezzo5 decimal(18,4) NULL,
    Quantita decimal(18,4) NULL,
    Categoria int NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL
)
GO

CREATE TABLE KitArticolo (
    Kit nvarchar(50) NULL,
    Barcode nvarchar(50) NULL,
    IDArticolo nvarchar(50) NULL,
    Qta decimal(18,4) NULL,
    Sconto decimal(18,4) NULL,
    Deduzione decimal(18,4) NULL,
    Prezzo decimal(18,4) NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL
)
GO

-- Only deleted by article (ArticoliManager); kept for that DELETE.
CREATE TABLE Listino (
    IDArticolo nvarchar(50) NULL
)
GO

CREATE TABLE ModificaPrezzi (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Tipologia nvarchar(10) NULL,
    IDT int NULL,
    IDD int NULL,
    IDArticolo nvarchar(50) NULL,
    PrezzoOriginale decimal(18,4) NULL,
    Sconto int NULL,
    PrezzoAggiornato decimal(18,4) NULL,
    DataIns datetime NULL,
    UserIns nvarchar(50) NULL
)
GO

CREATE TABLE ModifichePrezzi (
    IDArticolo nvarchar(50) NULL,
    IDNegozio nvarchar(50) NULL,
    UltimoPrezzo decimal(18,4) NULL,
    NuovoPrezzo decimal(18,4) NULL,
    Attivo int NULL,
    DataMod datetime NULL
)
GO

-- Keeps ModifichePrezzi in step with the articles' prices for 'Prezzi Aggiornati' (viewArticoli.Comandi), which
-- prints, shop by shop, a label for each article whose price changed since the last print: when an
-- article's Prezzo changes, each shop's row of it takes the new price (NuovoPrezzo) and the time
-- (DataMod); a shop with no row yet gets one, with the price before the change as the one last printed
-- (UltimoPrezzo, which the print moves on to NuovoPrezzo).
CREATE TRIGGER dbo.trgArticoloModifichePrezzi ON Articolo
AFTER UPDATE
AS
BEGIN
    SET NOCOUNT ON
    UPDATE M SET NuovoPrezzo = i.Prezzo, DataMod = GETDATE()
    FROM ModifichePrezzi AS M
         INNER JOIN inserted AS i ON M.IDArticolo = i.IDArticolo
         INNER JOIN deleted AS d ON d.IDArticolo = i.IDArticolo
    WHERE i.Prezzo <> d.Prezzo
    INSERT INTO ModifichePrezzi (IDArticolo, IDNegozio, UltimoPrezzo, NuovoPrezzo, Attivo, DataMod)
    SELECT i.IDArticolo, N.IDNegozio, d.Prezzo, i.Prezzo, 1, GETDATE()
    FROM inserted AS i
         INNER JOIN deleted AS d ON d.IDArticolo = i.IDArticolo
         CROSS JOIN Negozio AS N
    WHERE i.Prezzo <> d.Prezzo
      AND NOT EXISTS (SELECT 1 FROM ModifichePrezzi AS M WHERE M.IDArticolo = i.IDArticolo AND M.IDNegozio = N.IDNegozio)
END
GO

-- Generic code table (Chiave: GRP, LIN, REP, FAM, MAR, RAV, TIP, STAGIONEMETEO, STAGIONECOMM, FAS,
-- OCC, SES, TAGLIA, COLORE, CAUSALE, MOD, COM ...). New rows from the definitions grid get their ID
-- from the database.
CREATE TABLE Desvar (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Chiave nvarchar(50) NULL,
    Codice nvarchar(50) NULL,
    Descrizione nvarchar(100) NULL,
    Sequenza int NULL,
    Lingue nvarchar(50) NULL,
    Note nvarchar(250) NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL
)
GO

-- Lookup tables refilled from Desvar (SyncManager.caricaTabelleDaDesVar).
CREATE TABLE tblGruppo (Codice nvarchar(50) NULL, Descrizione nvarchar(100) NULL)
GO
CREATE TABLE tblLinea (Codice nvarchar(50) NULL, Descrizione nvarchar(100) NULL)
GO
CREATE TABLE tblReparto (Codice nvarchar(50) NULL, Descrizione nvarchar(100) NULL)
GO
CREATE TABLE tblFamiglia (Codice nvarchar(50) NULL, Descrizione nvarchar(100) NULL)
GO
CREATE TABLE tblMarchio (Codice nvarchar(50) NULL, Descrizione nvarchar(100) NULL)
GO
CREATE TABLE tblAzioneVendita (Codice nvarchar(50) NULL, Descrizione nvarchar(100) NULL)
GO
CREATE TABLE tblTipologia (Codice nvarchar(50) NULL, Descrizione nvarchar(100) NULL)
GO
CREATE TABLE tblStagione (Codice nvarchar(50) NULL, Descrizione nvarchar(100) NULL)
GO
CREATE TABLE tblCollezione (Codice nvarchar(50) NULL, Descrizione nvarchar(100) NULL)
GO
CREATE TABLE tblFascia (Codice nvarchar(50) NULL, Descrizione nvarchar(100) NULL)
GO
CREATE TABLE tblOccasioneUso (Codice nvarchar(50) NULL, Descrizione nvarchar(100) NULL)
GO
CREATE TABLE tblSesso (Codice nvarchar(50) NULL, Descrizione nvarchar(100) NULL)
GO
CREATE TABLE tblTaglia (Codice nvarchar(50) NULL, Descrizione nvarchar(100) NULL, Sequenza int NULL)
GO
CREATE TABLE tblColore (Codice nvarchar(50) NULL, Descrizione nvarchar(100) NULL, Sequenza int NULL)
GO

-- Delivery-note reasons, built from Desvar 'CAUSALE' rows and the flags packed in Lingue.
CREATE TABLE tblCausaleBolle (
    Codice nvarchar(50) NULL,
    Descrizione nvarchar(100) NULL,
    Sequenza int NULL,
    TipoImporto nvarchar(2) NULL,
    StampaImporto bit NULL,
    Fattura bit NULL,
    CaricaPL bit NULL,
    CreaFilePL bit NULL,
    DatiDDTInRiga bit NULL
)
GO

-- VAT rates. prc_iva is decimal so that 100/(100+prc_iva) is not an integer division.
CREATE TABLE tblIva (
    cod_iva nvarchar(50) NOT NULL PRIMARY KEY,
    des_iva nvarchar(100) NULL,
    prc_iva decimal(18,4) NULL,
    prc_indetraibile decimal(18,4) NULL,
    flg_iva_esente int NULL,
    flg_plafond int NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL
)
GO

-- Key/value rows: Chiave 0 holds the report period (read and only updated by the period reports),
-- 1 the program version, 2 the trial start.
CREATE TABLE tblAppoggioFiltri (
    Chiave int NOT NULL PRIMARY KEY,
    DataInf datetime NULL,
    DataSup datetime NULL,
    Descrizione nvarchar(100) NULL
)
GO

-- Application counters (ContatoreManager): one row per key.
CREATE TABLE Contatore (
    IDContatore nvarchar(50) NOT NULL PRIMARY KEY,
    Valore int NULL
)
GO

-- Invoice numbering, one row per shop and year (ContatoreFattureDataSet's key).
CREATE TABLE ContatoreFatture (
    Anno int NOT NULL,
    IDCliente int NULL,
    IDNegozio nvarchar(10) NOT NULL,
    Prefisso nvarchar(10) NULL,
    Progressivo int NULL,
    Lunghezza int NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL,
    PRIMARY KEY (IDNegozio, Anno)
)
GO

-- ===================================================================== customers, shops, users

-- Customers and suppliers (Tipo 'F'); ClientiManager gives a new customer MAX + 1, the sync keeps
-- the ID received from head office.
CREATE TABLE Cliente (
    IDCliente int NOT NULL PRIMARY KEY,
    RagioneSociale nvarchar(150) NULL,
    PIva nvarchar(20) NULL,
    Indirizzo nvarchar(100) NULL,
    Citta nvarchar(50) NULL,
    Provincia nvarchar(5) NULL,
    CAP nvarchar(10) NULL,
    Paese nvarchar(50) NULL,
    Telefono nvarchar(50) NULL,
    Fax nvarchar(50) NULL,
    EMail nvarchar(100) NULL,
    IndirizzoDestMerce nvarchar(100) NULL,
    CittaDestMerce nvarchar(50) NULL,
    ProvinciaDestMerce nvarchar(5) NULL,
    CAPDestMerce nvarchar(10) NULL,
    PaeseDestMerce nvarchar(50) NULL,
    Note nvarchar(250) NULL,
    Note1 nvarchar(250) NULL,
    Codice nvarchar(50) NULL,
    Tipo nvarchar(5) NULL,
    CodiceFiscale nvarchar(20) NULL,
    Iva nvarchar(50) NULL,
    Pagamento nvarchar(100) NULL,
    CapitaleSociale nvarchar(50) NULL,
    IscrizioneRegistro nvarchar(100) NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL
)
GO

CREATE TABLE Negozio (
    IDNegozio nvarchar(10) NOT NULL PRIMARY KEY,
    IDCliente int NULL,
    Descrizione nvarchar(150) NULL,
    Indirizzo nvarchar(100) NULL,
    Citta nvarchar(50) NULL,
    CAP nvarchar(10) NULL,
    Provincia nvarchar(5) NULL,
    Paese nvarchar(50) NULL,
    Telefono nvarchar(50) NULL,
    Fax nvarchar(50) NULL,
    Mail nvarchar(100) NULL,
    Referente nvarchar(100) NULL,
    Selezionato int NULL,
    ExportWeb int NULL,
    Disabilitato int NULL,
    Iva nvarchar(50) NULL,
    Lingua nvarchar(10) NULL,
    DataInvioAServer datetime NULL,
    DataRicezioneDaServer datetime NULL,
    DataStartUP datetime NULL,
    SyncDradetix datetime NULL,
    SyncFCDradetix datetime NULL,
    SyncCS int NULL,
    SostituitoDa nvarchar(10) NULL,
    SostituitoIl datetime NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL
)
GO

CREATE TABLE MarchioNegozio (
    IDNegozio nvarchar(10) NULL,
    IDMarchio int NULL
)
GO

-- Operators are numbered per shop (NegoziManager: MAX + 1 of the shop, or the ID received from
-- head office); the reports join them on IDNegozio and IDOperatore.
CREATE TABLE Operatore (
    IDOperatore int NOT NULL,
    IDNegozio nvarchar(10) NOT NULL,
    Commesso nvarchar(50) NULL,
    Codice nvarchar(50) NULL,
    Password nvarchar(50) NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL,
    PRIMARY KEY (IDNegozio, IDOperatore)
)
GO

-- Program users; Tipo holds the CurrentUser.TipoUtente name (amministratore, operatore).
CREATE TABLE Utente (
    Nome nvarchar(50) NOT NULL PRIMARY KEY,
    Descrizione nvarchar(100) NULL,
    Password nvarchar(50) NULL,
    Tipo nvarchar(20) NULL,
    IDNegozio nvarchar(10) NULL
)
GO

CREATE TABLE Stagione (
    IDStagione int NOT NULL PRIMARY KEY,
    IDNegozio nvarchar(10) NULL,
    DataInizio datetime NULL,
    DataFine datetime NULL,
    Anno nvarchar(5) NULL,
    Stagione nvarchar(5) NULL,
    Nota1 nvarchar(255) NULL,
    Nota2 nvarchar(255) NULL,
    Nota3 nvarchar(255) NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL
)
GO

-- Which shop may see which row of another table (Tabella + Chiave).
CREATE TABLE Accesso (
    Tabella nvarchar(50) NULL,
    Chiave int NULL,
    IDNegozio nvarchar(10) NULL,
    Accesso int NULL
)
GO

CREATE TABLE CANCELLAZIONI (
    IDNegozio nvarchar(10) NULL
)
GO

CREATE TABLE GruppiTaglie (
    NomeGruppo nvarchar(50) NULL,
    Taglie nvarchar(250) NULL,
    FiltriJanus nvarchar(max) NULL,
    Negozio nvarchar(10) NULL,
    Stagione nvarchar(10) NULL,
    FiltroSQL nvarchar(250) NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL
)
GO

CREATE TABLE GruppoWeb (
    Gruppo nvarchar(20) NULL,
    Cliente nvarchar(20) NULL,
    Descrizione nvarchar(50) NULL,
    Sequenza int NULL
)
GO

CREATE TABLE GruppoWebMarchio (
    Gruppo nvarchar(20) NULL,
    Cliente nvarchar(20) NULL,
    Marchio nvarchar(5) NULL
)
GO

CREATE TABLE GruppoWebNegozio (
    Gruppo nvarchar(20) NULL,
    Cliente nvarchar(20) NULL,
    Negozio nvarchar(10) NULL,
    Sequenza int NULL
)
GO

-- ===================================================================== stock and movements

-- Column order is fixed by INSERT INTO Giacenza SELECT ... (viewInventario) and
-- INSERT INTO tmpStartUP SELECT * FROM Giacenza (SyncManager).
CREATE TABLE Giacenza (
    IDArticolo nvarchar(50) NOT NULL,
    IDNegozio nvarchar(10) NOT NULL,
    Ordinato decimal(18,4) NULL,
    PackingList decimal(18,4) NULL,
    CaricoBolleServer decimal(18,4) NULL,
    ScaricoBolleServer decimal(18,4) NULL,
    CaricoScontriniServer decimal(18,4) NULL,
    ScaricoScontriniServer decimal(18,4) NULL,
    CaricoBolleClient decimal(18,4) NULL,
    ScaricoBolleClient decimal(18,4) NULL,
    CaricoScontriniClient decimal(18,4) NULL,
    ScaricoScontriniClient decimal(18,4) NULL,
    CaricoRettifica decimal(18,4) NULL,
    ScaricoRettifica decimal(18,4) NULL,
    GiacenzaTotale decimal(18,4) NULL,
    DataAggTotaleGiacenza datetime NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL
)
GO

-- Work copy of one shop's Giacenza rows for the start-up export (same columns, same order).
CREATE TABLE tmpStartUP (
    IDArticolo nvarchar(50) NOT NULL,
    IDNegozio nvarchar(10) NOT NULL,
    Ordinato decimal(18,4) NULL,
    PackingList decimal(18,4) NULL,
    CaricoBolleServer decimal(18,4) NULL,
    ScaricoBolleServer decimal(18,4) NULL,
    CaricoScontriniServer decimal(18,4) NULL,
    ScaricoScontriniServer decimal(18,4) NULL,
    CaricoBolleClient decimal(18,4) NULL,
    ScaricoBolleClient decimal(18,4) NULL,
    CaricoScontriniClient decimal(18,4) NULL,
    ScaricoScontriniClient decimal(18,4) NULL,
    CaricoRettifica decimal(18,4) NULL,
    ScaricoRettifica decimal(18,4) NULL,
    GiacenzaTotale decimal(18,4) NULL,
    DataAggTotaleGiacenza datetime NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL
)
GO

-- One row per stock movement; CodiceDocumento/RigaDocumento point at the document
-- (TipoDocumento Scontrino, PackingList, PackingListBL, Bolla, Rettifica ...).
CREATE TABLE Movimento (
    IDMovimento int NOT NULL PRIMARY KEY,
    IDNegozio nvarchar(10) NULL,
    IDArticolo nvarchar(50) NULL,
    Quantita decimal(18,4) NULL,
    Data datetime NULL,
    TipoMovimento nvarchar(50) NULL,
    CodiceDocumento int NULL,
    TipoDocumento nvarchar(50) NULL,
    Prezzo decimal(18,4) NULL,
    Costo decimal(18,4) NULL,
    Stagione nvarchar(5) NULL,
    Anno nvarchar(5) NULL,
    rptPackingList decimal(18,4) NULL,
    rptCarico decimal(18,4) NULL,
    rptScarico decimal(18,4) NULL,
    rptDisponibilita decimal(18,4) NULL,
    rptDisponibilitaCostoImponibile decimal(18,4) NULL,
    rptDisponibilitaCostoIvato decimal(18,4) NULL,
    rptVenduto decimal(18,4) NULL,
    rptVendutoPrezzoIvato decimal(18,4) NULL,
    rptVendutoPrezzoImponibile decimal(18,4) NULL,
    rptVendutoCostoImponibile decimal(18,4) NULL,
    rptVendutoCostoIvato decimal(18,4) NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL,
    FasciaPrezzo int NULL,
    Categoria int NULL,
    Peso decimal(18,4) NULL,
    RigaDocumento int NULL,
    Causale nvarchar(10) NULL,
    PercIva decimal(18,4) NULL
)
GO

-- Manual stock movements (header and rows).
CREATE TABLE MOMAT (
    IDMOMAT int NOT NULL PRIMARY KEY,
    Data datetime NULL,
    NumeroMovimento nvarchar(10) NULL,
    IDNegozio nvarchar(10) NULL,
    Anno nvarchar(5) NULL,
    Stagione nvarchar(5) NULL,
    Note1 nvarchar(50) NULL,
    Note2 nvarchar(50) NULL,
    Note3 nvarchar(50) NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL,
    IDOperatore int NULL
)
GO

CREATE TABLE MOMAD (
    IDMOMAD int NOT NULL PRIMARY KEY,
    IDMOMAT int NULL,
    IDArticolo nvarchar(50) NULL,
    TipoAzione nvarchar(10) NULL,
    Quantita decimal(18,4) NULL,
    Valore decimal(18,4) NULL,
    AnnoAn nvarchar(5) NULL,
    StagioneAn nvarchar(5) NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL,
    Categoria int NULL,
    Peso decimal(18,4) NULL
)
GO

-- Inventory counts. Column order is fixed by INSERT INTO MovimentiInventario SELECT ...
-- (viewInventario), which leaves out the identity IDMovInv.
CREATE TABLE MovimentiInventario (
    IDMovInv int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    IDNegozio nvarchar(10) NULL,
    IDInventario int NULL,
    DescInv nvarchar(255) NULL,
    IDArticolo nvarchar(50) NULL,
    BarCode nvarchar(50) NULL,
    Codice nvarchar(50) NULL,
    TG nvarchar(10) NULL,
    CL nvarchar(10) NULL,
    Descrizione nvarchar(100) NULL,
    Prezzo decimal(18,4) NULL,
    Quantita int NULL,
    GiacenzaInData int NULL,
    SyncCS nvarchar(10) NULL,
    StagioneAcq nvarchar(10) NULL,
    chkQtaOK int NULL,
    Anno nvarchar(5) NULL,
    Stagione nvarchar(5) NULL
)
GO

-- ===================================================================== till receipts

CREATE TABLE ScontrinoT (
    IDScontrinoTServer int NOT NULL PRIMARY KEY,
    IDScontrinoTClient int NULL,
    IDNegozio nvarchar(10) NULL,
    IDOperatore int NULL,
    NumeroScontrinoCassa int NULL,
    NumeroCassa int NULL,
    Data datetime NULL,
    Sconto decimal(18,4) NULL,
    Deduzione decimal(18,4) NULL,
    Totale decimal(18,4) NULL,
    TotaleVersato decimal(18,4) NULL,
    Resto decimal(18,4) NULL,
    TipoPagamento nvarchar(20) NULL,
    Stato nvarchar(5) NULL,
    CodiceCard nvarchar(50) NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL,
    FasciaPrezzo int NULL,
    SyncCS nvarchar(10) NULL,
    Anno nvarchar(5) NULL,
    Stagione nvarchar(5) NULL,
    IDCliente int NULL,
    VersatoCONT decimal(18,4) NULL,
    VersatoPOS decimal(18,4) NULL,
    VersatoCARTA decimal(18,4) NULL,
    VersatoASSEGNI decimal(18,4) NULL,
    VersatoALTRO decimal(18,4) NULL,
    Note nvarchar(250) NULL,
    Chiusura int NULL,
    CodLotteria nvarchar(50) NULL
)
GO

-- IDScontrinoDServer comes from the counter ScontrinoD (ContatoreManager).
CREATE TABLE ScontrinoD (
    IDScontrinoDServer int NOT NULL PRIMARY KEY,
    IDScontrinoDClient int NULL,
    IDScontrinoTServer int NULL,
    IDArticolo nvarchar(50) NULL,
    Prezzo decimal(18,4) NULL,
    Quantita decimal(18,4) NULL,
    Sconto decimal(18,4) NULL,
    Deduzione decimal(18,4) NULL,
    Importo decimal(18,4) NULL,
    TipoAzione nvarchar(5) NULL,
    Note nvarchar(255) NULL,
    SyncCS nvarchar(10) NULL,
    Stato nvarchar(5) NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL,
    Categoria int NULL,
    Peso decimal(18,4) NULL,
    CostoAn decimal(18,4) NULL,
    PrezzoAn decimal(18,4) NULL,
    FasciaPrezzo int NULL,
    PrezzoFascia decimal(18,4) NULL,
    AnnoAn nvarchar(5) NULL,
    StagioneAn nvarchar(5) NULL,
    IVA nvarchar(50) NULL,
    IDOperatore int NULL,
    ImportoVenduto decimal(18,4) NULL,
    ImportoReso decimal(18,4) NULL,
    ImportoOmaggi decimal(18,4) NULL
)
GO

CREATE TABLE ScontrinoT_Promo (
    IDScontrinoTServer int NOT NULL,
    Tipo nvarchar(20) NULL,
    Circuito nvarchar(20) NULL,
    Codice nvarchar(50) NULL,
    Sconto decimal(18,4) NULL,
    Note nvarchar(250) NULL,
    SyncCS nvarchar(10) NULL,
    IDPromo int NULL
)
GO

-- Which original receipt a returned line comes from.
CREATE TABLE ScontrinoD_DatiReso (
    IDScontrinoDServer int NULL,
    IDNegozio nvarchar(10) NULL,
    NumeroCassaScOrigine int NULL,
    DataScOrigine datetime NULL,
    NumeroScOrigine int NULL,
    NumChiusuraScOrigine int NULL,
    MatricolaRTScOrigine nvarchar(50) NULL
)
GO

-- Cash count at closing.
CREATE TABLE Tirella (
    IDTirella int NOT NULL PRIMARY KEY,
    IDNegozio nvarchar(10) NULL,
    Data datetime NULL,
    TotaleCONT decimal(18,4) NULL,
    TotalePOS decimal(18,4) NULL,
    TotaleCARTA decimal(18,4) NULL,
    TotaleASSEGNI decimal(18,4) NULL,
    TotaleALTRO decimal(18,4) NULL,
    ConfermatoCONT decimal(18,4) NULL,
    ConfermatoPOS decimal(18,4) NULL,
    ConfermatoCARTA decimal(18,4) NULL,
    ConfermatoASSEGNI decimal(18,4) NULL,
    ConfermatoALTRO decimal(18,4) NULL,
    Utente nvarchar(50) NULL,
    Note nvarchar(255) NULL,
    SyncCS nvarchar(10) NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL
)
GO

-- Touch-screen till buttons.
CREATE TABLE TouchStile (
    IDStile int NOT NULL PRIMARY KEY,
    Descrizione nvarchar(50) NULL,
    Bold int NULL,
    Italico int NULL,
    Colore int NULL,
    Sfondo int NULL,
    Visibile int NULL,
    Immagine nvarchar(50) NULL,
    Note nvarchar(50) NULL,
    DataIns datetime NULL,
    UserIns nvarchar(50) NULL,
    DataMod datetime NULL,
    UserMod nvarchar(50) NULL
)
GO

CREATE TABLE TouchCategoria (
    IDCategoria int NOT NULL PRIMARY KEY,
    Descrizione nvarchar(50) NULL,
    Sequenza int NULL,
    IDStile int NULL,
    Note nvarchar(50) NULL,
    DataIns datetime NULL,
    UserIns nvarchar(50) NULL,
    DataMod datetime NULL,
    UserMod nvarchar(50) NULL
)
GO

CREATE TABLE TouchPulsante (
    IDPulsante int NOT NULL PRIMARY KEY,
    IDCategoria int NULL,
    Sequenza int NULL,
    IDArticolo nvarchar(50) NULL,
    Descrizione nvarchar(50) NULL,
    Altezza int NULL,
    Larghezza int NULL,
    IDStile int NULL,
    Note nvarchar(50) NULL,
    Coefficente decimal(18,4) NULL,
    Prezzo decimal(18,4) NULL,
    DataIns datetime NULL,
    UserIns nvarchar(50) NULL,
    DataMod datetime NULL,
    UserMod nvarchar(50) NULL
)
GO

-- ===================================================================== transfers and invoices

CREATE TABLE TrasferimentoT (
    IDTrasferimentoTServer int NOT NULL PRIMARY KEY,
    IDTrasferimentoTClient int NULL,
    IDNegozio nvarchar(10) NULL,
    NumeroTrasferimentoNegozio nvarchar(10) NULL,
    DataTrasferimentoNegozio datetime NULL,
    DescrizioneMittente nvarchar(150) NULL,
    IndirizzoMittente nvarchar(100) NULL,
    CittaMittente nvarchar(50) NULL,
    CAPMittente nvarchar(10) NULL,
    ProvinciaMittente nvarchar(5) NULL,
    PaeseMittente nvarchar(50) NULL,
    RagSocialeDestinatario nvarchar(255) NULL,
    PIvaDestinatario nvarchar(20) NULL,
    CFDestinatario nvarchar(20) NULL,
    IndirizzoDestinatario nvarchar(100) NULL,
    CittaDestinatario nvarchar(50) NULL,
    CAPDestinatario nvarchar(10) NULL,
    ProvinciaDestinatario nvarchar(5) NULL,
    PaeseDestinatario nvarchar(50) NULL,
    TelefonoDestinatario nvarchar(50) NULL,
    FaxDestinatario nvarchar(50) NULL,
    IDNegozioDestinazione nvarchar(10) NULL,
    DescrizioneDestinazione nvarchar(150) NULL,
    IndirizzoDestinazione nvarchar(100) NULL,
    CittaDestinazione nvarchar(50) NULL,
    CAPDestinazione nvarchar(10) NULL,
    ProvinciaDestinazione nvarchar(5) NULL,
    PaeseDestinazione nvarchar(50) NULL,
    Mezzo nvarchar(50) NULL,
    Causale nvarchar(50) NULL,
    Porto nvarchar(50) NULL,
    Aspetto nvarchar(50) NULL,
    Colli int NULL,
    Peso decimal(18,4) NULL,
    Anno nvarchar(5) NULL,
    Note nvarchar(250) NULL,
    NumeroBolla nvarchar(10) NULL,
    DataBolla datetime NULL,
    StatoBolla nvarchar(10) NULL,
    AnnoStagione nvarchar(10) NULL,
    Stagione nvarchar(5) NULL,
    SyncCS nvarchar(10) NULL,
    IDClienteDestinazione int NULL,
    Vettore nvarchar(100) NULL,
    DataMailDestinatario datetime NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL
)
GO

-- IDTrasferimentoDServer comes from the counter TrasferimentoD (ContatoreManager).
CREATE TABLE TrasferimentoD (
    IDTrasferimentoDServer int NOT NULL PRIMARY KEY,
    IDTrasferimentoDClient int NULL,
    IDTrasferimentoTServer int NULL,
    Riga int NULL,
    IDArticolo nvarchar(50) NULL,
    Quantita decimal(18,4) NULL,
    Prezzo decimal(18,4) NULL,
    Sconto decimal(18,4) NULL,
    Deduzione decimal(18,4) NULL,
    Importo decimal(18,4) NULL,
    Note nvarchar(255) NULL,
    SyncCS nvarchar(10) NULL,
    Categoria int NULL,
    Peso decimal(18,4) NULL,
    CostoAn decimal(18,4) NULL,
    PrezzoAn decimal(18,4) NULL,
    FasciaPrezzo int NULL,
    PrezzoFascia decimal(18,4) NULL,
    AnnoAn nvarchar(5) NULL,
    StagioneAn nvarchar(5) NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL
)
GO

CREATE TABLE FatturaT (
    IDFatturaTServer int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    IDFatturaTClient int NULL,
    IDCliente int NULL,
    IDNegozio nvarchar(10) NULL,
    Anno int NULL,
    Numero nvarchar(20) NULL,
    Data datetime NULL,
    IDClienteFatt int NULL,
    RagioneSociale nvarchar(150) NULL,
    Indirizzo nvarchar(100) NULL,
    Citta nvarchar(50) NULL,
    CAP nvarchar(10) NULL,
    Provincia nvarchar(5) NULL,
    Paese nvarchar(50) NULL,
    Telefono nvarchar(50) NULL,
    Fax nvarchar(50) NULL,
    PIVA nvarchar(20) NULL,
    CF nvarchar(20) NULL,
    TipoFattura nvarchar(10) NULL,
    NonModificabile int NULL,
    Annullata int NULL,
    DataNonModificabile datetime NULL,
    TotImporto decimal(18,4) NULL,
    TotImponibile decimal(18,4) NULL,
    TotImposta decimal(18,4) NULL,
    TotQta decimal(18,4) NULL,
    TipoPagamento nvarchar(50) NULL,
    IVA nvarchar(50) NULL,
    DocOrigineTipo nvarchar(20) NULL,
    DocOrigineIDDocServer int NULL,
    DocOrigineIDDocClient int NULL,
    Note nvarchar(250) NULL,
    SyncCS nvarchar(10) NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL
)
GO

CREATE TABLE FatturaD (
    IDFatturaDServer int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    IDFatturaTServer int NULL,
    IDFatturaDClient int NULL,
    IDArticolo nvarchar(50) NULL,
    Descrizione nvarchar(100) NULL,
    Sequenza int NULL,
    PrezzoAnagrafica decimal(18,4) NULL,
    Prezzo decimal(18,4) NULL,
    Sconto decimal(18,4) NULL,
    Deduzione decimal(18,4) NULL,
    IVA nvarchar(50) NULL,
    Qta decimal(18,4) NULL,
    Importo decimal(18,4) NULL,
    Imponibile decimal(18,4) NULL,
    ValoreIva decimal(18,4) NULL,
    IDNegozioOrigine nvarchar(10) NULL,
    DocOrigineIDTServer int NULL,
    DocOrigineIDTClient int NULL,
    DocOrigineIDDClient int NULL,
    DocOrigineTipo nvarchar(20) NULL,
    Note nvarchar(250) NULL,
    SyncCS nvarchar(10) NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL
)
GO

-- Sales document read through dsDocumentoDiVendita (DocumentoTableAdapter); ID comes from
-- SCOPE_IDENTITY() after the insert.
CREATE TABLE DocumentoDiVendita (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Prefisso char(2) NULL,
    NumDoc char(10) NULL,
    DataDoc datetime NULL,
    DataModifica datetime NULL,
    LoginModifica varchar(50) NULL,
    NumOr char(10) NULL,
    DataOr datetime NULL,
    DataConsegna datetime NULL,
    IDRifOrdine int NULL,
    IDTipo int NULL,
    Annullato smallint NULL,
    CodNATDoc smallint NULL,
    CodConsegna smallint NULL,
    Calculated bit NULL,
    RAEE bit NULL,
    CodRaee char(13) NULL,
    ALaCarico bit NULL,
    Stampato bit NULL,
    Unione bit NULL,
    CodVet char(3) NULL,
    Vettore1 money NULL,
    Vettore2 money NULL,
    Incaricato varchar(50) NULL,
    DataOraAcc datetime NULL,
    NumColli int NULL,
    Peso money NULL,
    Note varchar(max) NULL,
    PercLivello varchar(5) NULL,
    PercLabel varchar(5) NULL,
    ImportoTotale money NULL,
    CodCliente varchar(50) NULL,
    NomeVettoreCreatePDA varchar(100) NULL,
    DataOraVettoreCreatePDA datetime NULL,
    NomeVettoreClosedPDA varchar(100) NULL,
    DataOraVettoreClosedPDA datetime NULL,
    DataOraVettoreClosingPDA datetime NULL,
    NomeVettoreCollectedPDA varchar(100) NULL,
    DataOraVettoreCollectedPDA datetime NULL,
    NomeMagazzinierePicking varchar(100) NULL,
    DataOraMagazzinieriPicking datetime NULL,
    DataOraClosingMagazzinieri datetime NULL,
    NumeroColli int NULL,
    CheckNome int NULL,
    CodVetInt char(3) NULL,
    RifOfferta varchar(20) NULL,
    TipoEvento int NULL,
    TipoDomicilio int NULL,
    Richieste varchar(255) NULL,
    NumRate int NULL,
    DataRate varchar(255) NULL,
    DataConferma datetime NULL,
    Cons1 char(2) NULL,
    Cons2 char(2) NULL,
    Cons3 char(2) NULL,
    Cons4 char(2) NULL,
    Cons5 char(2) NULL,
    Cons6 char(2) NULL,
    Cons7 char(2) NULL,
    Cons8 char(2) NULL,
    Cons9 char(2) NULL,
    SpeseTrasporto money NULL,
    Trasportato bit NULL
)
GO

-- ===================================================================== orders and packing lists

CREATE TABLE OrdineT (
    IDOrdineT int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    NumOrd nvarchar(10) NULL,
    DataOrd datetime NULL,
    IDNegozio nvarchar(10) NULL,
    Fornitore nvarchar(50) NULL,
    Anno nvarchar(5) NULL,
    Stagione nvarchar(5) NULL,
    Azione nvarchar(20) NULL,
    Marchio nvarchar(5) NULL,
    Collezione nvarchar(50) NULL,
    ScontoOrdine decimal(18,4) NULL,
    TipoCampionario nvarchar(5) NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL
)
GO

CREATE TABLE OrdineD (
    IDOrdineD int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    IDOrdineT int NULL,
    IDArticolo nvarchar(50) NULL,
    BarCode nvarchar(50) NULL,
    Articolo nvarchar(50) NULL,
    Taglia nvarchar(5) NULL,
    Colore nvarchar(5) NULL,
    Descrizione nvarchar(100) NULL,
    Gruppo nvarchar(10) NULL,
    Reparto nvarchar(5) NULL,
    Famiglia nvarchar(10) NULL,
    Quantita decimal(18,4) NULL,
    Costo decimal(18,4) NULL,
    Prezzo decimal(18,4) NULL,
    Sconto decimal(18,4) NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL
)
GO

CREATE TABLE PLT (
    IDPLT int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    IDNegozio nvarchar(10) NULL,
    NumeroViaggio nvarchar(10) NULL,
    FilePL nvarchar(255) NULL,
    Fornitore nvarchar(50) NULL,
    Data datetime NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL
)
GO

CREATE TABLE PLD (
    IDPLD int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    IDPLT int NULL,
    IDArticolo nvarchar(50) NULL,
    CodiceArticolo nvarchar(20) NULL,
    Taglia nvarchar(5) NULL,
    Colore nvarchar(5) NULL,
    Descrizione nvarchar(100) NULL,
    BarCode nvarchar(20) NULL,
    AzioneVendita nvarchar(20) NULL,
    Quantita decimal(18,4) NULL,
    Costo decimal(18,4) NULL,
    Prezzo decimal(18,4) NULL,
    Sconto decimal(18,4) NULL,
    Dataddt datetime NULL,
    Numeroddt nvarchar(10) NULL,
    NumeroOrdine nvarchar(50) NULL,
    Anno nvarchar(5) NULL,
    Stagione nvarchar(5) NULL,
    Collezione nvarchar(50) NULL,
    Marchio nvarchar(5) NULL,
    Gruppo nvarchar(10) NULL,
    Reparto nvarchar(5) NULL,
    Famiglia nvarchar(10) NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL
)
GO

-- Label printing log for order and packing-list rows (Origine 'ORD' or 'PL').
CREATE TABLE TrackPrint (
    Origine nvarchar(20) NULL,
    IDRiga int NULL,
    Qta int NULL,
    Insieme int NULL,
    Note nvarchar(50) NULL,
    DataIns datetime NULL,
    UserIns nvarchar(50) NULL,
    Sconto int NULL,
    PrezzoScontato decimal(18,4) NULL
)
GO

-- Orders and packing lists being drafted (DocumentiDataContext); new headers and rows get their ID
-- from the database and rows are linked to their header through IDT.
CREATE TABLE DocumentiT (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    TipoDocumento nvarchar(10) NULL,
    IDNegozio nvarchar(10) NULL,
    Fornitore nvarchar(50) NULL,
    NumeroDocumento nvarchar(20) NULL,
    DataDocumento datetime NULL,
    NumeroViaggio nvarchar(20) NULL,
    Anno nvarchar(5) NULL,
    Stagione nvarchar(5) NULL,
    Stato nvarchar(10) NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL
)
GO

CREATE TABLE DocumentiD (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    IDT int NULL,
    Articolo nvarchar(50) NULL,
    Taglia nvarchar(5) NULL,
    Colore nvarchar(5) NULL,
    BarCode nvarchar(50) NULL,
    Descrizione nvarchar(100) NULL,
    Marchio nvarchar(5) NULL,
    Reparto nvarchar(5) NULL,
    Gruppo nvarchar(10) NULL,
    Famiglia nvarchar(10) NULL,
    Sesso nvarchar(5) NULL,
    FasciaEta nvarchar(5) NULL,
    Continuativo nvarchar(5) NULL,
    Anno nvarchar(5) NULL,
    Stagione nvarchar(5) NULL,
    Modello nvarchar(5) NULL,
    Composizione nvarchar(5) NULL,
    Costo decimal(18,4) NULL,
    Prezzo decimal(18,4) NULL,
    PrezzoOriginale decimal(18,4) NULL,
    Sconto int NULL,
    Quantita decimal(18,4) NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL
)
GO

-- ===================================================================== price lists, promotions, loyalty

CREATE TABLE ListinoT (
    IDListT int NOT NULL PRIMARY KEY,
    IDNegozio nvarchar(10) NULL,
    Nome nvarchar(50) NULL,
    DaData datetime NULL,
    AData datetime NULL,
    Attivo int NULL,
    Promozione int NULL,
    Priorita int NULL,
    Note nvarchar(250) NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL
)
GO

-- New rows of the price-list editor get their ID from the database (ListinoArticoloManager); the
-- shops' import (ListinoPrezziManager.salvaListinoPrezziD) writes the head office's IDs and leaves out
-- MagPerc, MagVal and PrzOrig, which the editor reads as numbers: 0.
CREATE TABLE ListinoD (
    IDListD int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    IDListT int NULL,
    IDArticolo nvarchar(50) NULL,
    Prezzo decimal(18,4) NOT NULL,
    Sconto decimal(18,4) NULL,
    Deduzione decimal(18,4) NULL,
    DaQta decimal(18,4) NULL,
    AQta decimal(18,4) NULL,
    Attivo int NULL,
    Note nvarchar(250) NULL,
    MagPerc decimal(18,4) NOT NULL DEFAULT 0,
    MagVal decimal(18,4) NOT NULL DEFAULT 0,
    PrzOrig decimal(18,4) NOT NULL DEFAULT 0,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL
)
GO

CREATE TABLE ArticoliPromoT (
    ID int NOT NULL PRIMARY KEY,
    Codice nvarchar(50) NULL,
    Descrizione nvarchar(250) NULL,
    InizioValidita datetime NULL,
    FineValidita datetime NULL,
    Note nvarchar(max) NULL,
    QtaVendita int NULL,
    QtaPromo int NULL,
    PrzVendita decimal(18,4) NULL,
    PrzPromo decimal(18,4) NULL,
    PrzTotVendita decimal(18,4) NULL,
    PrzTotPromo decimal(18,4) NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL,
    Stato int NULL
)
GO

CREATE TABLE ArticoliPromoD (
    ID int NOT NULL PRIMARY KEY,
    IDT int NOT NULL,
    Articolo nvarchar(50) NULL,
    Taglia nvarchar(5) NULL,
    Colore nvarchar(5) NULL,
    Anno nvarchar(5) NULL,
    Stagione nvarchar(5) NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL,
    Stato int NULL
)
GO

-- Till discounts (ScontoDataContext): a discount joins one application row and one filter row.
CREATE TABLE Sconto (
    IDSconto int NOT NULL PRIMARY KEY,
    IDApplicazione int NULL,
    IDFiltro int NULL,
    Attivo int NULL,
    Descrizione nvarchar(100) NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL
)
GO

CREATE TABLE ApplicaSconti (
    IDApplicazione int NOT NULL PRIMARY KEY,
    IDArticolo nvarchar(50) NULL,
    QtaIDArticolo int NULL,
    Articolo nvarchar(50) NULL,
    QtaArticolo int NULL,
    Taglia nvarchar(5) NULL,
    QtaTaglia int NULL,
    Colore nvarchar(5) NULL,
    QtaColore int NULL,
    Gruppo nvarchar(10) NULL,
    QtaGruppo int NULL,
    Famiglia nvarchar(10) NULL,
    QtaFamiglia int NULL,
    Sesso nvarchar(5) NULL,
    QtaSesso int NULL,
    Linea nvarchar(10) NULL,
    QtaLinea int NULL,
    Continuativo nvarchar(5) NULL,
    QtaContinuativo int NULL,
    Fascia nvarchar(5) NULL,
    QtaFascia int NULL,
    Reparto nvarchar(5) NULL,
    QtaReparto int NULL,
    Costo decimal(18,4) NULL,
    QtaCosto int NULL,
    Prezzo decimal(18,4) NULL,
    QtaPrezzo int NULL,
    Anno nvarchar(5) NULL,
    QtaAnno int NULL,
    Stagione nvarchar(5) NULL,
    QtaStagione int NULL,
    Marchio nvarchar(5) NULL,
    QtaMarchio int NULL,
    Categoria int NULL,
    QtaCategoria int NULL,
    Modello nvarchar(5) NULL,
    QtaModello int NULL,
    Composizione nvarchar(5) NULL,
    QtaComposizione int NULL,
    Qta int NULL,
    Sconto decimal(18,4) NULL,
    Descrizione nvarchar(100) NULL,
    Note nvarchar(250) NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL
)
GO

CREATE TABLE FiltroSconti (
    IDFiltro int NOT NULL PRIMARY KEY,
    IDArticolo nvarchar(50) NULL,
    QtaIDArticolo int NULL,
    Articolo nvarchar(50) NULL,
    QtaArticolo int NULL,
    Taglia nvarchar(5) NULL,
    QtaTaglia int NULL,
    Colore nvarchar(5) NULL,
    QtaColore int NULL,
    Gruppo nvarchar(10) NULL,
    QtaGruppo int NULL,
    Famiglia nvarchar(10) NULL,
    QtaFamiglia int NULL,
    Sesso nvarchar(5) NULL,
    QtaSesso int NULL,
    Linea nvarchar(10) NULL,
    QtaLinea int NULL,
    Continuativo nvarchar(5) NULL,
    QtaContinuativo int NULL,
    Fascia nvarchar(5) NULL,
    QtaFascia int NULL,
    Reparto nvarchar(5) NULL,
    QtaReparto int NULL,
    Costo decimal(18,4) NULL,
    QtaCosto int NULL,
    Prezzo decimal(18,4) NULL,
    QtaPrezzo int NULL,
    Anno nvarchar(5) NULL,
    QtaAnno int NULL,
    Stagione nvarchar(5) NULL,
    QtaStagione int NULL,
    Marchio nvarchar(5) NULL,
    QtaMarchio int NULL,
    Categoria int NULL,
    QtaCategoria int NULL,
    Modello nvarchar(5) NULL,
    QtaModello int NULL,
    Composizione nvarchar(5) NULL,
    QtaComposizione int NULL,
    Conteggio int NULL,
    Descrizione nvarchar(100) NULL,
    Note nvarchar(250) NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL
)
GO

CREATE TABLE Promozione (
    IDPromo int NOT NULL PRIMARY KEY,
    Descrizione nvarchar(50) NULL,
    InizioValidita datetime NULL,
    FineValidita datetime NULL,
    PuntiRichiesti decimal(18,4) NULL,
    PuntiPerEuro decimal(18,4) NULL,
    PuntiCompleanno decimal(18,4) NULL,
    EuroPerPunto decimal(18,4) NULL,
    ValoreScontoMax decimal(18,4) NULL,
    PuntiCumulabili int NULL,
    PercentualeSconto decimal(18,4) NULL,
    ValoreSconto decimal(18,4) NULL,
    ScontaSuSingoloAcquisto int NULL,
    AcquistoMinimo decimal(18,4) NULL,
    AcquistoMultiploDi decimal(18,4) NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL
)
GO

CREATE TABLE Fidelity (
    CodiceCard nvarchar(50) NOT NULL,
    CodiceCircuito nvarchar(10) NULL,
    Stato int NULL,
    IDCliente int NULL,
    RagioneSociale nvarchar(150) NULL,
    Indirizzo nvarchar(100) NULL,
    Citta nvarchar(50) NULL,
    Provincia nvarchar(5) NULL,
    CAP nvarchar(10) NULL,
    Paese nvarchar(50) NULL,
    Telefono nvarchar(50) NULL,
    Cellulare nvarchar(50) NULL,
    EMail nvarchar(100) NULL,
    DataNascita datetime NULL,
    Sesso nvarchar(5) NULL,
    Note nvarchar(250) NULL,
    FineValidita datetime NULL,
    SyncCS nvarchar(10) NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL
)
GO

CREATE TABLE PromozioneFidelity (
    IDPromo int NULL,
    CodiceCard nvarchar(50) NULL,
    CodiceCircuito nvarchar(10) NULL,
    Punti decimal(18,4) NULL,
    Valore decimal(18,4) NULL,
    Stato int NULL,
    DataUltimoMovimento datetime NULL,
    SyncCS nvarchar(10) NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL
)
GO

CREATE TABLE MovimentiFidelity (
    IDServer int NULL,
    IDClient int NULL,
    CodiceCard nvarchar(50) NULL,
    CodiceCircuito nvarchar(10) NULL,
    IDPromo int NULL,
    IDNegozio nvarchar(10) NULL,
    IDScontrinoTClient int NULL,
    IDBuono nvarchar(50) NULL,
    TipoMov nvarchar(50) NULL,
    Data datetime NULL,
    Punti decimal(18,4) NULL,
    Valore decimal(18,4) NULL,
    Note nvarchar(250) NULL,
    SyncCS nvarchar(10) NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL
)
GO

CREATE TABLE BuonoSconto (
    CodiceBuono nvarchar(50) NOT NULL PRIMARY KEY,
    CodiceCircuito nvarchar(10) NULL,
    ScontoPercentuale decimal(18,4) NULL,
    ScontoAValore decimal(18,4) NULL,
    EmessoIl datetime NULL,
    EmessoDa nvarchar(50) NULL,
    UtilizzatoIl datetime NULL,
    UtilizzatoA nvarchar(50) NULL,
    Annullato int NULL,
    Note nvarchar(250) NULL,
    SyncCS nvarchar(10) NULL,
    UserIns nvarchar(50) NULL,
    DataIns datetime NULL,
    UserMod nvarchar(50) NULL,
    DataMod datetime NULL
)
GO

-- ===================================================================== logs (written by log4net)

-- ConfigurationFiles\SystemLog4Net.config inserts here.
CREATE TABLE LogSistema (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Data datetime NULL,
    Livello nvarchar(50) NULL,
    Chiamante nvarchar(255) NULL,
    Messaggio nvarchar(4000) NULL,
    Eccezione nvarchar(4000) NULL
)
GO

-- ConfigurationFiles\UserLog4Net.config inserts here with Controllato 0; the main window lists
-- the rows not yet marked Controllato = 1.
CREATE TABLE LogUtente (
    Id int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Data datetime NULL,
    Livello nvarchar(50) NULL,
    Chiamante nvarchar(255) NULL,
    Messaggio nvarchar(4000) NULL,
    Controllato int NULL
)
GO

-- ===================================================================== views

-- Sales movements inside the report period saved in tblAppoggioFiltri (Chiave 0).
CREATE VIEW View_VendutoPerPeriodo
AS
SELECT Movimento.IDMovimento,
       Movimento.rptVenduto,
       Movimento.rptVendutoPrezzoIvato AS VendutoPrezzoIvato,
       Movimento.rptVendutoPrezzoImponibile AS VendutoPrezzoImponibile,
       Movimento.rptVendutoCostoIvato AS VendutoCostoIvato,
       Movimento.rptVendutoCostoImponibile AS VendutoCostoImponibile
FROM Movimento INNER JOIN tblAppoggioFiltri
     ON tblAppoggioFiltri.Chiave = 0
    AND Movimento.Data >= tblAppoggioFiltri.DataInf
    AND Movimento.Data <= tblAppoggioFiltri.DataSup
WHERE Movimento.rptVenduto <> 0
GO

-- Code lists for the order and packing-list editors (DocumentiDataContext).
CREATE VIEW Documenti_Desvar
AS
SELECT Chiave, Codice, Descrizione FROM Desvar
GO

-- ===================================================================== functions and procedures

-- 1 when the file exists on the database server's file system, else 0 (logo and picture reads).
CREATE FUNCTION dbo.fc_FileExists (@path nvarchar(512))
RETURNS int
AS
BEGIN
    DECLARE @result int
    EXEC master.dbo.xp_fileexist @path, @result OUTPUT
    RETURN ISNULL(@result, 0)
END
GO

-- Short description of a sales document: prefix/number and date.
CREATE FUNCTION dbo.Documenti_GetDocInfo (@IDT int)
RETURNS nvarchar(100)
AS
BEGIN
    DECLARE @info nvarchar(100)
    SELECT @info = RTRIM(ISNULL(Prefisso, '')) + '/' + RTRIM(ISNULL(NumDoc, '')) + ' ' + ISNULL(CONVERT(nvarchar(10), DataDoc, 103), '')
    FROM DocumentoDiVendita WHERE ID = @IDT
    RETURN @info
END
GO

-- The sales document with that ID.
CREATE PROCEDURE dbo.Documenti_GetDocRicevuto
    @IDT int
AS
SELECT * FROM DocumentoDiVendita WHERE ID = @IDT
GO

-- Season report: an article that sold more than it had before the season (@qta < 0). The excess
-- -@qta is counted as earlier sales of the same article, size and colour in the shop before
-- @dataDa outside season @anno/@stagione, valued at their average cost (QtaVend, ValVend) and
-- VAT-included price (PrzVend); what those sales cannot cover stays as negative remainder
-- (QtaScar, ValScar).
CREATE FUNCTION dbo.RimanenzaNegativa (@articolo nvarchar(50), @taglia nvarchar(5), @colore nvarchar(5),
                                       @IDNegozio nvarchar(10), @dataDa datetime, @qta numeric(18,4),
                                       @anno nvarchar(5), @stagione nvarchar(5))
RETURNS TABLE
AS
RETURN
SELECT CASE WHEN V.Qta >= -@qta THEN -@qta ELSE V.Qta END AS QtaVend,
       CASE WHEN V.Qta >= -@qta THEN -@qta ELSE V.Qta END * V.CostoUnitario AS ValVend,
       CASE WHEN V.Qta >= -@qta THEN -@qta ELSE V.Qta END * V.PrezzoUnitario AS PrzVend,
       CASE WHEN V.Qta >= -@qta THEN 0 ELSE @qta + V.Qta END AS QtaScar,
       CASE WHEN V.Qta >= -@qta THEN 0 ELSE @qta + V.Qta END * V.CostoUnitario AS ValScar
FROM (SELECT ISNULL(SUM(Movimento.rptVenduto * ISNULL(Movimento.Peso, 1)), 0) AS Qta,
             ISNULL(SUM(Movimento.rptVendutoCostoImponibile) / NULLIF(SUM(Movimento.rptVenduto * ISNULL(Movimento.Peso, 1)), 0), 0) AS CostoUnitario,
             ISNULL(SUM(Movimento.rptVendutoPrezzoIvato) / NULLIF(SUM(Movimento.rptVenduto * ISNULL(Movimento.Peso, 1)), 0), 0) AS PrezzoUnitario
      FROM Movimento INNER JOIN Articolo ON Movimento.IDArticolo = Articolo.IDArticolo
      WHERE Articolo.Articolo = @articolo AND Articolo.Taglia = @taglia AND Articolo.Colore = @colore
        AND Movimento.IDNegozio = @IDNegozio AND Movimento.Data < @dataDa
        AND NOT (Movimento.Anno = @anno AND Movimento.Stagione = @stagione)) AS V
GO

-- Exports for the MicroStrategy sync (exportXMLDataContext). SKUs are article/size/colour (type
-- 'A'); dates travel as yyyy.mm.dd text (style 102), times as hh:mi:ss.

-- A shop's stock at the start of the period (@DaData), with the article's cost; with
-- @SoloQtaDiverseDaZero = 1 only the rows whose stock is not zero.
CREATE FUNCTION dbo.getStockSyncDradetix (@IDNegozio nvarchar(10), @DaData datetime, @FinoA datetime,
                                          @SoloQtaDiverseDaZero int)
RETURNS TABLE
AS
RETURN
SELECT Articolo.Articolo, Articolo.Collezione, Articolo.Taglia, Articolo.Colore, N'A' AS TipoSku,
       SUM(Movimento.Quantita * ISNULL(Movimento.Peso, 1)) AS Giacenza, Articolo.Costo
FROM Movimento INNER JOIN Articolo ON Movimento.IDArticolo = Articolo.IDArticolo
WHERE Movimento.IDNegozio = @IDNegozio AND Movimento.Data < @DaData
GROUP BY Articolo.Articolo, Articolo.Collezione, Articolo.Taglia, Articolo.Colore, Articolo.Costo
HAVING @SoloQtaDiverseDaZero = 0 OR SUM(Movimento.Quantita * ISNULL(Movimento.Peso, 1)) <> 0
GO

-- The start-up stock prepared in tmpStartUP.
CREATE FUNCTION dbo.getStartUP ()
RETURNS TABLE
AS
RETURN
SELECT Articolo.Articolo, Articolo.Collezione, Articolo.Taglia, Articolo.Colore, N'A' AS TipoSku,
       tmpStartUP.GiacenzaTotale AS Quantita, Articolo.Costo, Articolo.Prezzo
FROM tmpStartUP INNER JOIN Articolo ON tmpStartUP.IDArticolo = Articolo.IDArticolo
GO

-- Receipt lines of a shop in the period; Stato is INSERITO, or ELIMINATO for cancelled receipts
-- (EL, AN, CH_EL, CH_AN). Returned lines carry a negative quantity.
CREATE FUNCTION dbo.getSalesSyncDradetix (@IDNegozio nvarchar(10), @DaData datetime, @FinoA datetime)
RETURNS TABLE
AS
RETURN
SELECT CONVERT(nvarchar(10), ScontrinoT.Data, 102) AS Data,
       CASE WHEN REPLACE(ScontrinoT.Stato, 'CH_', '') IN ('EL', 'AN') THEN N'ELIMINATO' ELSE N'INSERITO' END AS Stato,
       ScontrinoT.IDScontrinoTServer AS IDT, ScontrinoD.IDScontrinoDServer AS IDD,
       CONVERT(nvarchar(8), ScontrinoT.Data, 108) AS Tempo,
       ScontrinoT.Totale AS Importo, ScontrinoT.Deduzione AS DeduzioneT, ScontrinoD.Deduzione AS DeduzioneD,
       Articolo.Articolo, Articolo.Collezione, Articolo.Taglia, Articolo.Colore, N'A' AS TipoSku, N'' AS CodiceSku,
       ScontrinoD.Quantita * CASE ScontrinoD.TipoAzione WHEN 'RES' THEN -1 ELSE 1 END AS Quantita,
       ScontrinoD.Prezzo, Articolo.Costo
FROM ScontrinoT INNER JOIN ScontrinoD ON ScontrinoT.IDScontrinoTServer = ScontrinoD.IDScontrinoTServer
     INNER JOIN Articolo ON ScontrinoD.IDArticolo = Articolo.IDArticolo
WHERE ScontrinoT.IDNegozio = @IDNegozio AND ScontrinoT.Data >= @DaData AND ScontrinoT.Data <= @FinoA
GO

-- Loads from outside suppliers (packing lists) of a shop in the period.
CREATE FUNCTION dbo.getMovExtSyncDradetix (@IDNegozio nvarchar(10), @DaData datetime, @FinoA datetime)
RETURNS TABLE
AS
RETURN
SELECT CONVERT(nvarchar(10), Movimento.Data, 102) AS Data,
       PLT.Fornitore AS IDFornitore, ISNULL(Fornitori.RagioneSociale, PLT.Fornitore) AS DescFornitore,
       N'EXT' AS TipoFornitore, PLT.IDPLT AS IDTServer,
       Articolo.Articolo, Articolo.Collezione, Articolo.Taglia, Articolo.Colore, N'A' AS TipoSku,
       Movimento.Quantita, Movimento.Prezzo, Movimento.Costo,
       CONVERT(nvarchar(10), ISNULL(PLD.Dataddt, Movimento.Data), 102) AS DataSpedizione
FROM Movimento INNER JOIN PLT ON Movimento.CodiceDocumento = PLT.IDPLT
     INNER JOIN Articolo ON Movimento.IDArticolo = Articolo.IDArticolo
     LEFT OUTER JOIN PLD ON Movimento.RigaDocumento = PLD.IDPLD
     LEFT OUTER JOIN Cliente AS Fornitori ON PLT.Fornitore = Fornitori.Codice AND Fornitori.Tipo = N'F'
WHERE Movimento.IDNegozio = @IDNegozio AND Movimento.TipoDocumento IN (N'PackingList', N'PackingListBL')
  AND Movimento.Data >= @DaData AND Movimento.Data <= @FinoA
GO

-- The same loads as dates, for the days before the shop's start-up.
CREATE FUNCTION dbo.getPreStartUPSyncDradetix (@IDNegozio nvarchar(10), @DaData datetime, @FinoA datetime)
RETURNS TABLE
AS
RETURN
SELECT CONVERT(datetime, CONVERT(nvarchar(10), Movimento.Data, 112), 112) AS Data,
       PLT.Fornitore AS idFornitore, ISNULL(Fornitori.RagioneSociale, PLT.Fornitore) AS DescFornitore,
       N'EXT' AS TipoFornitore, PLT.IDPLT AS IDTServer,
       Articolo.Articolo, Articolo.Collezione, Articolo.Taglia, Articolo.Colore, N'A' AS TipoSku,
       Movimento.Quantita, Movimento.Prezzo, Movimento.Costo,
       ISNULL(PLD.Dataddt, Movimento.Data) AS DataSpedizione
FROM Movimento INNER JOIN PLT ON Movimento.CodiceDocumento = PLT.IDPLT
     INNER JOIN Articolo ON Movimento.IDArticolo = Articolo.IDArticolo
     LEFT OUTER JOIN PLD ON Movimento.RigaDocumento = PLD.IDPLD
     LEFT OUTER JOIN Cliente AS Fornitori ON PLT.Fornitore = Fornitori.Codice AND Fornitori.Tipo = N'F'
WHERE Movimento.IDNegozio = @IDNegozio AND Movimento.TipoDocumento IN (N'PackingList', N'PackingListBL')
  AND Movimento.Data >= @DaData AND Movimento.Data <= @FinoA
GO

-- Transfers received by a shop from the other shops in the period; the sending shop is the
-- supplier.
CREATE FUNCTION dbo.getMovIntSyncDradetix (@IDNegozio nvarchar(10), @DaData datetime, @FinoA datetime)
RETURNS TABLE
AS
RETURN
SELECT CONVERT(nvarchar(10), Movimento.Data, 102) AS Data,
       TrasferimentoT.IDNegozio AS IDFornitore, ISNULL(Negozio.Descrizione, TrasferimentoT.IDNegozio) AS DescFornitore,
       N'INT' AS TipoFornitore, TrasferimentoT.IDNegozio AS DradetixIDFornitore,
       TrasferimentoT.IDTrasferimentoTServer AS IDTServer,
       Articolo.Articolo, Articolo.Collezione, Articolo.Taglia, Articolo.Colore, N'A' AS TipoSku,
       Movimento.Quantita, Movimento.Prezzo, Movimento.Costo,
       CONVERT(nvarchar(10), ISNULL(TrasferimentoT.DataTrasferimentoNegozio, Movimento.Data), 102) AS DataSpedizione
FROM Movimento INNER JOIN TrasferimentoT ON Movimento.CodiceDocumento = TrasferimentoT.IDTrasferimentoTServer
     INNER JOIN Articolo ON Movimento.IDArticolo = Articolo.IDArticolo
     LEFT OUTER JOIN Negozio ON TrasferimentoT.IDNegozio = Negozio.IDNegozio
WHERE Movimento.IDNegozio = @IDNegozio AND Movimento.TipoDocumento = N'Bolla'
  AND TrasferimentoT.IDNegozio <> @IDNegozio
  AND Movimento.Data >= @DaData AND Movimento.Data <= @FinoA
GO

-- ===================================================================== rows a new installation needs

-- The period reports read the row with Chiave 0 and only ever update it.
INSERT INTO tblAppoggioFiltri (Chiave, DataInf, DataSup, Descrizione)
VALUES (0, CONVERT(datetime, CONVERT(nvarchar(10), GETDATE(), 112), 112), CONVERT(datetime, CONVERT(nvarchar(10), GETDATE(), 112), 112), N'Periodo stampe')
GO

-- The first-run setup asks for the current season among the STAGIONECOMM codes before any screen that
-- defines them can be opened: the two commercial seasons the code maps season letters to
-- (viewCreaOrdine.RigheArticoli: A/I -> AI, P/E -> PE).
INSERT INTO Desvar (Chiave, Codice, Descrizione) VALUES (N'STAGIONECOMM', N'PE', N'Primavera/Estate')
INSERT INTO Desvar (Chiave, Codice, Descrizione) VALUES (N'STAGIONECOMM', N'AI', N'Autunno/Inverno')
GO

-- The weather seasons an article takes (Articolo.Stagione), which the commercial ones group: P and E in
-- PE, A and I in AI (frmNuovoArticolo, viewCreaOrdine.RigheArticoli, PL). The new-article window and the inventory
-- require one; no screen defines them.
INSERT INTO Desvar (Chiave, Codice, Descrizione) VALUES (N'STAGIONEMETEO', N'P', N'Primavera')
INSERT INTO Desvar (Chiave, Codice, Descrizione) VALUES (N'STAGIONEMETEO', N'E', N'Estate')
INSERT INTO Desvar (Chiave, Codice, Descrizione) VALUES (N'STAGIONEMETEO', N'A', N'Autunno')
INSERT INTO Desvar (Chiave, Codice, Descrizione) VALUES (N'STAGIONEMETEO', N'I', N'Inverno')
GO

-- The fidelity cards' circuit: the shop's own (PromozioniManager.circuitoPromo.NEGOZIO), the one a new
-- card takes (frmFidelity).
INSERT INTO Desvar (Chiave, Codice, Descrizione) VALUES (N'CIRCUITOFIDELITY', N'NEGOZIO', N'Negozio')
GO

-- The kinds of a receipt line (ScontrinoManager.TipoVendita) the till lists, sale first: a new line
-- takes the first.
INSERT INTO Desvar (Chiave, Codice, Descrizione, Sequenza) VALUES (N'TIPOAZIONE', N'VEN', N'Vendita', 1)
INSERT INTO Desvar (Chiave, Codice, Descrizione, Sequenza) VALUES (N'TIPOAZIONE', N'RES', N'Reso', 2)
INSERT INTO Desvar (Chiave, Codice, Descrizione, Sequenza) VALUES (N'TIPOAZIONE', N'OMG', N'Omaggio', 3)
INSERT INTO Desvar (Chiave, Codice, Descrizione, Sequenza) VALUES (N'TIPOAZIONE', N'SCA', N'Sconto merce', 4)
GO

-- 'Prezzi Aggiornati' lists the price changes made since the last check, whose date it keeps here
-- (yyyy-MM-dd HH:mm:ss, viewArticoli.Comandi) and only rewrites: the installation's date at first.
INSERT INTO Desvar (Chiave, Codice, Descrizione) VALUES (N'StampaEtic', N'UltimoControllo', CONVERT(nvarchar(19), GETDATE(), 120))
GO

-- Users are created from the users view, which needs a logged-in administrator first.
INSERT INTO Utente (Nome, Descrizione, Password, Tipo, IDNegozio)
VALUES (N'admin', N'Amministratore', N'admin', N'amministratore', NULL)
GO
