-- inputs: @ditta, @bolla
-- Rientro pezze, "? Bolla" (Frm_InvioRientro.vb btnBolla_Click): the real number of the delivery
-- note whose provisional number (8) and date ddMMyy (6) the pieces were sent with (@bolla, 14
-- characters). Notes in Bolle come first; otherwise the hub numbers the note from the first record
-- in Ricevuti (tx2protex) that ends with those 14 characters (the record's last fields), as
-- 900000 + its id, so a note sent in this session is found too.
-- Gives a row: '001','00140509150124' (000123). None: '001','00000000010101'.
SELECT NrBolla FROM (
    SELECT nrbolla AS NrBolla, 0 AS fonte
    FROM Bolle
    WHERE ditta = trim(@ditta) AND nrfalso || data = trim(@bolla)
    UNION ALL
    SELECT printf('%06d', 900000 + MIN(id)), 1
    FROM Ricevuti
    WHERE procedura = 'tx2protex' AND length(trim(@bolla)) = 14 AND substr(record, -14) = trim(@bolla)
    GROUP BY substr(record, -14)
)
ORDER BY fonte
LIMIT 1;
