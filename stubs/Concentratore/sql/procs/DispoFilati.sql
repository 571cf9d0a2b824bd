-- inputs: @ditta, @sigla, @dispo
-- Invio in orditura filati (Frm_Vendita.Liste.vb ricerca_disposizione, operation F): the yarn lines of a
-- disposition that can be picked (the caller only needs rows to accept the disposition).
-- Gives rows: '001','D','000201' (FIL00001 lots 000123 and 000124). None: '001','D','000202'
-- (a pieces disposition), '001','D','000299'.
SELECT r.articolo AS ARTICOLO, r.colore AS COLORE, r.partita AS PARTITA, r.bagno AS BAGNO,
       r.confezione AS CONFEZIONE, r.qta AS QUANTITA, r.rigo AS RIGO
FROM DisposizioniRighe r
JOIN Disposizioni d ON d.ditta = r.ditta AND d.sigla = r.sigla AND d.dispo = r.dispo
WHERE r.ditta = trim(@ditta) AND d.sigla = upper(trim(@sigla))
  AND ltrim(d.dispo, '0') = ltrim(trim(@dispo), '0') AND d.stato = 'PR' AND d.tipo = 'F'
ORDER BY r.rigo;
