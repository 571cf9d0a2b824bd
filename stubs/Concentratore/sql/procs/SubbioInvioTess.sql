-- inputs: @ditta, @subbio
-- Invio subbi / Invio subbi in tessitura (Frm_InvioRientro.vb trova_dati_oper, InvioRientro
-- .nome_stored): a beam in our warehouse (stato M) that can be sent.
-- Gives a row: '001','000201' (MAG001, 1500 m), '001','000202'. None: '001','000203' (at the
-- warper), '001','000299'.
SELECT magazzino AS MagOut, metri AS Metri, kg AS Kg, descrart AS DescrArt
FROM Subbi
WHERE ditta = trim(@ditta) AND ltrim(subbio, '0') = ltrim(trim(@subbio), '0') AND stato = 'M';
