-- inputs: @ditta, @mag, @ubic
-- Vendita capi per ubicazione (Frm_VenditaMali.vb trova_capi): the garments lying at a location of a
-- warehouse, one row an article, colour and size.
-- Gives rows: '001','MAG001','D01001' (CAPO0001 000002 M 5, L 3), '001','MAG001','D01002'.
-- None: '001','MAG001','A01001', '001','MAG002','D01001'.
SELECT g.articolo AS Articolo, g.colore AS Colore,
       CASE g.posizionale WHEN 0 THEN t.tagliatt1 WHEN 1 THEN t.tagliatt2 WHEN 2 THEN t.tagliatt3
            WHEN 3 THEN t.tagliatt4 WHEN 4 THEN t.tagliatt5 WHEN 5 THEN t.tagliatt6
            WHEN 6 THEN t.tagliatt7 ELSE t.tagliatt8 END AS Taglia,
       g.qta AS Qta, g.posizionale AS PosTaglia
FROM CapiGiacenze g
JOIN TaglieArticolo t ON t.ditta = g.ditta AND t.articolo = g.articolo
WHERE g.ditta = trim(@ditta) AND g.magazzino = upper(trim(@mag)) AND g.ubicazione = upper(trim(@ubic))
ORDER BY g.articolo, g.colore, g.posizionale;
