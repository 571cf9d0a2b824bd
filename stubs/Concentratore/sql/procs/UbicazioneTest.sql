-- inputs: @ditta, @ubicazione
-- check_value_ubicazione (Mod_FunzioniGlobali.vb, only with Sistema.Controllo_Attivato bit 2): does
-- the location exist? Only the row count is read.
-- Gives a row: '001','A01001' (also A01002 B02001 C03001 C03002 D01001 D01002 E01001 E01002).
-- None: '001','Z99999'.
SELECT ubicazione AS BICUBICAZIONE, magazzino AS MAGAZZINO
FROM Ubicazioni
WHERE ditta = trim(@ditta) AND ubicazione = upper(trim(@ubicazione));
