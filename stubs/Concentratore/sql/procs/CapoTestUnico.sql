-- inputs: @ditta, @capo
-- test_capo_inserito (Mod_FunzioniGlobali.vb; Resi, only with Sistema.Controllo_Attivato bit 1): a
-- garment barcode (the caller sends its first 12 characters): article, colour, size position
-- (0 = TAGLIATT1) and the article's size scale.
-- Gives a row: '001','800000000011' (CAPO0001 000002 M), '001','800000000021' (CAPO0002 000001 44).
-- None: '001','800000000099'.
SELECT rtrim(substr(b.chiave, 1, 8)) AS ARTICOLO, substr(b.chiave, 9, 6) AS COLORE,
       CAST(substr(b.chiave, 15, 2) AS INTEGER) AS POSIZIONALE,
       t.tagliatt1 AS TAGLIATT1, t.tagliatt2 AS TAGLIATT2, t.tagliatt3 AS TAGLIATT3,
       t.tagliatt4 AS TAGLIATT4, t.tagliatt5 AS TAGLIATT5, t.tagliatt6 AS TAGLIATT6,
       t.tagliatt7 AS TAGLIATT7, t.tagliatt8 AS TAGLIATT8
FROM CapiBarcode b
JOIN TaglieArticolo t ON t.ditta = b.ditta AND t.articolo = rtrim(substr(b.chiave, 1, 8))
WHERE b.ditta = trim(@ditta) AND substr(b.barcode, 1, 12) = substr(trim(@capo), 1, 12);
