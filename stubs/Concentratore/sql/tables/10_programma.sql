-- Concentratore (a plain stand-in for the hub SQL Server, not the real one): the tables MovMag
-- imports with "select * from <table>" (crea_tabelle_utente / crea_tabelle_barcode /
-- crea_tabelle_bradaren / rileggi_tabella_sistema in src/Mod_importazione.vb), with the columns of
-- the local CREATE TABLE statements of crea_tabelle_sdf in the same order, and their sample data;
-- plus Ricevuti, where the procedures tx2protex and tx2Server store each record they receive.
-- Values are as the program reads them: bits 0/1, GestioneCampi flags lower-case 's'/'n'
-- (configura_form compares with "s", Option Compare Binary), causale codes 2 characters, warehouse
-- codes 6, velocizza codes 8 (the combos cut items to those lengths).
-- Users: 1 ADMIN / password 1: every operation and every movement the program offers;
--        2 UNO / password 2: only operation P (Pezze) and movement I (Inventario).

CREATE TABLE Sistema (Ditta nvarchar(10), Sigla nvarchar(10), TipoPezza nvarchar(1),
    Data_aggiornamento nvarchar(20), Aggiornamento int, Articoli_Bradaren smallint,
    Colori_Bradaren smallint, Controllo_Attivato int, PezzaVecchia smallint, BarcodePezza bit,
    BarcodeUbicazione bit, CausaleConsumo nchar(2), PezzaAlternativa tinyint, PrelievoChkDispo bit,
    VenditaPezzePerc real, PezzaDa8a7 bit, InvioFilatiTess tinyint);
INSERT INTO Sistema VALUES ('001', 'ABC', 'N', '2024-01-01 00:00:00', 1, 1, 1, 3, 0, 0, 0, 'CO', 0, 0, 10, 0, 0);

CREATE TABLE TipoOperazione (idTipoOperazione int, CodiceTipoOperazione nchar(1), DescrizioneTipoOperazione nvarchar(30));
INSERT INTO TipoOperazione VALUES
(1,'P','Pezze'), (2,'S','Scatole'), (3,'C','Carrelli'), (4,'F','Filato'), (5,'N','Numero'),
(6,'T','Taglie'), (7,'B','Subbi'), (8,'A','ArtCol'), (9,'L','Lavorazioni');

CREATE TABLE TipoMovimento (idTipoMovimento int, CodiceTipoMovimento nchar(1), DescrizioneTipoMovimento nvarchar(30));
INSERT INTO TipoMovimento VALUES
(1,'I','Inventario'), (2,'V','Vendita'), (3,'P','Prelievo'), (4,'S','Stoccaggio'),
(5,'X','Rientro in magazzino'), (6,'Y','Invio'), (7,'A','Associazione'), (8,'O','Rientro da orditura'),
(9,'T','Invio in tessitura'), (10,'D','Invio in orditura'), (11,'E','Rientro da tessitura'),
(12,'G','Dati di dettaglio'), (13,'N','Assegnazione'), (14,'0','Carico'), (15,'1','Scarico'),
(16,'R','Reso'), (17,'L','Etichetta'), (18,'2','Lavorazione');

CREATE TABLE Utenti (idUtente int, CodiceUtente nvarchar(50), Password nvarchar(50),
    DescrizioneUtente nchar(30), idUtenteBradaren nvarchar(8), stampante tinyint);
INSERT INTO Utenti VALUES (1,'ADMIN','1','Amministratore','ADM',1), (2,'UNO','2','Utente singolo','UNO',1);

CREATE TABLE TipoOperazioneUtente (idTipoOperazione int, idUtente int);
INSERT INTO TipoOperazioneUtente VALUES (1,1), (2,1), (3,1), (4,1), (5,1), (6,1), (7,1), (8,1), (9,1), (1,2);

-- One or more rows per (operation, movement, user) enable that movement for the user. Campo names
-- known to configura_form (src/Mod_FunzioniGlobali.vb): magazzino_in, magazzino_out, causale,
-- ubicazione, quantita, colli, tolleranza; 'abilitato' only enables a pair whose form does not
-- call configura_form. Only the boxes a form passes to configura_form are configured for it.
CREATE TABLE GestioneCampi (idTipoOperazione int, idTipoMOvimento int, idUtente int,
    Campo nvarchar(50), Flag_Visualizza nchar(1), Flag_Digita nchar(1), Flag_Set nchar(1),
    Flag_MostraDescrizione nchar(1), Default1 nvarchar(20), Default2 nvarchar(50));
