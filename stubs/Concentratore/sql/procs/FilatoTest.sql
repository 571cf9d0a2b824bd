-- inputs: @ditta, @filato
-- test_filato_inserito (Mod_FunzioniGlobali.vb) and Frm_dettaglioFilato.vb: the yarn lot a barcode
-- names, as CHIAVECHC = article (8) + partita (6) + bagno (6), which the callers cut apart.
-- Gives a row: '001','000000100001' (FIL00001 000123 000045), '001','100002'. None: '001','000000199999'.
SELECT articolo || partita || bagno AS CHIAVECHC
FROM Filati
WHERE ditta = trim(@ditta) AND ltrim(barcode, '0') = ltrim(trim(@filato), '0');
