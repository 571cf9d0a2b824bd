-- inputs: @mac
-- Lavorazioni, form start (Frm_Lavorazioni.vb trova_lav_aperte, machine 2901): the jobs open on the
-- machine.
-- Gives rows: '2901' (A200 and A201). None: '2902'.
SELECT dit AS dsp_dit, rep AS dsp_rep, num AS dsp_num, prg AS dsp_prg, dt_inizio AS dt_inizio,
       macchina AS macchina, metri AS metri, chili AS chili
FROM LavAperte
WHERE macchina = trim(@mac)
ORDER BY dt_inizio;
