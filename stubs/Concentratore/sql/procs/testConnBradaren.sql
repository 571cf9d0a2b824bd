-- inputs:
-- Stand-in for the hub's test of its link to Bradaren, the ERP (Concentratore, not the real hub).
-- test_connessione(bMsg, True) in Mod_utente.vb only checks that the call succeeds: directly it
-- runs it with ExecuteNonQuery, through RDA it pulls the result into Tab_Appoggio, so one small
-- row is returned.
SELECT 'OK' AS Esito;
