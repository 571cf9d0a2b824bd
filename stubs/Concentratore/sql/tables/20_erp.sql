-- Concentratore (a plain stand-in for the hub SQL Server, not the real one): the ERP's own tables
-- that the procedures in ../procs read and change, with sample data for every movement job of
-- the operations menu. Company (ditta) '001'. Codes are text with their leading zeros
-- (pieces 6 digits, boxes 8, yarn barcodes 12, beams 6, GAS beams 10, orders 6, order lines 4,
-- dispositions sigla 1 + number 6, locations 6, warehouses MAG001/MAG002, articles 8 characters,
-- colours 6); quantities are whole numbers, so the program reads them alike in any culture.
-- Values a caller copies into a String are never NULL (NOT NULL DEFAULT ''): only LavDisposizioni
-- .dt_fine and LavFasi.metriLav are NULL on purpose (Frm_Lavorazioni tests them with IsDBNull).
-- The cheat-sheet of codes that give a row and codes that give none is in each procedure's file.

-- Suppliers and customers (FornitoreTest, names in order look-ups).
-- tipo F supplier, C customer; 95xxxx / 96xxxx are the codes Frm_Resi builds from a typed customer.
CREATE TABLE Conti (ditta TEXT NOT NULL, conto TEXT NOT NULL, anrag TEXT NOT NULL DEFAULT '',
    tipo TEXT NOT NULL DEFAULT '', bloccato TEXT NOT NULL DEFAULT 'N');
INSERT INTO Conti VALUES
('001','000101','Tessitura Rossi','F','N'),
('001','000102','Orditura Verdi','F','N'),
('001','000201','Confezioni Alfa','C','N'),
('001','000202','Moda Beta','C','S'),
('001','950123','Cliente Resi Bianchi','C','N'),
('001','950124','Cliente Resi Neri','C','N'),
('001','960123','Ricambi Gialli','C','N');

-- Locations of the warehouses (UbicazioneTest) and the carts parked at them (CarrelloTest).
CREATE TABLE Ubicazioni (ditta TEXT NOT NULL, magazzino TEXT NOT NULL, ubicazione TEXT NOT NULL,
    descrizione TEXT NOT NULL DEFAULT '');
INSERT INTO Ubicazioni VALUES
('001','MAG001','A01001','Corsia A campata 1'), ('001','MAG001','A01002','Corsia A campata 2'),
('001','MAG001','B02001','Corsia B campata 1'), ('001','MAG001','C03001','Filati C1'),
('001','MAG001','C03002','Filati C2'), ('001','MAG001','D01001','Capi D1'),
('001','MAG001','D01002','Capi D2'), ('001','MAG002','E01001','Esterno 1'),
('001','MAG002','E01002','Esterno 2');

CREATE TABLE Carrelli (ditta TEXT NOT NULL, carrello TEXT NOT NULL, ubicazione TEXT NOT NULL DEFAULT '');
INSERT INTO Carrelli VALUES ('001','CAR0000001','A01001'), ('001','CAR0000002','B02001');

-- Dispositions (sigla + number) and their lines. tipo: P pieces, S boxes, F yarn; stato PR = it can
-- be picked (any other state: "non prelevabile"). Pieces and boxes name their disposition in
-- Pezze / Scatole; the lines give quantities (association metres, yarn to send, boxes to return).
CREATE TABLE Disposizioni (ditta TEXT NOT NULL, sigla TEXT NOT NULL, dispo TEXT NOT NULL,
    tipo TEXT NOT NULL DEFAULT '', stato TEXT NOT NULL DEFAULT 'PR', descrizione TEXT NOT NULL DEFAULT '');
INSERT INTO Disposizioni VALUES
('001','V','000101','P','PR','Vendita pezze'),
('001','V','000102','S','PR','Vendita scatole'),
('001','V','000103','S','CH','Vendita scatole chiusa'),
('001','D','000201','F','PR','Invio filati in orditura'),
('001','D','000202','P','PR','Invio pezze in orditura'),
('001','D','000203','S','PR','Invio scatole in orditura'),
('001','A','000301','P','PR','Associazione pezze'),
('001','P','000401','P','PR','Spostamento pezze'),
('001','R','000501','S','PR','Rientro scatole da confezione');

