-- inputs: @ditta, @ubicazione
-- The pieces in stock at a location (no caller in src/ yet; for Stoccaggio).
-- Gives rows: '001','A01001' (001001, 001002, 001010). None: '001','C03001'.
SELECT pezza AS pezza, articolo AS articolo, magazzino AS magazzino, colore AS colore,
       quantita AS quantita
FROM Pezze
WHERE ditta = trim(@ditta) AND ubicazione = upper(trim(@ubicazione)) AND venduta = 'N'
ORDER BY pezza;
