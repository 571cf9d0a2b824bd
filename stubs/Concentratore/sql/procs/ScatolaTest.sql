-- inputs: @ditta, @scatola
-- test_scatola_inserita (Mod_FunzioniGlobali.vb; Inventario, Prelievo, Etichette scatole, only with
-- Sistema.Controllo_Attivato bit 1): does the box exist (unsold)? Only the row count is read.
-- Gives a row: '001','00001001'. None: '001','00009999', '001','00001009' (sold).
SELECT scatola AS KEYSCC, articolo AS ARTICOLO, colore AS COLORE, magazzino AS MAGAZZINO
FROM Scatole
WHERE ditta = trim(@ditta) AND ltrim(scatola, '0') = ltrim(trim(@scatola), '0') AND venduta = 'N';