CREATE TABLE DisposizioniRighe (ditta TEXT NOT NULL, sigla TEXT NOT NULL, dispo TEXT NOT NULL,
    rigo TEXT NOT NULL, articolo TEXT NOT NULL DEFAULT '', colore TEXT NOT NULL DEFAULT '',
    bagno TEXT NOT NULL DEFAULT '', partita TEXT NOT NULL DEFAULT '', confezione TEXT NOT NULL DEFAULT '',
    qta INTEGER NOT NULL DEFAULT 0, numordine TEXT NOT NULL DEFAULT '', prgordine TEXT NOT NULL DEFAULT '');
INSERT INTO DisposizioniRighe VALUES
('001','V','000101','001','ART00001','000001','B00001','','',150,'000301','0001'),
('001','D','000201','001','FIL00001','000000','000045','000123','RO',50,'',''),
('001','D','000201','002','FIL00001','000000','000046','000124','RO',30,'',''),
('001','A','000301','001','ART00001','000002','B00002','','',100,'',''),
('001','A','000301','002','ART00002','000003','B00003','','',80,'',''),
('001','R','000501','001','CAPO0001','000002','','','',15,'',''),
('001','R','000501','002','CAPO0001','000001','','','',6,'','');

-- Fabric pieces. venduta S = sold (gone: no look-up finds it to pick or assign); forzata S = forced
-- onto its disposition (DispoPezze2); sigla_dispo/dispo/prgcdi/collo: the disposition it is on;
-- numordine/prgordine: the customer order line it goes to; pezzavecchia: its number in the old
-- numbering (PezzaVecchia).
CREATE TABLE Pezze (ditta TEXT NOT NULL, pezza TEXT NOT NULL, articolo TEXT NOT NULL DEFAULT '',
    colore TEXT NOT NULL DEFAULT '', bagno TEXT NOT NULL DEFAULT '', quantita INTEGER NOT NULL DEFAULT 0,
    kg INTEGER NOT NULL DEFAULT 0, magazzino TEXT NOT NULL DEFAULT '', ubicazione TEXT NOT NULL DEFAULT '',
    stagionema TEXT NOT NULL DEFAULT '', ordinecliente TEXT NOT NULL DEFAULT '', cliente TEXT NOT NULL DEFAULT '',
    prezzo TEXT NOT NULL DEFAULT '0', pezzatipo TEXT NOT NULL DEFAULT '', qualitafinito TEXT NOT NULL DEFAULT '',
    qualitagreggio TEXT NOT NULL DEFAULT '', abbuoni TEXT NOT NULL DEFAULT '0',
    venduta TEXT NOT NULL DEFAULT 'N', forzata TEXT NOT NULL DEFAULT 'N',
    sigla_dispo TEXT NOT NULL DEFAULT '', dispo TEXT NOT NULL DEFAULT '', prgcdi TEXT NOT NULL DEFAULT '',
    collo TEXT NOT NULL DEFAULT '', reparto TEXT NOT NULL DEFAULT '',
    numordine TEXT NOT NULL DEFAULT '', prgordine TEXT NOT NULL DEFAULT '',
    pezzavecchia TEXT NOT NULL DEFAULT '');
INSERT INTO Pezze (ditta, pezza, articolo, colore, bagno, quantita, kg, magazzino, ubicazione,
    stagionema, ordinecliente, cliente, prezzo, pezzatipo, qualitafinito, qualitagreggio, abbuoni,
    venduta, forzata, sigla_dispo, dispo, prgcdi, collo, reparto, numordine, prgordine, pezzavecchia) VALUES
