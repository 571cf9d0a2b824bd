-- inputs: @dit, @rep, @num, @prg, @mac, @add, @lavcod, @lavprg, @ladcod, @ladprg
-- Lavorazioni, start confirmed (Frm_Lavorazioni.vb inizio_fine_lav): opens a job of the disposition's
-- step lavcod/lavprg on the machine (user @add, next step ladcod/ladprg), with that step's metres
-- and kilos, unless one is already open there; LavAperte / LavAperta then list it.
-- Example: '001','A','100','1','2901','ADM','10','1','20','2' -> A100 open on 2901. Returns no rows.
INSERT INTO LavAperte (dit, rep, num, prg, macchina, dt_inizio, metri, chili, utente, lavorazione,
                       progressivo, lav_dopo, prg_dopo)
SELECT f.dit, f.rep, f.num, f.prg, trim(@mac), strftime('%Y-%m-%d %H:%M:%S', 'now', 'localtime'),
       f.metri, f.chili, coalesce(trim(@add), ''), f.lavorazione, f.progressivo,
       coalesce(trim(@ladcod), ''), coalesce(trim(@ladprg), '')
FROM LavFasi f
WHERE f.dit = trim(@dit) AND f.rep = upper(trim(@rep))
  AND CAST(f.num AS INTEGER) = CAST(@num AS INTEGER) AND CAST(f.prg AS INTEGER) = CAST(@prg AS INTEGER)
  AND f.lavorazione = trim(@lavcod) AND f.progressivo = trim(@lavprg)
  AND NOT EXISTS (SELECT 1 FROM LavAperte a
                  WHERE a.dit = f.dit AND a.rep = f.rep AND a.num = f.num AND a.prg = f.prg
                    AND a.macchina = trim(@mac));
