Imports System.Collections.Concurrent
Imports System.Data.SqlClient
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helpers: one UI thread for all the program's forms, answers to its message boxes,
''' the hub stand-in (stubs/Concentratore) on a free loopback port, and the configuration.
''' </summary>
Public Module Harness

    Private ReadOnly lavori As New BlockingCollection(Of Action)
    Private uiThread As Thread
    Private WithEvents timer As System.Windows.Forms.Timer

    ''' <summary>Text and title of every message box the program showed, in order.</summary>
    Public ReadOnly Messaggi As New List(Of String)
    ''' <summary>Answers for the next Yes/No boxes (Yes when empty).</summary>
    Public ReadOnly Risposte As New Queue(Of DialogResult)

    Public ReadOnly Root As String = TrovaRoot()
    Public HubPort As Integer
    Private hubProcess As Process
    Private fermaAllaFine As Boolean

    Private Function TrovaRoot() As String
        Dim d = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until Directory.Exists(Path.Combine(d.FullName, "stubs"))
            d = d.Parent
        Loop
        Return d.FullName
    End Function

    ''' <summary>Runs the action on the UI thread and waits for it; its exception is rethrown.</summary>
    Public Sub Ui(ByVal azione As Action)
        If uiThread Is Nothing Then
            uiThread = New Thread(AddressOf CicloUi)
            uiThread.SetApartmentState(ApartmentState.STA)
            uiThread.IsBackground = True
            uiThread.Start()
        End If
        Dim errore As Exception = Nothing
        Dim fatto As New ManualResetEventSlim
        lavori.Add(Sub()
                       Try
                           azione()
                           System.Windows.Forms.Application.DoEvents()
                       Catch ex As Exception
                           errore = ex
                       End Try
                       fatto.Set()
                   End Sub)
        If Not fatto.Wait(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("UI action")
        If errore IsNot Nothing Then Throw New Exception("UI action failed", errore)
    End Sub

    Private Sub CicloUi()
        timer = New System.Windows.Forms.Timer With {.Interval = 100}
        timer.Start()
        For Each azione In lavori.GetConsumingEnumerable()
            azione()
        Next
    End Sub

    ''' <summary>Answers a message box that is open: records its text, then presses a button.</summary>
    Private Sub timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timer.Tick
        For Each f As Form In System.Windows.Forms.Application.OpenForms.Cast(Of Form).ToList
            If Not f.GetType.Name.Contains("MessageBox") OrElse Not f.Visible Then Continue For
            Dim testo As String = f.Text
            For Each membro In f.GetType.GetFields(BindingFlags.Instance Or BindingFlags.NonPublic)
                If membro.FieldType Is GetType(String) Then testo &= "|" & CStr(membro.GetValue(f))
            Next
            Messaggi.Add(testo)
            Dim bottoni = TuttiControlli(f).OfType(Of Button).ToList
            Dim voluta = If(Risposte.Count > 0 AndAlso bottoni.Count > 1, Risposte.Dequeue(), DialogResult.Yes)
            Dim scelto = If(bottoni.FirstOrDefault(Function(b) b.DialogResult = voluta OrElse b.Text = voluta.ToString), bottoni.FirstOrDefault())
            If scelto IsNot Nothing Then scelto.PerformClick() Else f.Close()
        Next
    End Sub

    Public Function TuttiControlli(ByVal c As Control) As IEnumerable(Of Control)
        Dim lista As New List(Of Control)
        For Each figlio As Control In c.Controls
            lista.Add(figlio)
            lista.AddRange(TuttiControlli(figlio))
        Next
        Return lista
    End Function

    ''' <summary>Whether a message recorded since the program was started contains the text.</summary>
    Public Function Messaggio(ByVal contiene As String) As Boolean
        Return Messaggi.Any(Function(m) m.Contains(contiene))
    End Function

    ''' <summary>Starts the hub stand-in with its sample data on a free port.</summary>
    Public Sub AvviaHub()
        FermaHub()
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        HubPort = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Dim exe = Path.Combine(Root, "stubs", "Concentratore", "bin", "Debug", "net48", "Concentratore.exe")
        Dim psi As New ProcessStartInfo("mono", """" & exe & """ " & HubPort) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        hubProcess = Process.Start(psi)
        If Not fermaAllaFine Then
            AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() FermaHub()
            fermaAllaFine = True
        End If
        hubProcess.StandardOutput.ReadLine()
    End Sub

    Public Sub FermaHub()
        If hubProcess IsNot Nothing AndAlso Not hubProcess.HasExited Then
            hubProcess.Kill()
            hubProcess.WaitForExit()
        End If
        hubProcess = Nothing
        SqlConnection.ClearAllPools()
    End Sub

    Public ReadOnly Property HubConnString As String
        Get
            Return "Data Source=127.0.0.1," & HubPort & ";Initial Catalog=Concentratore;User ID=movmag;Password=movmag;Encrypt=false"
        End Get
    End Property

    ''' <summary>Runs a query on the hub stand-in (what it received, its tables).</summary>
    Public Function Hub(ByVal sql As String) As DataTable
        Dim dt As New DataTable
        Using cn As New SqlConnection(HubConnString)
            Using adp As New SqlDataAdapter(sql, cn)
                adp.Fill(dt)
            End Using
        End Using
        Return dt
    End Function

    ''' <summary>Records the hub stand-in received through tx2protex / tx2Server.</summary>
    Public Function Ricevuti() As List(Of String)
        Return Hub("select record from Ricevuti order by id").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToList
    End Function

    ''' <summary>Writes the program's configuration \configurazione\MovMag.txt for the stand-in.</summary>
    Public Sub ScriviConfig(Optional ByVal url As String = "", Optional ByVal concentratore As String = Nothing)
        Directory.CreateDirectory("/configurazione")
        File.WriteAllText("/configurazione/MovMag.txt",
            "DB_Concentratore:" & If(concentratore, HubConnString) & vbLf &
            "URL:" & url & vbLf &
            "DB_locale:Data Source=\configurazione\MovMag.sdf" & vbLf &
            "Output:\configurazione\MovMag.log" & vbLf &
            "Server:127.0.0.1" & vbLf &
            "DittaDettPez:" & vbLf)
    End Sub

    ''' <summary>
    ''' Starts the program as its start does: the hub, the configuration, then the login form,
    ''' whose Load shows the start-up loading form. With nuovoDb the local database is made anew.
    ''' </summary>
    Public Sub AvviaProgramma(Optional ByVal nuovoDb As Boolean = True, Optional ByVal url As String = "")
        AvviaHub()
        ScriviConfig(url)
        Ui(Sub()
               For Each f As Form In System.Windows.Forms.Application.OpenForms.Cast(Of Form).ToList
                   f.Close()
               Next
               If Scrivi IsNot Nothing Then Scrivi.Close()
               If nuovoDb Then File.Delete("/configurazione/MovMag.sdf")
               Messaggi.Clear()
               Risposte.Clear()
               Fr_attesa = New Frm_attesa
               If MenuSet.IsDisposed Then MenuSet = New Frm_SetUp
               Global.MovMag.My.MyProject.Forms.Frm_Utente.Show()
           End Sub)
    End Sub

    ''' <summary>Logs in through the login form as the user does.</summary>
    Public Sub Login(ByVal utente As String, ByVal password As String)
        Ui(Sub()
               Dim f = Global.MovMag.My.MyProject.Forms.Frm_Utente
               f.User.Text = utente
               f.Pass.Text = password
               f.ok.PerformClick()
           End Sub)
    End Sub

    ''' <summary>
    ''' From the login form, as the user does: logs in (ADMIN has every operation), presses the
    ''' operation's button in the operations menu, then the movement's button in the movements
    ''' menu (buttons found by their text, the descriptions of TipoOperazione / TipoMovimento).
    ''' </summary>
    Public Sub ApriMovimento(ByVal operazione As String, ByVal movimento As String, Optional ByVal utente As String = "ADMIN", Optional ByVal password As String = "1")
        Login(utente, password)
        Ui(Sub() Premi(Aperto(Of Frm_Menu_operazioni)(), operazione))
        Ui(Sub() Premi(Aperto(Of Frm_Menu_Movimenti)(), movimento))
    End Sub

    ''' <summary>Clicks the visible button of the form whose text is the given one.</summary>
    Public Sub Premi(ByVal f As Form, ByVal testo As String)
        Dim b = TuttiControlli(f).OfType(Of Button).First(Function(x) x.Visible AndAlso String.Equals(x.Text.Trim, testo, StringComparison.OrdinalIgnoreCase))
        b.PerformClick()
    End Sub

    ''' <summary>Types a value in a text box and presses Enter in it, as the scanner does.</summary>
    Public Sub Scansiona(ByVal t As TextBox, ByVal valore As String)
        t.Focus()
        t.Text = valore
        Dim tasto As New KeyEventArgs(Keys.Enter)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(t, {tasto})
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(t, {New KeyPressEventArgs(ChrW(13))})
        GetType(Control).GetMethod("OnKeyUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(t, {tasto})
    End Sub

    ''' <summary>The local queue of records for Bradaren, as "idInvio:record".</summary>
    Public Function Coda() As List(Of String)
        Dim ds As New MovPalmDataSet
        Call New MovPalmDataSetTableAdapters.ConnessioneAssenteBradarenTableAdapter().Fill(ds.ConnessioneAssenteBradaren)
        Return ds.ConnessioneAssenteBradaren.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0) & ":" & r(1))).ToList
    End Function

    ''' <summary>Field n of a record of crea_dati_bradaren (widths of inizializza_dati_bradaren).</summary>
    Public Function Campo(ByVal record As String, ByVal n As Integer) As String
        Dim larghezze() As Integer = {3, 3, 3, 1, 1, 2, 1, 8, 6, 1, 1, 8, 3, 3, 6, 8, 6, 6, 6, 2, 6, 8, 6, 6, 6, 1, 4, 6,
            10, 5, 6, 6, 6, 1, 1, 1, 1, 8, 4, 10, 12, 8, 6, 8, 6, 2, 4, 7, 8, 6}
        Dim inizio = larghezze.Take(n).Sum()
        Return record.Substring(inizio, larghezze(n))
    End Function

    ''' <summary>Fields n of the record joined by "|".</summary>
    Public Function Campi(ByVal record As String, ByVal ParamArray n As Integer()) As String
        Return String.Join("|", n.Select(Function(i) Campo(record, i)))
    End Function

    ''' <summary>Clicks a control that has no PerformClick (a picture, a grid, a label).</summary>
    Public Sub Clicca(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>Presses a key in the form's active control, as the message loop hands it on.</summary>
    Public Sub Tasto(ByVal f As Form, ByVal k As Keys)
        Dim m = Message.Create(f.ActiveControl.Handle, &H100, New IntPtr(k), IntPtr.Zero)
        f.ActiveControl.PreProcessControlMessage(m)
    End Sub

    ''' <summary>Taps a control at a point: it takes the focus if it can, then mouse down, up and the click.</summary>
    Public Sub Tocca(ByVal c As Control, ByVal x As Integer, ByVal y As Integer)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)
        If c.CanSelect Then c.Focus()
        For Each evento In {"OnMouseDown", "OnMouseUp"}
            GetType(Control).GetMethod(evento, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {e})
        Next
        Clicca(c)
    End Sub

    ''' <summary>
    ''' Taps the first cell of a row of the grid as on the screen: Mono hands a tap on a disabled box
    ''' shown over the cell to the grid, at the point within the box.
    ''' </summary>
    Public Sub ToccaRiga(ByVal dg As DataGrid, ByVal riga As Integer)
        Dim cella = dg.GetCellBounds(riga, 0)
        cella.Offset(2, 2)
        Dim sopra = dg.GetChildAtPoint(cella.Location, GetChildAtPointSkip.Invisible)
        If sopra IsNot Nothing Then cella.Offset(-sopra.Left, -sopra.Top)
        Tocca(dg, cella.X, cella.Y)
    End Sub

    ''' <summary>Whether what the action changes makes the grid ask to be painted again (Invalidated).</summary>
    Public Function Ridipinge(ByVal dg As DataGrid, ByVal azione As Action) As Boolean
        Dim dipinta = False
        Dim segna As InvalidateEventHandler = Sub() dipinta = True
        AddHandler dg.Invalidated, segna
        azione()
        RemoveHandler dg.Invalidated, segna
        Return dipinta
    End Function

    <DllImport("libX11")>
    Private Function XOpenDisplay(ByVal nome As IntPtr) As IntPtr
    End Function
    <DllImport("libX11")>
    Private Function XQueryTree(ByVal d As IntPtr, ByVal w As IntPtr, ByRef radice As IntPtr, ByRef padre As IntPtr, ByRef figli As IntPtr, ByRef n As Integer) As Integer
    End Function
    <DllImport("libX11")>
    Private Function XCloseDisplay(ByVal d As IntPtr) As Integer
    End Function

    ''' <summary>Whether form a lies above form b on the screen (the stacking of their X windows).</summary>
    Public Function Sopra(ByVal a As Form, ByVal b As Form) As Boolean
        Dim d = XOpenDisplay(IntPtr.Zero)
        Dim radice, padre, figli As IntPtr
        Dim n As Integer
        ' A form's handle is a window inside its frame, the child of the root.
        Dim cornice = Function(f As Form)
                          Dim w = f.Handle
                          Do
                              XQueryTree(d, w, radice, padre, figli, n)
                              If padre = radice Then Return w
                              w = padre
                          Loop
                      End Function
        Dim wa = cornice(a), wb = cornice(b)
        XQueryTree(d, radice, radice, padre, figli, n)
        ' The root's children come bottom first.
        Dim pila(n - 1) As IntPtr
        Marshal.Copy(figli, pila, 0, n)
        XCloseDisplay(d)
        Return Array.IndexOf(pila, wa) > Array.IndexOf(pila, wb)
    End Function

    ''' <summary>The "Indietro" item of the form's menu, as the user presses it.</summary>
    Public Sub Indietro(ByVal f As Form)
        f.Menu.MenuItems(0).PerformClick()
    End Sub

    ''' <summary>The open form of the given type, or Nothing.</summary>
    Public Function Aperto(Of T As Form)() As T
        Return System.Windows.Forms.Application.OpenForms.OfType(Of T).FirstOrDefault(Function(f) f.Visible)
    End Function

End Module
