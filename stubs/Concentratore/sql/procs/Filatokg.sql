-- inputs: @ditta, @magazzino, @articolo, @colore, @partita, @bagno, @confezione, @ordine
-- trova_kg_filato (Mod_FunzioniGlobali.vb; Prelievo, Filati in tessitura): the stock of a yarn lot
-- (article, partita, bagno) in a warehouse, one row a location, the largest first (the caller reads
-- row 0). Colour, packing and order are the defaults the caller gives scanned yarn ('000000',
-- '  ', '000000') and do not narrow the search.
-- Gives rows: '001','MAG001','FIL00001','000000','000123','000045','  ','000000' (100 kg at C03001,
-- 20 at C03002). None: the same lot in 'MAG009', or partita '000999'.
SELECT quantita AS QUANTITA, antipolavorante AS ANTIPOLAVORANTE, ubicazione AS UBICAZIONE,
       confezione AS CONFEZIONE, colli AS COLLI, articolo AS ARTICOLO, colore AS COLORE,
       codart AS CODART
FROM FilatiGiacenze
WHERE ditta = trim(@ditta) AND magazzino = upper(trim(@magazzino))
  AND articolo = upper(trim(@articolo)) AND ltrim(partita, '0') = ltrim(trim(@partita), '0')
  AND ltrim(bagno, '0') = ltrim(trim(@bagno), '0')
ORDER BY quantita DESC, ubicazione;
