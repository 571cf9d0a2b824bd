-- inputs: @ditta, @sigla, @dispo
-- Vendita / Invio in orditura pezze (Frm_Vendita.Liste.vb ricerca_disposizione): the unsold pieces of a
-- disposition that can be picked (Disposizioni.stato PR). One row a piece, in the order Frm_Vendita
-- reads by position in Tab_Appoggio (0 numero, 1 piece, ... 5 metres, read with PezzaAlternativa 0:
-- PEZZAFRDI2, FINITOMT), then the columns the other layouts read by name (PezzaAlternativa 1/2:
-- Articolo Colore Bagno Qta NumOrdine PrgOrdine PrgCDI QtaPrel Pezza), grouped by article, colour
-- and bagno as PezzaAlternativa 1 needs; NumOrdine/PrgOrdine '000000'/'0000' when the piece has no order.
-- Gives rows: '001','V','000101' (001001, 001002, 001010), '001','D','000202' (001007, 001008).
-- None: '001','V','000199' (no such disposition), '001','V','000103' (closed).
SELECT p.pezza AS PEZZAFRDI2, p.articolo AS ARTICOLO, p.colore AS COLORE, '' AS CONFEZIONE,
       p.quantita AS FINITOMT, CASE WHEN p.numordine = '' THEN '000000' ELSE p.numordine END AS NUMORDINE,
       CASE WHEN p.prgordine = '' THEN '0000' ELSE p.prgordine END AS PRGORDINE, p.collo AS COLLO,
       p.reparto AS REPARTOCDI, p.bagno AS BAGNO, p.quantita AS QTA, p.prgcdi AS PRGCDI,
       '0' AS QTAPREL, p.pezza AS PEZZA
FROM Pezze p
JOIN Disposizioni d ON d.ditta = p.ditta AND d.sigla = p.sigla_dispo AND d.dispo = p.dispo
WHERE p.ditta = trim(@ditta) AND d.sigla = upper(trim(@sigla))
  AND ltrim(d.dispo, '0') = ltrim(trim(@dispo), '0') AND d.stato = 'PR' AND p.venduta = 'N'
ORDER BY p.articolo, p.colore, p.bagno, p.pezza;