-- on sale disposition V000101 (two to pick, on two lines of order 000301; one sold already; one
-- forced, with no order)
('001','001001','ART00001','000001','B00001',50,18,'MAG001','A01001','PE24','000301','000201','12','N','','','0','N','N','V','000101','001','00001','R1','000301','0001','10001001'),
('001','001002','ART00001','000001','B00001',45,16,'MAG001','A01001','PE24','000301','000201','12','N','','','0','N','N','V','000101','002','00002','R1','000301','0003','10001002'),
('001','001009','ART00001','000001','B00001',48,17,'MAG001','A01001','PE24','000301','000201','12','N','','','0','S','N','V','000101','001','00003','R1','000301','0001',''),
('001','001010','ART00001','000001','B00001',40,14,'MAG001','A01001','PE24','','000201','12','N','','','0','N','S','V','000101','001','00004','R1','','',''),
-- on disposition P000401 to move (Prelievo "Scelta Dispo"); 001003 has finished quality A
('001','001003','ART00001','000002','B00002',60,21,'MAG001','A01002','PE24','','','14','N','A','','0','N','N','P','000401','','','','','',''),
('001','001004','ART00002','000003','B00003',40,14,'MAG001','B02001','AI24','','','9','N','','','0','N','N','P','000401','','','','','',''),
-- at the outside warehouse MAG002, to come back (Rientro pezze)
('001','001005','ART00002','000001','B00004',30,11,'MAG002','E01001','AI24','','','9','N','','','0','N','N','','','','','','','',''),
('001','001006','ART00002','000001','B00004',35,12,'MAG002','E01002','AI24','','','9','N','','','0','N','N','','','','','','','',''),
-- on disposition D000202 (Invio in orditura, pieces)
('001','001007','ART00001','000001','B00001',55,19,'MAG001','B02001','PE24','','','12','N','','','0','N','N','D','000202','001','00001','','','',''),
('001','001008','ART00001','000001','B00001',52,18,'MAG001','B02001','PE24','','','12','N','','','0','N','N','D','000202','001','00002','','','',''),
-- already assigned to order 000301 line 0002 (see Assegnazioni)
('001','001011','ART00002','000003','B00003',40,14,'MAG001','B02001','AI24','000301','000201','9','N','','','0','N','N','','','','','','','',''),
-- free pieces (association, assignment to orders)
('001','001012','ART00001','000002','B00002',40,14,'MAG001','A01002','PE24','','','14','N','','','0','N','N','','','','','','','',''),
('001','001013','ART00001','000002','B00002',55,19,'MAG001','A01002','PE24','','','14','N','','','0','N','N','','','','','','','',''),
('001','001014','ART00002','000003','B00003',35,12,'MAG001','B02001','AI24','','','9','N','','','0','N','N','','','','','','','','');

-- Boxes. venduta S = gone; sigla_dispo/dispo: the disposition it is on; conf_ordine / conf_dispo +
-- conf_rigo: out at the confection maker, to come back for that order (or disposition) line.
CREATE TABLE Scatole (ditta TEXT NOT NULL, scatola TEXT NOT NULL, articolo TEXT NOT NULL DEFAULT '',
    colore TEXT NOT NULL DEFAULT '', partita TEXT NOT NULL DEFAULT '', bagno TEXT NOT NULL DEFAULT '',
    confezione TEXT NOT NULL DEFAULT '', kgnetto INTEGER NOT NULL DEFAULT 0, qta INTEGER NOT NULL DEFAULT 0,
    nazione TEXT NOT NULL DEFAULT '', magazzino TEXT NOT NULL DEFAULT '', ubicazione TEXT NOT NULL DEFAULT '',
    venduta TEXT NOT NULL DEFAULT 'N', sigla_dispo TEXT NOT NULL DEFAULT '', dispo TEXT NOT NULL DEFAULT '',
    conf_ordine TEXT NOT NULL DEFAULT '', conf_dispo TEXT NOT NULL DEFAULT '', conf_rigo TEXT NOT NULL DEFAULT '');
