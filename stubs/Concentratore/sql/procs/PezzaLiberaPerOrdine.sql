-- inputs: @ditta, @pezza
-- Assegnazione pezze (Frm_AssegnDorneren.vb ricerca_pezza; Frm_Assegnazione.vb ricerca_oper): a piece
-- that is not sold and not yet assigned to an order line (Assegnazioni). The first column, numero,
-- stands where Tab_Appoggio has its own: Frm_AssegnDorneren writes the typed number into column 1
-- (Pezza) of this result, then reads Articolo, Colore, Pezza and Qta by name.
-- Gives a row: '001','001007' (ART00001/000001, 55 m), '001','001012'. None: '001','001011' (already
-- assigned to order 000301), '001','001009' (sold), '001','009999'.
SELECT NULL AS numero, p.pezza AS Pezza, p.articolo AS Articolo, p.colore AS Colore,
       p.quantita AS Qta
FROM Pezze p
WHERE p.ditta = trim(@ditta) AND ltrim(p.pezza, '0') = ltrim(trim(@pezza), '0') AND p.venduta = 'N'
  AND NOT EXISTS (SELECT 1 FROM Assegnazioni a WHERE a.ditta = p.ditta AND a.pezza = p.pezza);
