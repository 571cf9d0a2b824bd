-- inputs: @ditta, @articolo, @colore, @magazzino
-- Assegnazione pezze, "?" (Frm_AssegnDorneren.vb btnPnl_Click, Frm_Assegnazione.vb): the pieces of an
-- article and colour that can still be assigned (not sold, not in Assegnazioni). Frm_AssegnDorneren
-- passes the warehouse too, and then only that warehouse's pieces are listed (Frm_Assegnazione
-- passes none).
-- Gives rows: '001','ART00001','000001' (001001, 001002, 001007, 001008, 001010),
-- '001','ART00001','000002','MAG001'. None: '001','ART00009','000009'.
SELECT p.pezza AS Pezza, p.articolo AS Articolo, p.colore AS Colore, p.quantita AS Quantita,
       p.magazzino AS Magazzino
FROM Pezze p
WHERE p.ditta = trim(@ditta) AND p.articolo = upper(trim(@articolo)) AND p.colore = trim(@colore)
  AND p.venduta = 'N'
  AND (coalesce(trim(@magazzino), '') = '' OR p.magazzino = upper(trim(@magazzino)))
  AND NOT EXISTS (SELECT 1 FROM Assegnazioni a WHERE a.ditta = p.ditta AND a.pezza = p.pezza)
ORDER BY p.pezza;
