-- inputs: @ditta, @numord, @rigord
-- Assegnazione (Frm_Assegnazione.vb, Frm_AssegnDorneren.vb controlla_codice_ordine): an order line,
-- or every line when rigord is empty. DataConsegna is the day number DataGiulianoDa reads (62092 =
-- 01/01/1970), Cliente the customer's name, QtaAss what is already assigned to the line, NrDa the
-- pieces ordered.
-- Gives a row: '001','000301','0001' (ART00001/000001, 100 m), '001','000302','0001' (boxes, 24),
-- '001','000301','' (both lines). None: '001','000399','0001', '001','000301','0009'.
SELECT CAST(julianday(o.dataconsegna) - julianday('1970-01-01') AS INTEGER) + 62092 AS DataConsegna,
       coalesce(c.anrag, o.cliente) AS Cliente, r.articolo AS Articolo, r.colore AS Colore,
       r.qta AS Qta,
       (SELECT coalesce(SUM(a.qta), 0) FROM Assegnazioni a
         WHERE a.ditta = r.ditta AND a.ordine = r.ordine AND a.rigo = r.rigo) AS QtaAss,
       r.nrpezze AS NrDa, r.rigo AS Rigo
FROM OrdiniRighe r
JOIN Ordini o ON o.ditta = r.ditta AND o.ordine = r.ordine
LEFT JOIN Conti c ON c.ditta = o.ditta AND c.conto = o.cliente
WHERE r.ditta = trim(@ditta) AND ltrim(r.ordine, '0') = ltrim(trim(@numord), '0')
  AND (coalesce(trim(@rigord), '') = '' OR ltrim(r.rigo, '0') = ltrim(trim(@rigord), '0'))
ORDER BY r.rigo;
