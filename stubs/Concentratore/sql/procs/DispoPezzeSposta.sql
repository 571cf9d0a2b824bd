-- inputs: @ditta, @sigla, @dispo
-- Prelievo pezze, "Scelta Dispo" (Frm_Prelievo.vb ricerca_disposizione): the unsold pieces of a
-- disposition, one grid row each; a finished (or else greige) quality A or I sends them to the
-- special location.
-- Gives rows: '001','P','000401' (001003 quality A, 001004). None: '001','P','000499'.
SELECT p.pezza AS PEZZA, p.articolo AS ARTICOLO, p.magazzino AS MAGAZZINO, p.colore AS COLORE,
       p.quantita AS QUANTITA, p.qualitafinito AS QUALITAFINITO, p.qualitagreggio AS QUALITAGREGGIO
FROM Pezze p
JOIN Disposizioni d ON d.ditta = p.ditta AND d.sigla = p.sigla_dispo AND d.dispo = p.dispo
WHERE p.ditta = trim(@ditta) AND d.sigla = upper(trim(@sigla))
  AND ltrim(d.dispo, '0') = ltrim(trim(@dispo), '0') AND d.stato = 'PR' AND p.venduta = 'N'
ORDER BY p.pezza;
