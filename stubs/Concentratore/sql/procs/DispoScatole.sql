-- inputs: @ditta, @sigla, @dispo
-- Vendita / Invio in orditura scatole (Frm_Vendita.Liste.vb ricerca_disposizione): the unsold boxes of a
-- disposition that can be picked. Frm_Vendita reads them by position in Tab_Appoggio (0 numero,
-- 1 KEYSDI, 2 ARTICOLO, 3 COLORE, 4 PARTITA, 6 CONFEZIONE, 7 KGNETTO), so keep this order.
-- Gives rows: '001','V','000102' (00001001, 00001002), '001','D','000203' (00001010, 00001011).
-- None: '001','V','000103' (closed), '001','V','000199'.
SELECT s.scatola AS KEYSDI, s.articolo AS ARTICOLO, s.colore AS COLORE, s.partita AS PARTITA,
       s.bagno AS BAGNO, s.confezione AS CONFEZIONE, s.kgnetto AS KGNETTO, s.nazione AS NAZIONE
FROM Scatole s
JOIN Disposizioni d ON d.ditta = s.ditta AND d.sigla = s.sigla_dispo AND d.dispo = s.dispo
WHERE s.ditta = trim(@ditta) AND d.sigla = upper(trim(@sigla))
  AND ltrim(d.dispo, '0') = ltrim(trim(@dispo), '0') AND d.stato = 'PR' AND s.venduta = 'N'
ORDER BY s.scatola;