INSERT INTO GestioneCampi VALUES
-- I Inventario (Frm_Inventario): causale, warehouse, location; kg and rocche for yarn, metri for beams
(1,1,1,'causale','s','s','n','s','IN',NULL),
(1,1,1,'magazzino_in','s','s','n','s','MAG001',NULL),
(1,1,1,'ubicazione','s','s','n','n',NULL,NULL),
(2,1,1,'causale','s','s','n','s','IN',NULL),
(2,1,1,'magazzino_in','s','s','n','s','MAG001',NULL),
(2,1,1,'ubicazione','s','s','n','n',NULL,NULL),
(4,1,1,'causale','s','s','n','s','IN',NULL),
(4,1,1,'magazzino_in','s','s','n','s','MAG001',NULL),
(4,1,1,'ubicazione','s','s','n','n',NULL,NULL),
(4,1,1,'quantita','s','s','n','n',NULL,NULL),
(4,1,1,'colli','s','s','n','n',NULL,NULL),
(7,1,1,'causale','s','s','n','s','IN',NULL),
(7,1,1,'magazzino_in','s','s','n','s','MAG001',NULL),
(7,1,1,'ubicazione','s','s','n','n',NULL,NULL),
(7,1,1,'colli','s','s','n','n',NULL,NULL),
-- V Vendita, D Invio in orditura (Frm_Vendita: causale only); A Associazione adds the tolerance
(1,2,1,'causale','s','s','n','s','VE',NULL),
(2,2,1,'causale','s','s','n','s','VE',NULL),
(1,7,1,'causale','s','s','n','s','VE',NULL),
(1,7,1,'tolleranza','s','s','n','n','5',NULL),
(1,10,1,'causale','s','s','n','s','TR',NULL),
(2,10,1,'causale','s','s','n','s','TR',NULL),
(4,10,1,'causale','s','s','n','s','TR',NULL),
-- P Prelievo (Frm_Prelievo): from magazzino_out to magazzino_in; Y with P: invio pezze (velocizza)
(1,3,1,'causale','s','s','n','s','PR',NULL),
(1,3,1,'magazzino_in','s','s','n','s','MAG002',NULL),
(1,3,1,'magazzino_out','s','s','n','s','MAG001',NULL),
(1,3,1,'ubicazione','s','s','n','n',NULL,NULL),
(2,3,1,'causale','s','s','n','s','PR',NULL),
(2,3,1,'magazzino_in','s','s','n','s','MAG002',NULL),
(2,3,1,'magazzino_out','s','s','n','s','MAG001',NULL),
(2,3,1,'ubicazione','s','s','n','n',NULL,NULL),
(4,3,1,'causale','s','s','n','s','PR',NULL),
(4,3,1,'magazzino_in','s','s','n','s','MAG002',NULL),
(4,3,1,'magazzino_out','s','s','n','s','MAG001',NULL),
(4,3,1,'ubicazione','s','s','n','n',NULL,NULL),
(7,3,1,'causale','s','s','n','s','PR',NULL),
(7,3,1,'magazzino_in','s','s','n','s','MAG002',NULL),
(7,3,1,'magazzino_out','s','s','n','s','MAG001',NULL),
(7,3,1,'ubicazione','s','s','n','n',NULL,NULL),
(1,6,1,'causale','s','s','n','s','TR',NULL),
(1,6,1,'magazzino_in','s','s','n','s','MAG002',NULL),
(1,6,1,'magazzino_out','s','s','n','s','MAG001',NULL),
-- X/Y/O/T with pieces and beams (Frm_InvioRientro; the InvioRientro row gives causale and procedure); X with S (Frm_RientroScatole)
(1,5,1,'magazzino_in','s','s','n','s','MAG001',NULL),
(1,5,1,'magazzino_out','s','s','n','s',NULL,NULL),
(7,6,1,'magazzino_in','s','s','n','s','MAG002',NULL),
(7,6,1,'magazzino_out','s','s','n','s',NULL,NULL),
(7,5,1,'magazzino_in','s','s','n','s','MAG001',NULL),
(7,5,1,'magazzino_out','s','s','n','s',NULL,NULL),
(7,8,1,'magazzino_in','s','s','n','s','MAG001',NULL),
(7,8,1,'magazzino_out','s','s','n','s',NULL,NULL),
(7,9,1,'magazzino_in','s','s','n','s','MAG002',NULL),
(7,9,1,'magazzino_out','s','s','n','s',NULL,NULL),
(2,5,1,'magazzino_in','s','s','n','s','MAG001',NULL),
-- F with T/E (Frm_FilatiTess), F/P with G (Frm_dettaglioFilato, Frm_dettaglio), L and N with S, N with P
(4,9,1,'causale','s','s','n','s','TR',NULL),
(4,9,1,'magazzino_in','s','s','n','s','MAG002',NULL),
(4,9,1,'magazzino_out','s','s','n','s','MAG001',NULL),
(4,11,1,'causale','s','s','n','s','RI',NULL),
(4,11,1,'magazzino_in','s','s','n','s','MAG001',NULL),
(4,11,1,'magazzino_out','s','s','n','s','MAG002',NULL),
(4,12,1,'abilitato','n','n','n','n',NULL,NULL),
(1,12,1,'abilitato','n','n','n','n',NULL,NULL),
(2,17,1,'abilitato','n','n','n','n',NULL,NULL),
-- N with S (Frm_Assegnazione): warehouses and causale fixed (Flag_Set), as the form keeps its boxes hidden
(2,13,1,'magazzino_in','n','n','s','n','MAG001',NULL),
(2,13,1,'magazzino_out','n','n','s','n','MAG001',NULL),
(2,13,1,'causale','n','n','s','n','VE',NULL),
(1,13,1,'magazzino_in','s','s','n','s','MAG001',NULL),
(1,13,1,'causale','n','n','s','n','VE',NULL),
-- 0/1 Carico/Scarico: campionario A (Frm_ArtCol: warehouse), beams B (Frm_CaricoScarico); 2 Lavorazioni;
-- R Resi: causale and incoming warehouse fixed (Frm_Resi keeps their boxes hidden)
(8,14,1,'magazzino_in','s','s','n','s','MAG001',NULL),
(8,15,1,'magazzino_in','s','s','n','s','MAG001',NULL),
(7,14,1,'abilitato','n','n','n','n',NULL,NULL),
(7,15,1,'abilitato','n','n','n','n',NULL,NULL),
(9,18,1,'abilitato','n','n','n','n',NULL,NULL),
(6,16,1,'causale','n','n','s','n','RE',NULL),
(6,16,1,'magazzino_in','n','n','s','n','MAG001',NULL),
-- S Stoccaggio (Frm_Stoccaggio) for P/S/F/B/C; operation T (Frm_Taglie) with I/P/S/X/Y/V
(1,4,1,'magazzino_in','s','s','n','s','MAG001',NULL),
(1,4,1,'ubicazione','s','s','n','n',NULL,NULL),
(2,4,1,'magazzino_in','s','s','n','s','MAG001',NULL),
(2,4,1,'ubicazione','s','s','n','n',NULL,NULL),
(4,4,1,'magazzino_in','s','s','n','s','MAG001',NULL),
(4,4,1,'ubicazione','s','s','n','n',NULL,NULL),
(7,4,1,'magazzino_in','s','s','n','s','MAG001',NULL),
(7,4,1,'ubicazione','s','s','n','n',NULL,NULL),
(3,4,1,'magazzino_in','s','s','n','s','MAG001',NULL),
(3,4,1,'ubicazione','s','s','n','n',NULL,NULL),
(6,1,1,'magazzino_in','s','s','n','s','MAG001',NULL),
(6,1,1,'ubicazione','s','s','n','n',NULL,NULL),
(6,1,1,'quantita','s','s','n','n',NULL,NULL),
(6,3,1,'magazzino_in','s','s','n','s','MAG001',NULL),
(6,3,1,'ubicazione','s','s','n','n',NULL,NULL),
(6,3,1,'quantita','s','s','n','n',NULL,NULL),
(6,4,1,'magazzino_in','s','s','n','s','MAG001',NULL),
(6,4,1,'ubicazione','s','s','n','n',NULL,NULL),
(6,4,1,'quantita','s','s','n','n',NULL,NULL),
(6,5,1,'magazzino_in','s','s','n','s','MAG001',NULL),
(6,5,1,'ubicazione','s','s','n','n',NULL,NULL),
(6,5,1,'quantita','s','s','n','n',NULL,NULL),
(6,6,1,'magazzino_in','s','s','n','s','MAG001',NULL),
(6,6,1,'ubicazione','s','s','n','n',NULL,NULL),
(6,6,1,'quantita','s','s','n','n',NULL,NULL),
-- V with T opens Frm_VenditaMali, whose warehouse box is hidden: a set value (Flag_set)
(6,2,1,'magazzino_in','n','n','s','n','MAG001',NULL),
(6,2,1,'ubicazione','s','s','n','n',NULL,NULL),
(6,2,1,'quantita','s','s','n','n',NULL,NULL),
-- user 2 (UNO): only Pezze / Inventario
(1,1,2,'causale','s','s','n','s','IN',NULL),
(1,1,2,'magazzino_in','s','s','n','s','MAG001',NULL),
(1,1,2,'ubicazione','s','s','n','n',NULL,NULL);

