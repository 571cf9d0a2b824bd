-- inputs: @ditta, @pezza
-- A piece in stock (not sold), with every field test_pezza_inserita (Mod_FunzioniGlobali.vb) copies
-- into Pez (Prelievo, Dettaglio, Invio pezze; only with Sistema.Controllo_Attivato bit 1) and what
-- Frm_InvioRientro reads for Rientro pezze (InvioRientro.nome_stored: Magazzino, Quantita, Kg,
-- Articolo). The code is compared without leading zeros.
-- Gives a row: '001','001001' (also '001005' in MAG002). None: '001','009999' (no such piece),
-- '001','001009' (sold).
SELECT pezza AS PEZZA, quantita AS QUANTITA, articolo AS ARTICOLO, magazzino AS MAGAZZINO,
       colore AS COLORE, stagionema AS STAGIONEMA, ordinecliente AS ORDINECLIENTE,
       cliente AS CLIENTE, prezzo AS PREZZO, bagno AS BAGNO, pezzatipo AS PEZZATIPO,
       qualitafinito AS QUALITAFINITO, qualitagreggio AS QUALITAGREGGIO, abbuoni AS ABBUONI,
       kg AS KG, ubicazione AS UBICAZIONE
FROM Pezze
WHERE ditta = trim(@ditta) AND ltrim(pezza, '0') = ltrim(trim(@pezza), '0') AND venduta = 'N';
