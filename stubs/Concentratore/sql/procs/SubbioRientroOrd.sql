-- inputs: @ditta, @subbio
-- Rientro subbi / Rientro subbi da orditura (Frm_InvioRientro.vb trova_dati_oper, InvioRientro
-- .nome_stored): a beam that is out (at the warper O or the weaver T) and can come back.
-- Gives a row: '001','000203' (MAG002, 1200 m), '001','000204', '001','000205'. None: '001','000201'
-- (in our warehouse), '001','000299'.
SELECT metri AS Metri, magazzino AS MagOut, descrart AS DescrArt, kg AS Kg
FROM Subbi
WHERE ditta = trim(@ditta) AND ltrim(subbio, '0') = ltrim(trim(@subbio), '0') AND stato <> 'M';
