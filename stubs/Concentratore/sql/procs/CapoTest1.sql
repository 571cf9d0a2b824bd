-- inputs: @ditta, @articolo
-- test_capo_inserito1 (Mod_FunzioniGlobali.vb; Resi "?" panel): the size scale of an article, to
-- find the position of a typed size.
-- Gives a row: '001','CAPO0001' (S M L XL XXL), '001','CAPO0002' (44 ... 54). None: '001','CAPO0009'.
SELECT tagliatt1 AS TAGLIATT1, tagliatt2 AS TAGLIATT2, tagliatt3 AS TAGLIATT3,
       tagliatt4 AS TAGLIATT4, tagliatt5 AS TAGLIATT5, tagliatt6 AS TAGLIATT6,
       tagliatt7 AS TAGLIATT7, tagliatt8 AS TAGLIATT8
FROM TaglieArticolo
WHERE ditta = trim(@ditta) AND articolo = upper(trim(@articolo));