CREATE TABLE SiglaMandato (SiglaMandato nchar(1), IdTipoOperazione int, idTipoMOvimento int);
INSERT INTO SiglaMandato VALUES ('I',1,6), ('R',1,5), ('I',7,6), ('R',7,5), ('O',7,8), ('T',7,9);

-- Frm_InvioRientro: the row chosen by description gives causale, warehouse, mandate and the
-- procedure run per code: PezzaTest for pieces (reads Magazzino, Quantita, Kg, Articolo),
-- SubbioInvioTess / SubbioRientroOrd for beams (MagOut, Metri, Kg, DescrArt).
CREATE TABLE InvioRientro (idTipoOperazione int, idTipoMovimento int, descrizione nvarchar(50),
    data_mandato bit, sigla_mandato nchar(1), causale nchar(2), causale_aus nchar(2),
    nome_stored nvarchar(20), magazzino_in nchar(6) NULL, magazzino_out nchar(6) NULL, idUtente int,
    telaio bit, modifica bit);
INSERT INTO InvioRientro VALUES
(1,5,'Rientro pezze',0,'R','RI','TR','PezzaTest','MAG001','MAG002',1,0,0),
(7,6,'Invio subbi',1,'I','TR','RI','SubbioInvioTess','MAG002','MAG001',1,0,0),
(7,5,'Rientro subbi',0,'R','RI','TR','SubbioRientroOrd','MAG001','MAG002',1,0,1),
(7,8,'Rientro subbi da orditura',0,'O','RI','TR','SubbioRientroOrd','MAG001','MAG002',1,0,1),
(7,9,'Invio subbi in tessitura',1,'T','TR','RI','SubbioInvioTess','MAG002','MAG001',1,1,0);

