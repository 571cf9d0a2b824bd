-- inputs: @ditta, @chiave, @barcode
-- Resi, "?" panel with "Barcode" checked (Frm_Resi.vb btnOkCapo_Click): links a scanned barcode to
-- chiave = article (8, padded) + colour (6) + size position (2); CapoTestUnico then finds it.
-- A barcode already linked is linked anew. Example: '001','CAPO0001000002' || '03',
-- '800000000013' -> CapoTestUnico '001','800000000013' gives CAPO0001 000002 XL. Returns no rows.
DELETE FROM CapiBarcode WHERE ditta = trim(@ditta) AND barcode = trim(@barcode);
INSERT INTO CapiBarcode (ditta, barcode, chiave)
SELECT trim(@ditta), trim(@barcode), @chiave
WHERE coalesce(trim(@barcode), '') <> '' AND length(@chiave) >= 16;
