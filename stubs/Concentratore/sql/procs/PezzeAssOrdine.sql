-- inputs: @ditta, @ordine
-- Assegnazione pezze (Frm_Assegnazione.vb controlla_codice_ordine): the pieces already assigned to
-- an order.
-- Gives a row: '001','000301' (001011, 40 m). None: '001','000302'.
SELECT a.pezza AS Pezza, a.articolo AS Articolo, a.colore AS Colore, a.qta AS Quantita, a.rigo AS Rigo
FROM Assegnazioni a
WHERE a.ditta = trim(@ditta) AND ltrim(a.ordine, '0') = ltrim(trim(@ordine), '0') AND a.pezza <> ''
ORDER BY a.pezza;
