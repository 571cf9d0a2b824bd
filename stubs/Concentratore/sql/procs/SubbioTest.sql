-- inputs: @ditta, @subbio
-- test_subbio_inserito (Mod_FunzioniGlobali.vb; Prelievo subbi, only with
-- Sistema.Controllo_Attivato bit 1): the beam, wherever it is.
-- Gives a row: '001','000201', '001','000203'. None: '001','000299'.
SELECT articolo AS Articolo, colore AS Colore, bagno AS Bagno, confezione AS Confezione,
       ordine AS Ordine, kg AS Kg, metri AS Metri, magazzino AS MagOut, descrart AS DescrArt,
       stato AS Stato
FROM Subbi
WHERE ditta = trim(@ditta) AND ltrim(subbio, '0') = ltrim(trim(@subbio), '0');
