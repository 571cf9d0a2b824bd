-- inputs: @ditta, @numord, @rigord
-- Assegnazione scatole (Frm_Assegnazione.vb controlla_codice_ordine): the quantity already assigned
-- to the order line (0 when nothing is).
-- Gives a row: '001','000302','0002' (12, more than the 10 ordered), '001','000302','0001' (0).
-- Always one row.
SELECT coalesce(SUM(qta), 0) AS QtaAss
FROM Assegnazioni
WHERE ditta = trim(@ditta) AND ltrim(ordine, '0') = ltrim(trim(@numord), '0')
  AND ltrim(rigo, '0') = ltrim(trim(@rigord), '0');
