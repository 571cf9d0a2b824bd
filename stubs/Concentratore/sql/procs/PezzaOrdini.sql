-- inputs: @ditta, @pezza
-- Assegnazione pezze, a piece read before an order (Frm_Assegnazione.vb trova_ordini_pezza): the
-- orders with a line of the piece's article and colour (delivery date as DataGiulianoDa reads it,
-- customer name).
-- Gives rows: '001','001007' (order 000301), '001','001014' (000301 and 000302). None: '001','001003'
-- (ART00001/000002: no order wants it), '001','009999'.
SELECT DISTINCT o.ordine AS Ordine,
       CAST(julianday(o.dataconsegna) - julianday('1970-01-01') AS INTEGER) + 62092 AS DataConsegna,
       coalesce(c.anrag, o.cliente) AS Cliente
FROM Pezze p
JOIN OrdiniRighe r ON r.ditta = p.ditta AND r.articolo = p.articolo AND r.colore = p.colore
JOIN Ordini o ON o.ditta = r.ditta AND o.ordine = r.ordine
LEFT JOIN Conti c ON c.ditta = o.ditta AND c.conto = o.cliente
WHERE p.ditta = trim(@ditta) AND ltrim(p.pezza, '0') = ltrim(trim(@pezza), '0') AND p.venduta = 'N'
ORDER BY o.ordine;