-- Barcode layouts (tipo_barcode, src/Mod_FunzioniGlobali.vb): lun_campo1..7 are field lengths,
-- Num_campo how many are used. 1: single field (forms that do not split the code);
-- 2: disposition = sigla 1 + number 6 (check_value_disposizione: Vendita, Invio in orditura,
-- "Scelta Dispo" of Prelievo); 3: disposition for Associazione = sigla 1 + number 6 + prgDFM 3;
-- 4: order = number 6 + line 4 (Assegnazione).
CREATE TABLE TipoBarcode (idBarcode int, lun_campo1 int, lun_campo2 int, lun_campo3 int,
    lun_campo4 int, lun_campo5 int, lun_campo6 int, lun_campo7 int, Num_campo int);
INSERT INTO TipoBarcode VALUES
(1,0,0,0,0,0,0,0,1), (2,1,6,0,0,0,0,0,2), (3,1,6,3,0,0,0,0,3), (4,6,4,0,0,0,0,0,2);

-- One layout for every operation/movement pair enabled above.
CREATE TABLE TipoOperazioneBarcode (Ditta_id nvarchar(50), Ditta_descr nvarchar(50),
    IdTipoOperazione int NOT NULL, IdTipoMovimento int NOT NULL, idBarcode int);
INSERT INTO TipoOperazioneBarcode VALUES
('001','Ditta di prova',1,1,1),
('001','Ditta di prova',2,1,1),
('001','Ditta di prova',4,1,1),
('001','Ditta di prova',7,1,1),
('001','Ditta di prova',1,2,2),
('001','Ditta di prova',2,2,2),
('001','Ditta di prova',1,7,3),
('001','Ditta di prova',1,10,2),
('001','Ditta di prova',2,10,2),
('001','Ditta di prova',4,10,2),
('001','Ditta di prova',1,3,2),
('001','Ditta di prova',2,3,2),
('001','Ditta di prova',4,3,2),
('001','Ditta di prova',7,3,2),
('001','Ditta di prova',1,6,1),
('001','Ditta di prova',1,5,1),
('001','Ditta di prova',7,6,1),
('001','Ditta di prova',7,5,1),
('001','Ditta di prova',7,8,1),
('001','Ditta di prova',7,9,1),
('001','Ditta di prova',2,5,1),
('001','Ditta di prova',4,9,1),
('001','Ditta di prova',4,11,1),
('001','Ditta di prova',4,12,1),
('001','Ditta di prova',1,12,1),
('001','Ditta di prova',2,17,1),
('001','Ditta di prova',2,13,4),
('001','Ditta di prova',1,13,4),
('001','Ditta di prova',8,14,1),
('001','Ditta di prova',8,15,1),
('001','Ditta di prova',7,14,1),
('001','Ditta di prova',7,15,1),
('001','Ditta di prova',9,18,1),
('001','Ditta di prova',6,16,1),
('001','Ditta di prova',1,4,1),
('001','Ditta di prova',2,4,1),
('001','Ditta di prova',4,4,1),
('001','Ditta di prova',7,4,1),
('001','Ditta di prova',3,4,1),
('001','Ditta di prova',6,1,1),
('001','Ditta di prova',6,3,1),
('001','Ditta di prova',6,4,1),
('001','Ditta di prova',6,5,1),
('001','Ditta di prova',6,6,1),
('001','Ditta di prova',6,2,1);

