-- inputs: @ditta, @articolo, @colore, @partita, @bagno, @tipo
-- Filati in tessitura, a list row clicked (Frm_FilatiTess.vb): where the yarn of that article and
-- colour lies. The caller passes partita and bagno (tipo 1, Sistema.InvioFilatiTess bit 1) or
-- leaves them empty (tipo 0): empty ones do not narrow the search.
-- Gives rows: '001','FIL00001','000000','','',0 (four places), '001','FIL00001','000000','000124',
-- '000046',1. None: '001','FIL00009','000000','','',0.
SELECT magazzino AS Magazzino, ubicazione AS Ubicazione, quantita AS Quantita, partita AS Partita,
       bagno AS Bagno, articolo AS Articolo, colore AS Colore
FROM FilatiGiacenze
WHERE ditta = trim(@ditta) AND articolo = upper(trim(@articolo))
  AND (coalesce(trim(@colore), '') = '' OR colore = trim(@colore))
  AND (coalesce(trim(@partita), '') = '' OR ltrim(partita, '0') = ltrim(trim(@partita), '0'))
  AND (coalesce(trim(@bagno), '') = '' OR ltrim(bagno, '0') = ltrim(trim(@bagno), '0'))
ORDER BY magazzino, ubicazione;
