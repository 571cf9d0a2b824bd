-- inputs: @ditta, @pezza
-- Vendita pezze (Frm_Vendita.Lettura.vb ricerca_pezza_scatola, with Sistema.PezzaAlternativa > 0): a piece
-- not in the pick list that is not sold. Forzata S = forced onto a disposition; NumOrdine/PrgOrdine
-- its order line ('000000'/'0000' when none: the caller converts them with CInt). The first column,
-- numero, stands where Tab_Appoggio has its own: Frm_Vendita.Sostituzione_Associazione.vb reads
-- this result by position (1 piece, 2 article, 3 colour, 4 metres) as if it were Tab_Appoggio.
-- Gives a row: '001','001012', '001','001010' (Forzata S). None: '001','001009' (sold), '001','009999'.
SELECT NULL AS numero, pezza AS PEZZA, articolo AS ARTICOLO, colore AS COLORE, quantita AS QUANTITA,
       bagno AS BAGNO, forzata AS Forzata,
       CASE WHEN numordine = '' THEN '000000' ELSE numordine END AS NumOrdine,
       CASE WHEN prgordine = '' THEN '0000' ELSE prgordine END AS PrgOrdine
FROM Pezze
WHERE ditta = trim(@ditta) AND ltrim(pezza, '0') = ltrim(trim(@pezza), '0') AND venduta = 'N';