CREATE TABLE A_Articoli (idArticolo int, CodiceArticolo nchar(10), DescrizioneArticolo nvarchar(30), idFamiglia int);
INSERT INTO A_Articoli VALUES
(1,'ART00001','Tessuto lana',1), (2,'ART00002','Tessuto cotone',1), (3,'FIL00001','Filato lana',2),
(4,'CAPO0001','Giacca',3);

CREATE TABLE A_Colori (idColore int, CodiceColore nchar(10), DescrizioneColore nvarchar(40), idArticolo int);
INSERT INTO A_Colori VALUES
(1,'000001','Nero',1), (2,'000002','Blu',1), (3,'000001','Nero',2), (4,'000003','Bianco',2),
(5,'000000','Naturale',3), (6,'000002','Blu',4);

CREATE TABLE A_Causali (idCausale int, CodiceCausale nchar(2), DescrizioneCausale nvarchar(40));
INSERT INTO A_Causali VALUES
(1,'IN','Inventario'), (2,'VE','Vendita'), (3,'PR','Prelievo'), (4,'CO','Consumo'),
(5,'TR','Trasferimento'), (6,'RI','Rientro'), (7,'RE','Reso');

CREATE TABLE A_Magazzini (idMagazzino int, CodiceMagazzino nchar(6), DescrizioneMagazzino nvarchar(40));
INSERT INTO A_Magazzini VALUES (1,'MAG001','Magazzino centrale'), (2,'MAG002','Magazzino esterno');

-- Looms of a supplier: Frm_InvioRientro lists the looms whose fornitore is the chosen magazzino_in.
CREATE TABLE A_Telai (telaio nchar(4), fornitore nchar(6));
INSERT INTO A_Telai VALUES ('T001','MAG002'), ('T002','MAG002');

CREATE TABLE A_Velocizza (codice nchar(8), descrizione nvarchar(40), sigla_mandato nchar(1),
    utente nchar(8), causale nchar(2), magazzino_in nchar(6), magazzino_out nchar(6));
INSERT INTO A_Velocizza VALUES
('VEL00001','Invio in tintoria','I','ADM','TR','MAG002','MAG001'),
('VEL00002','Invio in finissaggio','I','ADM','TR','MAG002','MAG001');

-- What tx2protex / tx2Server received (one row a call), for tests and people to read.
CREATE TABLE Ricevuti (id integer primary key autoincrement, procedura nvarchar(20), specula nvarchar(2),
    progw2p nvarchar(6), record nvarchar(250), com1 nvarchar(60), com2 nvarchar(60),
    utente nvarchar(8), ora nvarchar(30));

-- R Resi (Frm_Resi): the warehouse the garments come back from (its choice opens the customer).
INSERT INTO GestioneCampi VALUES (6,16,1,'magazzino_out','s','s','n','s',NULL,NULL);
