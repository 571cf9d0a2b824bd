-- inputs: @ditta, @ubicazione
-- Dettaglio filati by location (Frm_dettaglioFilato.vb cerca_filati): the yarn lying at a location.
-- Gives rows: '001','C03001' (FIL00001 lots 000123 and 000124), '001','E01001'. None: '001','A01001'.
SELECT magazzino AS MAGAZZINO, ubicazione AS UBICAZIONE, articolo AS ARTICOLO, colore AS COLORE,
       bagno AS BAGNO, partita AS PARTITA, quantita AS QUANTITA, colli AS COLLI,
       confezione AS CONFEZIONE, codart AS CODART
FROM FilatiGiacenze
WHERE ditta = trim(@ditta) AND ubicazione = upper(trim(@ubicazione))
ORDER BY magazzino, articolo, partita, bagno;
