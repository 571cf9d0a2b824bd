-- inputs: @dit, @rep, @num, @prg, @mac, @metri, @chili, @inizio
-- Lavorazioni, end confirmed (Frm_Lavorazioni.vb inizio_fine_lav): closes the job open on the
-- machine: its step becomes saldata with the metres worked (metriLav), and the job leaves LavAperte.
-- Reading the disposition again then says "Lav. saldata".
-- Example: '001','A','200','1','2901','120','25','03/06/2024 08:00:00' -> A200 closed. Returns no rows.
UPDATE LavFasi
SET saldata = '1', metriLav = coalesce(nullif(trim(@metri), ''), metri)
WHERE EXISTS (SELECT 1 FROM LavAperte a
              WHERE a.dit = LavFasi.dit AND a.rep = LavFasi.rep AND a.num = LavFasi.num
                AND a.prg = LavFasi.prg AND a.lavorazione = LavFasi.lavorazione
                AND a.progressivo = LavFasi.progressivo
                AND a.dit = trim(@dit) AND a.rep = upper(trim(@rep))
                AND CAST(a.num AS INTEGER) = CAST(@num AS INTEGER)
                AND CAST(a.prg AS INTEGER) = CAST(@prg AS INTEGER) AND a.macchina = trim(@mac));
DELETE FROM LavAperte
WHERE dit = trim(@dit) AND rep = upper(trim(@rep)) AND CAST(num AS INTEGER) = CAST(@num AS INTEGER)
  AND CAST(prg AS INTEGER) = CAST(@prg AS INTEGER) AND macchina = trim(@mac);
