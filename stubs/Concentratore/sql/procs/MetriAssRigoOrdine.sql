-- inputs: @ditta, @numord, @articolo, @colore
-- Assegnazione pezze (Frm_AssegnDorneren.vb controlla_codice_ordine): the metres of pieces already
-- assigned to the order for that article and colour; no row when none are.
-- Gives a row: '001','000301','ART00002','000003' (40 = the whole line 0002: "già assegnati i
-- metri"). None: '001','000301','ART00001','000001'.
SELECT SUM(qta) AS QTAASS
FROM Assegnazioni
WHERE ditta = trim(@ditta) AND ltrim(ordine, '0') = ltrim(trim(@numord), '0')
  AND articolo = upper(trim(@articolo)) AND colore = trim(@colore) AND pezza <> ''
GROUP BY ordine, articolo, colore;
