-- inputs: @ditta, @carrello
-- test_carrello_inserito (Mod_FunzioniGlobali.vb): does the cart exist? Only the row count is read.
-- Gives a row: '001','CAR0000001'. None: '001','CAR0000099'.
SELECT ubicazione AS UBICAZIONE, carrello AS CARRELLO
FROM Carrelli
WHERE ditta = trim(@ditta) AND carrello = upper(replace(@carrello, ' ', ''));
