-- inputs: @ditta, @cliente
-- The order lines of a customer (no caller in src/ yet).
-- Gives rows: '001','000201' (orders 000301 and 000401). None: '001','000999'.
SELECT o.cliente AS conto, r.ordine AS ordine, r.rigo AS rigo, o.tipordine AS tipordine,
       r.articolo AS articolo, r.colore AS colore, r.qta AS qta, r.autoriz AS autoriz,
       r.varianterif AS varianterif
FROM OrdiniRighe r
JOIN Ordini o ON o.ditta = r.ditta AND o.ordine = r.ordine
WHERE r.ditta = trim(@ditta) AND ltrim(o.cliente, '0') = ltrim(trim(@cliente), '0')
ORDER BY r.ordine, r.rigo;
