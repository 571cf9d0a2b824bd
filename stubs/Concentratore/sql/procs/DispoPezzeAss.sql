-- inputs: @ditta, @sigla, @dispo, @tiporec, @progdfm
-- Associazione (Frm_Vendita.Liste.vb ricerca_disposizione): the disposition line prgDFM (third field of
-- the barcode) of a pieces disposition (tiporec P) that can be picked: its article, colour and the
-- metres to associate (SOMMA).
-- Gives a row: '001','A','000301','P','001' (ART00001/000002, 100), '001','A','000301','P','002'.
-- None: '001','A','000301','P','009', '001','A','000399','P','001'.
SELECT r.articolo AS ARTICOLO, r.colore AS COLORE, r.qta AS SOMMA
FROM DisposizioniRighe r
JOIN Disposizioni d ON d.ditta = r.ditta AND d.sigla = r.sigla AND d.dispo = r.dispo
WHERE r.ditta = trim(@ditta) AND d.sigla = upper(trim(@sigla))
  AND ltrim(d.dispo, '0') = ltrim(trim(@dispo), '0') AND d.stato = 'PR'
  AND (coalesce(trim(@tiporec), '') = '' OR d.tipo = upper(trim(@tiporec)))
  AND ltrim(r.rigo, '0') = ltrim(trim(@progdfm), '0');