INSERT INTO Scatole VALUES
-- on sale disposition V000102
('001','00001001','ART00001','000002','000123','000045','CO',25,12,'I','MAG001','C03001','N','V','000102','','',''),
('001','00001002','ART00001','000002','000123','000045','CO',24,12,'E','MAG001','C03001','N','V','000102','','',''),
-- free: 00001008 can stand in for 00001001 (same article, colour, lot, packing, weight)
('001','00001003','ART00002','000003','000130','000050','CO',20,12,'I','MAG001','C03002','N','','','','',''),
('001','00001004','ART00002','000003','000130','000050','CO',18,10,'I','MAG001','C03002','N','','','','',''),
('001','00001008','ART00001','000002','000123','000045','CO',25,12,'I','MAG001','C03001','N','','','','',''),
-- already assigned to order 000302 line 0002 (see Assegnazioni)
('001','00001005','ART00002','000003','000130','000050','CO',21,12,'I','MAG001','C03002','N','','','','',''),
-- free, but in the other warehouse
('001','00001006','ART00002','000003','000130','000050','CO',20,12,'I','MAG002','E01001','N','','','','',''),
-- on disposition V000103, which is closed
('001','00001007','ART00001','000002','000123','000045','CO',25,12,'I','MAG001','C03001','N','V','000103','','',''),
-- sold
('001','00001009','ART00001','000002','000123','000045','CO',25,12,'I','MAG001','C03001','S','','','','',''),
-- on disposition D000203 (Invio in orditura, boxes)
('001','00001010','ART00001','000001','000140','000060','CO',22,12,'I','MAG001','C03002','N','D','000203','','',''),
('001','00001011','ART00001','000001','000140','000060','CO',23,12,'I','MAG001','C03002','N','D','000203','','',''),
-- out at the confection maker: for order 000401 ...
('001','00002001','CAPO0001','000002','','','',6,12,'I','MAG002','E01001','N','','','000401','','1'),
('001','00002002','CAPO0001','000002','','','',4,8,'I','MAG002','E01001','N','','','000401','','1'),
('001','00002003','CAPO0001','000001','','','',5,10,'I','MAG002','E01001','N','','','000401','','2'),
-- ... and for disposition R000501
('001','00002011','CAPO0001','000002','','','',5,9,'I','MAG002','E01002','N','','','','R000501','1'),
('001','00002012','CAPO0001','000001','','','',3,6,'I','MAG002','E01002','N','','','','R000501','2');

-- Customer orders (dataconsegna as a date; the procedures hand it on as the day number that
-- DataGiulianoDa reads) and their lines (nrpezze: pieces ordered).
CREATE TABLE Ordini (ditta TEXT NOT NULL, ordine TEXT NOT NULL, cliente TEXT NOT NULL DEFAULT '',
    dataconsegna TEXT NOT NULL DEFAULT '', tipordine TEXT NOT NULL DEFAULT 'V');
INSERT INTO Ordini VALUES
('001','000301','000201','2025-03-15','V'),
('001','000302','000202','2025-04-30','V'),
('001','000401','000201','2025-02-28','C');

CREATE TABLE OrdiniRighe (ditta TEXT NOT NULL, ordine TEXT NOT NULL, rigo TEXT NOT NULL,
    articolo TEXT NOT NULL DEFAULT '', colore TEXT NOT NULL DEFAULT '', qta INTEGER NOT NULL DEFAULT 0,
    nrpezze INTEGER NOT NULL DEFAULT 0, autoriz TEXT NOT NULL DEFAULT 'S', varianterif TEXT NOT NULL DEFAULT '');
INSERT INTO OrdiniRighe VALUES
('001','000301','0001','ART00001','000001',100,2,'S',''),
('001','000301','0002','ART00002','000003',40,1,'S',''),
('001','000301','0003','ART00001','000001',45,1,'S',''),
('001','000302','0001','ART00002','000003',24,2,'S',''),
('001','000302','0002','ART00002','000003',10,1,'S',''),
('001','000401','0001','CAPO0001','000002',20,0,'S',''),
('001','000401','0002','CAPO0001','000001',10,0,'S','');

-- Pieces (metres) and boxes (quantity) already assigned to an order line.
CREATE TABLE Assegnazioni (ditta TEXT NOT NULL, ordine TEXT NOT NULL, rigo TEXT NOT NULL,
    pezza TEXT NOT NULL DEFAULT '', scatola TEXT NOT NULL DEFAULT '', articolo TEXT NOT NULL DEFAULT '',
    colore TEXT NOT NULL DEFAULT '', qta INTEGER NOT NULL DEFAULT 0);
INSERT INTO Assegnazioni VALUES
('001','000301','0002','001011','','ART00002','000003',40),
('001','000302','0002','','00001005','ART00002','000003',12);

-- Delivery notes: the provisional number (8) and date ddMMyy (6) that Frm_InvioRientro sends with
-- the pieces, and the real number (NumeroBolla; it also numbers notes it finds in Ricevuti).
CREATE TABLE Bolle (ditta TEXT NOT NULL, nrfalso TEXT NOT NULL, data TEXT NOT NULL, nrbolla TEXT NOT NULL);
INSERT INTO Bolle VALUES ('001','00140509','150124','000123'), ('001','00093000','200224','000124');

