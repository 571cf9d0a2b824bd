-- inputs: @ditta, @fornitore
-- Carico/scarico subbi (Frm_CaricoScarico.vb test_fornitore) and Resi (Frm_Resi.vb, customer 123
-- typed -> 950123): a supplier or customer and its name (ANRAG).
-- Gives a row: '001','000101' (Tessitura Rossi), '001','950123' (Cliente Resi Bianchi).
-- None: '001','000999', '001','950999'.
SELECT conto AS CONTO, anrag AS ANRAG
FROM Conti
WHERE ditta = trim(@ditta) AND ltrim(conto, '0') = ltrim(trim(@fornitore), '0');
