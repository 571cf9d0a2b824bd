-- inputs: @ditta, @subbio, @fornitore, @data, @tipo
-- Carico/scarico subbi, send (Frm_CaricoScarico.vb btnInvia_Click): records the movement on the GAS
-- beam: tipo 1 = carico (loaded here, stato C), otherwise scarico (to the supplier, stato S); the
-- supplier (kept when none is given) and the day number (DataGiulianoA). SubbioGASTest shows it.
-- Example: '001','0000000301','000101','82361','0' -> 301 becomes S / 000101 / 82361.
-- Returns no rows.
UPDATE SubbiGAS
SET stato = CASE WHEN trim(@tipo) = '1' THEN 'C' ELSE 'S' END,
    fornitore = coalesce(nullif(trim(@fornitore), ''), fornitore),
    data = coalesce(trim(@data), '')
WHERE ditta = trim(@ditta) AND ltrim(codice, '0') = ltrim(trim(@subbio), '0');
