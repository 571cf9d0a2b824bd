-- inputs: @ditta, @sigla, @dispo
-- Vendita pezze with PezzaAlternativa 1 (Frm_Vendita.Liste.vb trova_pezze_forzate): the pieces forced
-- onto the disposition; PezzaVenduta is the piece number once it is sold, else empty; NumOrdine/
-- PrgOrdine '000000'/'0000' when the piece has no order (the record takes them at that width).
-- Gives a row: '001','V','000101' (001010). None: '001','D','000202'.
SELECT p.pezza AS Pezza, p.quantita AS Qta, p.articolo AS Articolo, p.colore AS Colore,
       p.bagno AS Bagno, CASE WHEN p.numordine = '' THEN '000000' ELSE p.numordine END AS NumOrdine,
       CASE WHEN p.prgordine = '' THEN '0000' ELSE p.prgordine END AS PrgOrdine, p.prgcdi AS PrgCDI,
       CASE WHEN p.venduta = 'S' THEN p.pezza ELSE '' END AS PezzaVenduta
FROM Pezze p
JOIN Disposizioni d ON d.ditta = p.ditta AND d.sigla = p.sigla_dispo AND d.dispo = p.dispo
WHERE p.ditta = trim(@ditta) AND d.sigla = upper(trim(@sigla))
  AND ltrim(d.dispo, '0') = ltrim(trim(@dispo), '0') AND p.forzata = 'S'
ORDER BY p.pezza;
