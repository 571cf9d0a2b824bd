-- inputs: @ditta, @cliente
-- Whether a customer is blocked: bloccato S or N (no caller in src/ yet).
-- Gives a row: '001','000202' (S), '001','000201' (N). None: '001','000999'.
SELECT bloccato AS bloccato, conto AS conto, anrag AS anrag
FROM Conti
WHERE ditta = trim(@ditta) AND tipo = 'C' AND ltrim(conto, '0') = ltrim(trim(@cliente), '0');
