-- inputs: @ditta, @pezza
-- CercaSuPezzaVecchia (Mod_FunzioniGlobali.vb): the piece number of a piece read in the old
-- numbering (only with Sistema.BarcodePezza and a code of 8 characters or more).
-- Gives a row: '001','10001001' (-> 001001). None: '001','99999999'.
SELECT pezza AS PEZZA
FROM Pezze
WHERE ditta = trim(@ditta) AND pezzavecchia <> ''
  AND ltrim(pezzavecchia, '0') = ltrim(trim(@pezza), '0');
