-- inputs: @ditta, @partita
-- Prelievo filati and Dettaglio filati by partita (Frm_Prelievo.vb, Frm_dettaglioFilato.vb
-- cerca_filati; the caller pads it to 6): where the lots of a partita lie. Frm_Prelievo keeps the
-- rows of its out warehouse: one fills the form, several open a list to choose from.
-- Gives rows: '001','000123' (MAG001 C03001 and C03002, MAG002 E01001), '001','000124' (MAG001 only).
-- None: '001','000999'.
SELECT magazzino AS MAGAZZINO, ubicazione AS UBICAZIONE, articolo AS ARTICOLO, colore AS COLORE,
       bagno AS BAGNO, partita AS PARTITA, quantita AS QUANTITA, colli AS COLLI,
       confezione AS CONFEZIONE, codart AS CODART
FROM FilatiGiacenze
WHERE ditta = trim(@ditta) AND ltrim(partita, '0') = ltrim(trim(@partita), '0')
ORDER BY magazzino, ubicazione, articolo;
