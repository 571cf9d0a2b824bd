-- inputs:
-- Stand-in for the hub's connection test (Concentratore, not the real hub). test_connessione(bMsg,
-- False) in Mod_utente.vb only checks that the call succeeds: directly it runs it with
-- ExecuteNonQuery, through RDA it pulls the result into Tab_Appoggio, so one small row is returned.
SELECT 'OK' AS Esito;
