-- inputs: @ditta, @subbio
-- Carico/scarico subbi (Frm_CaricoScarico.vb test_subbio): does the GAS beam exist? Only the row
-- count is read; STATO, FORNITORE and DATA show what SubbioGASUpdate last did.
-- Gives a row: '001','0000000301', '001','0000000302'. None: '001','0000000399'.
SELECT codice AS CODICESUBGAS, descrizione AS DESCRIZIONE, stato AS STATO,
       fornitore AS FORNITORE, data AS DATA
FROM SubbiGAS
WHERE ditta = trim(@ditta) AND ltrim(codice, '0') = ltrim(trim(@subbio), '0');
