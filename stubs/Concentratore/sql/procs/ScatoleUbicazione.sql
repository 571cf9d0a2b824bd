-- inputs: @ditta, @ubicazione
-- The boxes in stock at a location (no caller in src/ yet; for Stoccaggio).
-- Gives rows: '001','C03001' (00001001, 00001002, 00001007, 00001008). None: '001','A01001'.
SELECT scatola AS scatola, articolo AS articolo, colore AS colore
FROM Scatole
WHERE ditta = trim(@ditta) AND ubicazione = upper(trim(@ubicazione)) AND venduta = 'N'
ORDER BY scatola;
