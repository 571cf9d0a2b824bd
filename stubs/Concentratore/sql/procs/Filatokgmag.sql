-- inputs: @ditta, @articolo, @partita, @bagno
-- Dettaglio filati by barcode (Frm_dettaglioFilato.vb cerca_filati): where a yarn lot lies, in every
-- warehouse.
-- Gives rows: '001','FIL00001','000123','000045' (MAG001 C03001 and C03002, MAG002 E01001).
-- None: '001','FIL00001','000999','000045'.
SELECT ubicazione AS UBICAZIONE, colore AS COLORE, quantita AS QUANTITA, colli AS COLLI,
       confezione AS CONFEZIONE, magazzino AS MAGAZZINO, antipolavorante AS ANTIPOLAVORANTE
FROM FilatiGiacenze
WHERE ditta = trim(@ditta) AND articolo = upper(trim(@articolo))
  AND ltrim(partita, '0') = ltrim(trim(@partita), '0') AND ltrim(bagno, '0') = ltrim(trim(@bagno), '0')
ORDER BY magazzino, ubicazione;
