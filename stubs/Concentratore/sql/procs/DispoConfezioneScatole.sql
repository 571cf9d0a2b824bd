-- inputs: @ditta, @sigla, @dispo
-- Rientro scatole by disposition (Frm_RientroScatole.vb controlla_ordine_dispo: sigla = first
-- character, dispo = the other 8): the lines of a disposition that can be picked.
-- Gives rows: '001','R','00000501' (rigo 001 CAPO0001/000002 15, rigo 002 CAPO0001/000001 6).
-- None: '001','R','00000599'.
SELECT r.articolo AS Articolo, r.colore AS Colore, r.qta AS Qta, r.rigo AS Rigo
FROM DisposizioniRighe r
JOIN Disposizioni d ON d.ditta = r.ditta AND d.sigla = r.sigla AND d.dispo = r.dispo
WHERE r.ditta = trim(@ditta) AND d.sigla = upper(trim(@sigla))
  AND ltrim(d.dispo, '0') = ltrim(trim(@dispo), '0') AND d.stato = 'PR'
ORDER BY r.rigo;
