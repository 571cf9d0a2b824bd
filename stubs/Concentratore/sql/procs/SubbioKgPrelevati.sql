-- inputs: @ditta, @subbio, @magazzino, @tipo
-- Filati in tessitura (Frm_FilatiTess.vb): the yarn already sent for a telata to a warehouse (the
-- weaver's), one row a lot: on invio it is added to the list's taken column, on rientro each row
-- is a yarn that can come back. tipo (Sistema.InvioFilatiTess bit 1) only says whether the caller
-- reads partita and bagno too; every row has them.
-- Gives rows: '001','000203','MAG002',1 (FIL00001 25 kg, FIL00002 5 kg), '001','000201','MAG002',0.
-- None: '001','000202','MAG002',1, '001','000203','MAG001',1.
SELECT articolo AS Articolo, colore AS Colore, kg AS Kg, partita AS Partita, bagno AS Bagno,
       cldescr AS ClDescr, confezione AS Confezione, ordine AS Ordine
FROM FilatiPrelevati
WHERE ditta = trim(@ditta) AND ltrim(telata, '0') = ltrim(trim(@subbio), '0')
  AND magazzino = upper(trim(@magazzino))
ORDER BY articolo, partita, bagno;