-- Yarn: a barcode names a lot (article + partita + bagno); the lot lies in one or more places.
-- Yarn colour is '000000' (the colour Frm_FilatiTess and trova_kg_filato give scanned yarn).
CREATE TABLE Filati (ditta TEXT NOT NULL, barcode TEXT NOT NULL, articolo TEXT NOT NULL,
    partita TEXT NOT NULL, bagno TEXT NOT NULL);
INSERT INTO Filati VALUES
('001','000000100001','FIL00001','000123','000045'),
('001','000000100002','FIL00001','000124','000046'),
('001','000000100003','FIL00002','000125','000047');

CREATE TABLE FilatiGiacenze (ditta TEXT NOT NULL, magazzino TEXT NOT NULL, ubicazione TEXT NOT NULL,
    articolo TEXT NOT NULL, colore TEXT NOT NULL DEFAULT '000000', partita TEXT NOT NULL,
    bagno TEXT NOT NULL, confezione TEXT NOT NULL DEFAULT '', ordine TEXT NOT NULL DEFAULT '000000',
    quantita INTEGER NOT NULL DEFAULT 0, colli INTEGER NOT NULL DEFAULT 0,
    antipolavorante TEXT NOT NULL DEFAULT '', codart TEXT NOT NULL DEFAULT '');
INSERT INTO FilatiGiacenze VALUES
('001','MAG001','C03001','FIL00001','000000','000123','000045','RO','000000',100,10,'T','FIL00001'),
('001','MAG001','C03002','FIL00001','000000','000123','000045','RO','000000',20,2,'T','FIL00001'),
('001','MAG002','E01001','FIL00001','000000','000123','000045','RO','000000',30,3,'T','FIL00001'),
('001','MAG001','C03001','FIL00001','000000','000124','000046','RO','000000',80,8,'T','FIL00001'),
('001','MAG001','C03002','FIL00002','000000','000125','000047','RO','000000',60,6,'T','FIL00002');

-- Warp beams. stato M = in our warehouse (can be sent), O = at the warper, T = at the weaver
-- (both out, can come back).
CREATE TABLE Subbi (ditta TEXT NOT NULL, subbio TEXT NOT NULL, articolo TEXT NOT NULL DEFAULT '',
    colore TEXT NOT NULL DEFAULT '', bagno TEXT NOT NULL DEFAULT '', confezione TEXT NOT NULL DEFAULT '',
    ordine TEXT NOT NULL DEFAULT '', kg INTEGER NOT NULL DEFAULT 0, metri INTEGER NOT NULL DEFAULT 0,
    magazzino TEXT NOT NULL DEFAULT '', stato TEXT NOT NULL DEFAULT 'M', descrart TEXT NOT NULL DEFAULT '');
INSERT INTO Subbi VALUES
('001','000201','ART00001','000001','B00001','SU','000601',120,1500,'MAG001','M','Ordito lana nero'),
('001','000202','ART00002','000003','B00003','SU','000602',110,1400,'MAG001','M','Ordito cotone bianco'),
('001','000203','ART00001','000002','B00002','SU','000603',100,1200,'MAG002','O','Ordito lana blu'),
('001','000204','ART00002','000001','B00004','SU','000604',90,1000,'MAG002','O','Ordito cotone nero'),
('001','000205','ART00001','000001','B00001','SU','000605',95,1100,'MAG002','T','Ordito lana nero');

