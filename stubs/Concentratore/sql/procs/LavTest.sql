-- inputs: @dit, @rep, @num, @prg
-- Lavorazioni, starting a job (Frm_Lavorazioni.vb inizio_fine_lav): the steps of a disposition in
-- order. dt_fine not NULL = the disposition is closed ("saldata"); the form takes the first step of
-- its machine's group (5003) with saldata 0 and metriLav NULL or below metri; lavorazione and
-- progressivo of that step and of the next go to LavInizio.
-- Gives rows: '001','A','100','1' (step 10 group 5003 open, step 20 group 6001), '001','A','100','2',
-- '001','A','101','1' (step closed), '001','A','102','1' (disposition closed), '001','A','103','1'
-- (no step for group 5003), '001','A','104','1' (closed by metres), '001','A','105','1' (step 20 group
-- 6001 worked in full, step 10 group 5003 open). None: '001','A','999','1'.
SELECT f.lavorazione AS lavorazione, f.progressivo AS progressivo, f.gruppo AS gruppo,
       f.saldata AS saldata, f.metri AS metri, f.metriLav AS metriLav, f.chili AS chili,
       d.dt_fine AS dt_fine
FROM LavDisposizioni d
JOIN LavFasi f ON f.dit = d.dit AND f.rep = d.rep AND f.num = d.num AND f.prg = d.prg
WHERE d.dit = trim(@dit) AND d.rep = upper(trim(@rep))
  AND CAST(d.num AS INTEGER) = CAST(@num AS INTEGER) AND CAST(d.prg AS INTEGER) = CAST(@prg AS INTEGER)
ORDER BY CAST(f.progressivo AS INTEGER);
