' Manages two text files: a configuration file read once into Cfg, and a log file that
' apri_file_log restarts weekly and leaves open for appending through Scrivi. The shared Leggi
' reader serves both, so a config read and a log read must not overlap. Each configuration key is
' read from one line, in the fixed order of the LeggiRiga calls, and failures are recorded as
' codes in iTipoErrore.
Imports System.IO

Module Mod_Leggi_files

    Private Leggi As System.IO.StreamReader
    Private sstringa As String
    Private Config As System.IO.FileStream
    Private ipos As Integer
    ''' <summary>
    ''' The log's first line holds the time written by scrivi_prima_data. A log whose date is seven
    ''' or more days old, or that CDate cannot parse, is deleted and restarted. On return Scrivi is
    ''' open for appending, and the caller must close it.
    ''' </summary>
    Public Sub apri_file_log()

        Dim ds As DateTime
        Dim datastr As String
        Dim data As Date

        If IO.File.Exists(Cfg.sLog) = False Then
            scrivi_prima_data()
        Else
            FileLog = New FileStream(Cfg.sLog, FileMode.Open, FileAccess.Read)
            Leggi = New StreamReader(FileLog)
            datastr = Leggi.ReadLine()
            chiudi_file_log()
            ds = System.DateTime.Now
            Try
                data = CDate(datastr)
                Dim ret As TimeSpan = ds.Subtract(data)
                If ret.Days >= 7 Then
                    IO.File.Delete(Cfg.sLog)
                    scrivi_prima_data()
                End If
            Catch
                IO.File.Delete(Cfg.sLog)
                scrivi_prima_data()
            End Try
        End If
        FileLog = New FileStream(Cfg.sLog, FileMode.Append, FileAccess.Write)
        Scrivi = New StreamWriter(FileLog)

    End Sub
    Public Sub chiudi_file_log()

        Leggi.Close()
        Leggi = Nothing
        FileLog = Nothing

    End Sub
    ''' <summary>
    ''' Each LeggiRiga call consumes the next line, so the file's keys must appear in exactly this
    ''' order. iTipoErrore starts at -1 and later failures overwrite earlier ones, so only the last
    ''' code survives. The result is True only if no code was set.
    ''' </summary>
    Public Function leggi_file_config() As Boolean

        Dim bRit As Boolean = False
        Dim file_cfg As String = "\configurazione\MovMag.txt"

        If IO.File.Exists(file_cfg) = False Then
            MsgBox("Manca il file di configurazione " & file_cfg & vbCrLf & _
                    "Chiamare l'assistenza", MsgBoxStyle.Critical)
            iTipoErrore = 2
            Return bRit
        End If
        iTipoErrore = -1

        Config = New FileStream(file_cfg, FileMode.Open, FileAccess.Read)
        Leggi = New StreamReader(Config)

        Cfg.sConcentratore = LeggiRiga("DB_Concentratore:")
        If Cfg.sConcentratore = "" Then
            iTipoErrore = 1001
        End If

        Cfg.sUrl = LeggiRiga("URL:")

        Cfg.sDblocale = LeggiRiga("DB_locale:")
        If Cfg.sDblocale = "" Then
            iTipoErrore = 1002
        End If

        ' Takes the text after the first "=". For example, "Data Source=C:\db\x.sdf" gives sFile
        ' "C:\db\x.sdf", and the loop below then gives sNomeFile "x.sdf" and sPathFile "C:\db\".
        ' With no "=", ipos is 0 and the whole value is kept.
        ipos = InStr(Cfg.sDblocale, "=")
        Cfg.sFile = Trim(Cfg.sDblocale.Substring(ipos))
        If Cfg.sFile = "" Then
            iTipoErrore = 1003
        End If

        sstringa = Cfg.sFile
        Do
            ipos = InStr(sstringa, "\")
            If ipos = 0 Then Exit Do
            sstringa = sstringa.Substring(ipos)
        Loop
        Cfg.sNomeFile = sstringa
        If Cfg.sNomeFile = "" Then iTipoErrore = 1004

        Cfg.sPathFile = Left(Cfg.sFile, Len(Cfg.sFile) - Len(Cfg.sNomeFile))
        If Cfg.sPathFile = "" Then iTipoErrore = 1005

        Cfg.sLog = LeggiRiga("Output:")
        If Cfg.sLog = "" Then
            iTipoErrore = 1006
        End If

        sstringa = Cfg.sLog
        Do
            ipos = InStr(sstringa, "\")
            If ipos = 0 Then Exit Do
            sstringa = sstringa.Substring(ipos)
        Loop
        Dim path_log As String
        path_log = Left(Cfg.sLog, Len(Cfg.sLog) - Len(sstringa))
        If path_log = "" Then iTipoErrore = 1007
        ' The database copy goes in the log directory, with "Copia_" before the database file
        ' name.
        Cfg.sNomeFile_App = path_log & "Copia_" & Cfg.sNomeFile

        Cfg.sServer = LeggiRiga("Server:")
        If Cfg.sServer = "" Then iTipoErrore = 1008


        Cfg.sDittaDettPez = LeggiRiga("DittaDettPez:", True)
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ''''''''''FINE LETTURA FILE DI CONFIGURAZIONE''''''''''''''''''''''
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        termina_lettura()

        If iTipoErrore = -1 Then bRit = True

        Return bRit

    End Function
    Public Function leggi_file_sdf() As Boolean

        Dim bRit As Boolean = True

        ' Always returns True, because a missing database file is created rather than reported.
        If IO.File.Exists(Cfg.sFile) = False Then
            Mod_importazione.crea_file_sdf()
        End If

        Return bRit

    End Function
    ''' <summary>
    ''' Compares the line's text up to and including its first colon with sTipo, ignoring case. It
    ''' returns the rest of the line after sTipo's length, untrimmed. A mismatch sets iTipoErrore to
    ''' 2. Any exception, such as reading past the end of the file, also sets it, except for
    ''' optional keys.
    ''' </summary>
    Private Function LeggiRiga(ByVal sTipo As String, Optional ByVal isOpt As Boolean = False) As String

        Dim sDato As String = ""
        Dim ipos As Integer
        Dim sTipo1 As String

        Try
            Dim linea As String
            Dim s As String
            linea = Leggi.ReadLine()

            sTipo = sTipo.ToUpper()
            ipos = InStr(linea, ":")
            sTipo1 = Mid(linea, 1, ipos).ToUpper

            s = linea.Substring(Len(sTipo))

            If StrComp(sTipo1, sTipo, CompareMethod.Text) = 0 Then
                sDato = s
            Else
                iTipoErrore = 2
            End If

        Catch ex As Exception
            If isOpt = False Then
                iTipoErrore = 2
            End If

        End Try

        Return sDato

    End Function
    Private Sub termina_lettura()

        Leggi.Close()
        Leggi = Nothing
        Config = Nothing

    End Sub
    ''' <summary>
    ''' Creates or truncates the log and writes the current time as its first line, which
    ''' apri_file_log later parses.
    ''' </summary>
    Public Sub scrivi_prima_data()

        FileLog = New FileStream(Cfg.sLog, FileMode.Create, FileAccess.Write)
        Scrivi = New StreamWriter(FileLog)
        Scrivi.WriteLine(Now())
        Scrivi.Close()
        Scrivi = Nothing
        FileLog = Nothing

    End Sub


End Module