-- The yarn a telata (the beam's weaving lot) needs, by piece woven from it (PezzaDispoFilati), and
-- the yarn already sent for it to a warehouse (SubbioKgPrelevati).
CREATE TABLE FilatiTelata (ditta TEXT NOT NULL, telata TEXT NOT NULL, pezza TEXT NOT NULL,
    articolo TEXT NOT NULL, colore TEXT NOT NULL DEFAULT '000000', cldescr TEXT NOT NULL DEFAULT '',
    kg INTEGER NOT NULL DEFAULT 0, partita TEXT NOT NULL DEFAULT '', bagno TEXT NOT NULL DEFAULT '',
    confezione TEXT NOT NULL DEFAULT '', ordine TEXT NOT NULL DEFAULT '');
INSERT INTO FilatiTelata VALUES
('001','000201','002001','FIL00001','000000','Naturale',50,'000123','000045','RO','000601'),
('001','000201','002001','FIL00002','000000','Naturale',20,'000125','000047','RO','000601'),
('001','000201','002002','FIL00001','000000','Naturale',30,'000124','000046','RO','000601'),
('001','000202','002003','FIL00001','000000','Naturale',40,'000123','000045','RO','000602');

CREATE TABLE FilatiPrelevati (ditta TEXT NOT NULL, telata TEXT NOT NULL, magazzino TEXT NOT NULL,
    articolo TEXT NOT NULL, colore TEXT NOT NULL DEFAULT '000000', cldescr TEXT NOT NULL DEFAULT '',
    partita TEXT NOT NULL DEFAULT '', bagno TEXT NOT NULL DEFAULT '', confezione TEXT NOT NULL DEFAULT '',
    ordine TEXT NOT NULL DEFAULT '', kg INTEGER NOT NULL DEFAULT 0);
INSERT INTO FilatiPrelevati VALUES
('001','000201','MAG002','FIL00001','000000','Naturale','000123','000045','RO','000601',10),
('001','000203','MAG002','FIL00001','000000','Naturale','000123','000045','RO','000603',25),
('001','000203','MAG002','FIL00002','000000','Naturale','000125','000047','RO','000603',5),
('001','000204','MAG002','FIL00001','000000','Naturale','000124','000046','RO','000604',15);

-- GAS beams (Frm_CaricoScarico): stato C = loaded here, S = unloaded to the supplier; data is the
-- day number DataGiulianoA gives. SubbioGASUpdate changes these rows.
CREATE TABLE SubbiGAS (ditta TEXT NOT NULL, codice TEXT NOT NULL, descrizione TEXT NOT NULL DEFAULT '',
    stato TEXT NOT NULL DEFAULT 'C', fornitore TEXT NOT NULL DEFAULT '', data TEXT NOT NULL DEFAULT '');
INSERT INTO SubbiGAS VALUES
('001','0000000301','Subbio GAS 301','C','',''),
('001','0000000302','Subbio GAS 302','S','000101','82000');

-- Article/colour samples (campionario) by warehouse, with the descriptions ArtCol shows.
CREATE TABLE Campionario (ditta TEXT NOT NULL, magazzino TEXT NOT NULL, articolo TEXT NOT NULL,
    colore TEXT NOT NULL, art_descr TEXT NOT NULL DEFAULT '', col_descr TEXT NOT NULL DEFAULT '',
    metri INTEGER NOT NULL DEFAULT 0);
INSERT INTO Campionario VALUES
('001','MAG001','ART00001','000001','Tessuto lana','Nero',12),
('001','MAG001','ART00001','000002','Tessuto lana','Blu',8),
('001','MAG001','ART00002','000003','Tessuto cotone','Bianco',5),
('001','MAG002','ART00002','000001','Tessuto cotone','Nero',3);

-- Garments: the size scale of an article (posizionale 0..7 = tagliatt1..8), the barcodes that
-- name article (8) + colour (6) + posizionale (2) in chiave (CapoAddBarcode adds rows), and the
-- garments lying at each location (UbicazioneCapi).
CREATE TABLE TaglieArticolo (ditta TEXT NOT NULL, articolo TEXT NOT NULL,
    tagliatt1 TEXT NOT NULL DEFAULT '', tagliatt2 TEXT NOT NULL DEFAULT '', tagliatt3 TEXT NOT NULL DEFAULT '',
    tagliatt4 TEXT NOT NULL DEFAULT '', tagliatt5 TEXT NOT NULL DEFAULT '', tagliatt6 TEXT NOT NULL DEFAULT '',
    tagliatt7 TEXT NOT NULL DEFAULT '', tagliatt8 TEXT NOT NULL DEFAULT '');
INSERT INTO TaglieArticolo VALUES
('001','CAPO0001','S','M','L','XL','XXL','','',''),
('001','CAPO0002','44','46','48','50','52','54','','');

CREATE TABLE CapiBarcode (ditta TEXT NOT NULL, barcode TEXT NOT NULL, chiave TEXT NOT NULL);
INSERT INTO CapiBarcode VALUES
('001','800000000011','CAPO0001000002' || '01'),
('001','800000000012','CAPO0001000002' || '02'),
('001','800000000021','CAPO0002000001' || '00');

CREATE TABLE CapiGiacenze (ditta TEXT NOT NULL, magazzino TEXT NOT NULL, ubicazione TEXT NOT NULL,
    articolo TEXT NOT NULL, colore TEXT NOT NULL, posizionale INTEGER NOT NULL, qta INTEGER NOT NULL);
INSERT INTO CapiGiacenze VALUES
('001','MAG001','D01001','CAPO0001','000002',1,5),
('001','MAG001','D01001','CAPO0001','000002',2,3),
('001','MAG001','D01002','CAPO0002','000001',0,2);

-- Processing (Frm_Lavorazioni, machine 2901 of group 5003): dispositions rep + num + prg
-- (dt_fine NULL = open), their steps (lavorazione codes are numbers: the program passes them
-- unquoted; saldata '1' = step closed; metriLav NULL = nothing worked yet), and the jobs open on
-- the machines. LavInizio adds an open job, LavFine closes it and its step.
CREATE TABLE Macchine (macchina TEXT NOT NULL, gruppo TEXT NOT NULL, descrizione TEXT NOT NULL DEFAULT '');
INSERT INTO Macchine VALUES ('2901','5003','Rameuse 1'), ('2902','6001','Garzatrice 1');

CREATE TABLE LavDisposizioni (dit TEXT NOT NULL, rep TEXT NOT NULL, num TEXT NOT NULL, prg TEXT NOT NULL,
    dt_fine TEXT);
INSERT INTO LavDisposizioni VALUES
('001','A','100','1',NULL), ('001','A','100','2',NULL), ('001','A','101','1',NULL),
('001','A','102','1','2024-05-01 10:00:00'), ('001','A','103','1',NULL), ('001','A','104','1',NULL),
('001','A','105','1',NULL),
('001','A','200','1',NULL), ('001','A','201','1',NULL);

CREATE TABLE LavFasi (dit TEXT NOT NULL, rep TEXT NOT NULL, num TEXT NOT NULL, prg TEXT NOT NULL,
    lavorazione TEXT NOT NULL, progressivo TEXT NOT NULL, gruppo TEXT NOT NULL, saldata TEXT NOT NULL DEFAULT '0',
    metri INTEGER NOT NULL DEFAULT 0, metriLav INTEGER, chili INTEGER NOT NULL DEFAULT 0);
INSERT INTO LavFasi VALUES
('001','A','100','1','10','1','5003','0',100,NULL,20),
('001','A','100','1','20','2','6001','0',100,NULL,20),
('001','A','100','2','10','1','5003','0',80,NULL,16),
('001','A','101','1','10','1','5003','1',100,100,20),
('001','A','102','1','10','1','5003','1',90,90,18),
('001','A','103','1','20','1','6001','0',70,NULL,14),
('001','A','104','1','10','1','5003','0',100,100,20),
('001','A','105','1','20','1','6001','0',80,80,16),
('001','A','105','1','10','2','5003','0',80,NULL,16),
('001','A','200','1','10','1','5003','0',120,NULL,25),
('001','A','201','1','10','1','5003','0',60,NULL,12);

CREATE TABLE LavAperte (dit TEXT NOT NULL, rep TEXT NOT NULL, num TEXT NOT NULL, prg TEXT NOT NULL,
    macchina TEXT NOT NULL, dt_inizio TEXT NOT NULL, metri INTEGER NOT NULL DEFAULT 0,
    chili INTEGER NOT NULL DEFAULT 0, utente TEXT NOT NULL DEFAULT '', lavorazione TEXT NOT NULL DEFAULT '',
    progressivo TEXT NOT NULL DEFAULT '', lav_dopo TEXT NOT NULL DEFAULT '', prg_dopo TEXT NOT NULL DEFAULT '');
INSERT INTO LavAperte VALUES
('001','A','200','1','2901','2024-06-03 08:00:00',120,25,'ADM','10','1','0','0'),
('001','A','201','1','2901','2024-06-03 09:30:00',60,12,'ADM','10','1','0','0');
