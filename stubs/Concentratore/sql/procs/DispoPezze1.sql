-- inputs: @ditta, @sigla, @dispo
-- Vendita pezze with PezzaAlternativa 1 (Frm_Vendita.Liste.vb trova_quantita_vendute): what has already
-- been sold on the disposition, by article, colour and bagno.
-- Gives a row: '001','V','000101' (ART00001/000001/B00001, 48 m, 1 piece). None: '001','D','000202'.
SELECT p.articolo AS Articolo, p.colore AS Colore, p.bagno AS Bagno, SUM(p.quantita) AS Qta,
       COUNT(*) AS NrPezze, MIN(p.numordine) AS NumOrdine, MIN(p.prgordine) AS PrgOrdine
FROM Pezze p
JOIN Disposizioni d ON d.ditta = p.ditta AND d.sigla = p.sigla_dispo AND d.dispo = p.dispo
WHERE p.ditta = trim(@ditta) AND d.sigla = upper(trim(@sigla))
  AND ltrim(d.dispo, '0') = ltrim(trim(@dispo), '0') AND p.venduta = 'S'
GROUP BY p.articolo, p.colore, p.bagno
ORDER BY p.articolo, p.colore, p.bagno;
