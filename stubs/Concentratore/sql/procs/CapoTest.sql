-- inputs: @ditta, @capo
-- A garment barcode: article, colour and size position (no caller in src/ yet; see CapoTestUnico).
-- Gives a row: '001','800000000012' (CAPO0001 000002 2). None: '001','800000000099'.
SELECT rtrim(substr(chiave, 1, 8)) AS articolo, substr(chiave, 9, 6) AS colore,
       CAST(substr(chiave, 15, 2) AS INTEGER) AS posizionale
FROM CapiBarcode
WHERE ditta = trim(@ditta) AND substr(barcode, 1, 12) = substr(trim(@capo), 1, 12);
