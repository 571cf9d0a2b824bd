-- inputs: @mac, @dit, @rep, @num, @prg
-- Lavorazioni, a disposition read that is not in the form's list (Frm_Lavorazioni.vb
-- inizio_fine_lav): its job open on the machine, if any (then the form offers to end it).
-- num may carry the ".prg" suffix the operator typed ("100.2"): it is compared as a number.
-- Gives a row: '2901','001','A','200','1'. None: '2901','001','A','100','1', '2902','001','A','200','1'.
SELECT dt_inizio AS dt_inizio, metri AS metri, chili AS chili
FROM LavAperte
WHERE macchina = trim(@mac) AND dit = trim(@dit) AND rep = upper(trim(@rep))
  AND CAST(num AS INTEGER) = CAST(@num AS INTEGER) AND CAST(prg AS INTEGER) = CAST(@prg AS INTEGER);
