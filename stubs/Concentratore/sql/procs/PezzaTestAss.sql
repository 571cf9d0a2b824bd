-- inputs: @ditta, @pezza, @articolo, @colore
-- Associazione (Frm_Vendita, check_value_pezza "A"): the piece in stock with the article and colour
-- of the disposition line (DispoPezzeAss); same columns as PezzaTest.
-- Gives a row: '001','001012','ART00001','000002'. None: '001','001001','ART00001','000002' (other
-- colour), '001','009999','ART00001','000002' (no such piece).
SELECT pezza AS PEZZA, quantita AS QUANTITA, articolo AS ARTICOLO, magazzino AS MAGAZZINO,
       colore AS COLORE, stagionema AS STAGIONEMA, ordinecliente AS ORDINECLIENTE,
       cliente AS CLIENTE, prezzo AS PREZZO, bagno AS BAGNO, pezzatipo AS PEZZATIPO,
       qualitafinito AS QUALITAFINITO, qualitagreggio AS QUALITAGREGGIO, abbuoni AS ABBUONI,
       kg AS KG, ubicazione AS UBICAZIONE
FROM Pezze
WHERE ditta = trim(@ditta) AND ltrim(pezza, '0') = ltrim(trim(@pezza), '0') AND venduta = 'N'
  AND articolo = upper(trim(@articolo)) AND colore = trim(@colore);
