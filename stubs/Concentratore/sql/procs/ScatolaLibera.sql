-- inputs: @ditta, @scatola
-- Vendita scatole, a box not in the pick list (Frm_Vendita.Lettura.vb ricerca_pezza_scatola,
-- Frm_Vendita.Sostituzione_Associazione.vb substitution): an unsold box; DISPO is the disposition it is on (sigla +
-- number, empty if none) and STATO that disposition's state: a box on a disposition not in state PR
-- cannot be picked.
-- Gives a row: '001','00001008' (free, stands in for 00001001), '001','00001007' (on V000103, CH).
-- None: '001','00001009' (sold), '001','00009999'.
SELECT CASE WHEN s.dispo = '' THEN '' ELSE s.sigla_dispo || s.dispo END AS DISPO,
       coalesce(d.stato, '') AS STATO, s.scatola AS SCATOLA, s.articolo AS ARTICOLO,
       s.colore AS COLORE, s.partita AS PARTITA, s.confezione AS CONFEZIONE, s.kgnetto AS KGNETTO,
       s.bagno AS BAGNO
FROM Scatole s
LEFT JOIN Disposizioni d ON d.ditta = s.ditta AND d.sigla = s.sigla_dispo AND d.dispo = s.dispo
WHERE s.ditta = trim(@ditta) AND ltrim(s.scatola, '0') = ltrim(trim(@scatola), '0')
  AND s.venduta = 'N';
