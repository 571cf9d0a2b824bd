-- inputs: @ditta, @scatola, @sigla, @ordinedispo
-- Rientro scatole by order (Frm_RientroScatole.vb ricerca_scatola: sigla '*', ordinedispo = the
-- order padded to 8): an unsold box out at the confection maker for that order; with another sigla,
-- for the disposition sigla + ordinedispo. Rigo is the order (disposition) line it fills.
-- Gives a row: '001','00002001','*','00000401' (rigo 1, 12), '001','00002003','*','00000401'.
-- None: '001','00002011','*','00000401' (for a disposition), '001','00001001','*','00000401' (in
-- stock), '001','00009999','*','00000401'.
SELECT articolo AS Articolo, colore AS Colore, qta AS Qta, conf_rigo AS Rigo
FROM Scatole
WHERE ditta = trim(@ditta) AND ltrim(scatola, '0') = ltrim(trim(@scatola), '0') AND venduta = 'N'
  AND CASE WHEN trim(@sigla) = '*'
           THEN conf_ordine <> '' AND ltrim(conf_ordine, '0') = ltrim(trim(@ordinedispo), '0')
           ELSE conf_dispo <> '' AND substr(conf_dispo, 1, 1) = upper(trim(@sigla))
                AND ltrim(substr(conf_dispo, 2), '0') = ltrim(trim(@ordinedispo), '0')
      END;
