-- inputs: @specula, @progw2p, @datiw2p, @com1w2p, @com2w2p, @utenteprotex
-- Stand-in for the ERP procedure tx2protex (Concentratore, not the real ERP): it stores the
-- record it receives in Ricevuti, so a test or a person can read what a job sent. Inputs not
-- sent (MovMag's add_param leaves empty values unset, which arrive as NULL) are stored as ''.
INSERT INTO Ricevuti (procedura, specula, progw2p, record, com1, com2, utente, ora)
VALUES ('tx2protex', coalesce(@specula, ''), coalesce(@progw2p, ''), coalesce(@datiw2p, ''),
        coalesce(@com1w2p, ''), coalesce(@com2w2p, ''), coalesce(@utenteprotex, ''),
        strftime('%Y-%m-%d %H:%M:%f', 'now', 'localtime'));
