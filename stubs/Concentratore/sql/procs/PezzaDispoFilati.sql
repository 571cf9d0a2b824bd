-- inputs: @ditta, @pezza, @tipo
-- Filati in tessitura, invio (Frm_FilatiTess.vb controlla_oper): the yarn a telata needs, one row a
-- yarn lot and piece. tipo is CInt(chkPezza.Checked): -1 = @pezza is a piece woven from the telata,
-- 0 = @pezza is the telata (the beam's code) itself.
-- Gives rows: '001','000201',0 (pieces 002001 and 002002), '001','002001',-1 (FIL00001 and FIL00002).
-- None: '001','000299',0, '001','002999',-1.
SELECT articolo AS Articolo, colore AS Colore, cldescr AS ClDescr, kg AS Kg, partita AS Partita,
       bagno AS Bagno, confezione AS Confezione, ordine AS Ordine, telata AS Telata, pezza AS Pezza
FROM FilatiTelata
WHERE ditta = trim(@ditta)
  AND CASE WHEN CAST(@tipo AS INTEGER) <> 0 THEN ltrim(pezza, '0') ELSE ltrim(telata, '0') END
      = ltrim(trim(@pezza), '0')
ORDER BY telata, pezza, articolo;
