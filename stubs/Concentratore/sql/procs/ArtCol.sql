-- inputs: @mag, @art, @col
-- Carico/scarico campionario (Frm_ArtCol.vb ricerca_artcol; barcode ART00001000001 = article 8 +
-- colour 6): the sample of an article and colour in a warehouse, with its descriptions and metres.
-- No row: on Scarico "non presente", on Carico the stock starts at 0.
-- Gives a row: 'MAG001','ART00001','000001' (12 m), 'MAG001','ART00002','000003'.
-- None: 'MAG002','ART00001','000001', 'MAG001','ART00009','000009'.
SELECT art_descr AS ART_DESCR, col_descr AS COL_DESCR, metri AS METRI
FROM Campionario
WHERE magazzino = upper(trim(@mag)) AND articolo = upper(trim(@art)) AND colore = upper(trim(@col));
