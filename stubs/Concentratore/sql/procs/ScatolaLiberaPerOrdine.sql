-- inputs: @ditta, @scatola
-- Assegnazione scatole (Frm_Assegnazione.vb ricerca_oper): an unsold box in stock (not out at the
-- confection maker) not yet assigned to an order line. Frm_Assegnazione writes the typed number
-- into column 0, so Scatola stays first; Magazzino must be the form's warehouse.
-- Gives a row: '001','00001003' (ART00002/000003, 12), '001','00001004', '001','00001006' (MAG002).
-- None: '001','00001005' (already assigned), '001','00001009' (sold), '001','00009999'.
SELECT s.scatola AS Scatola, s.articolo AS Articolo, s.colore AS Colore, s.qta AS Qta,
       s.magazzino AS Magazzino
FROM Scatole s
WHERE s.ditta = trim(@ditta) AND ltrim(s.scatola, '0') = ltrim(trim(@scatola), '0')
  AND s.venduta = 'N' AND s.conf_ordine = '' AND s.conf_dispo = ''
  AND NOT EXISTS (SELECT 1 FROM Assegnazioni a WHERE a.ditta = s.ditta AND a.scatola = s.scatola);
