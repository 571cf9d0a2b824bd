-- inputs: @ditta, @bagno
-- Prelievo filati and Dettaglio filati by bagno (Frm_Prelievo.vb, Frm_dettaglioFilato.vb
-- cerca_filati; the caller pads it to 6): where the lots of a bagno lie.
-- Gives rows: '001','000045' (MAG001 C03001 and C03002, MAG002 E01001), '001','000047' (MAG001).
-- None: '001','000999'.
SELECT magazzino AS MAGAZZINO, ubicazione AS UBICAZIONE, articolo AS ARTICOLO, colore AS COLORE,
       bagno AS BAGNO, partita AS PARTITA, quantita AS QUANTITA, colli AS COLLI,
       confezione AS CONFEZIONE, codart AS CODART
FROM FilatiGiacenze
WHERE ditta = trim(@ditta) AND ltrim(bagno, '0') = ltrim(trim(@bagno), '0')
ORDER BY magazzino, ubicazione, articolo;
