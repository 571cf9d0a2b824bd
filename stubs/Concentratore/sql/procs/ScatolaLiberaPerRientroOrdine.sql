-- inputs: @ditta, @scatola
-- Rientro scatole by disposition (Frm_RientroScatole.vb ricerca_scatola with "Disposizione"
-- checked): an unsold box out at the confection maker for a disposition. Partita is that
-- disposition, sigla + number: the caller loads its lines with DispoConfezioneScatole.
-- Gives a row: '001','00002011' (R000501 rigo 1, 9), '001','00002012'. None: '001','00002001'
-- (for an order), '001','00009999'.
SELECT articolo AS Articolo, colore AS Colore, qta AS Qta, conf_rigo AS Rigo, conf_dispo AS Partita
FROM Scatole
WHERE ditta = trim(@ditta) AND ltrim(scatola, '0') = ltrim(trim(@scatola), '0') AND venduta = 'N'
  AND conf_dispo <> '';
