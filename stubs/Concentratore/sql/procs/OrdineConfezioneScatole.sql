-- inputs: @ditta, @ordine
-- Rientro scatole by order (Frm_RientroScatole.vb controlla_ordine_dispo): the lines of the order.
-- Gives rows: '001','000401' (rigo 0001 CAPO0001/000002 20, rigo 0002 CAPO0001/000001 10).
-- None: '001','000499'.
SELECT articolo AS Articolo, colore AS Colore, qta AS Qta, rigo AS Rigo
FROM OrdiniRighe
WHERE ditta = trim(@ditta) AND ltrim(ordine, '0') = ltrim(trim(@ordine), '0')
ORDER BY rigo;
