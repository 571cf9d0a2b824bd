''' <summary>Assegnazione scatole (Frm_Assegnazione), Assegnazione pezze (Frm_AssegnDorneren).</summary>
Public Class AssegnazioneTests

    ''' <summary>
    ''' Scans an unknown order row, then a valid one, then four boxes of which two are refused, and
    ''' sends with bConnessione_LAN off so the records go to the local queue; a second send with the
    ''' flag on delivers them.
    ''' </summary>
    <Fact>
    Public Sub Assegnazione_scatole_a_rigo_ordine()
        AvviaProgramma()
        ApriMovimento("Scatole", "Assegnazione")
        ' Finally puts bConnessione_LAN back even when the UI action fails, so later tests, which
        ' share the module's state, start with the network on.
        Try
            Ui(Sub()
                   Dim f = Aperto(Of Frm_Assegnazione)()
                   ' The ten digits are the order and its row: 0003990001 is order 000399 row
                   ' 0001, the one the first message below names.
                   Scansiona(f.txtOrd, "0003990001")
                   Scansiona(f.txtOrd, "0003020001")
                   Assert.Equal("ART00002", f.txtArtCons.Text)
                   ' 1006 and 1005 are refused with the messages checked below; only 1003 and 1004
                   ' reach the queue.
                   Scansiona(f.txtOper, "1006")
                   Scansiona(f.txtOper, "1005")
                   Scansiona(f.txtOper, "1003")
                   Scansiona(f.txtOper, "1004")
                   bConnessione_LAN = False
                   f.btnInvia.PerformClick()
               End Sub)
        Finally
            bConnessione_LAN = True
        End Try
        ' The harness timer answered each box as it opened, so the form never waited on a user and
        ' the texts are already in Messaggi.
        Assert.True(Messaggio("Ordine 000399 Rigo 0001 non trovato"))
        Assert.True(Messaggio("La scatola appartiene al magazzino MAG002"))
        Assert.True(Messaggio("Scatola non esiste o non è assegnabile"))
        ' Without the network each box is queued once and stays in the list.
        Dim coda As New MovPalmDataSetTableAdapters.ConnessioneAssenteBradarenTableAdapter
        Assert.Equal(2, coda.NumRigheTab)
        Assert.Empty(Ricevuti())
        ' With the flag restored, the same form, still open, sends again and the hub gets the two
        ' queued records.
        Ui(Sub() Aperto(Of Frm_Assegnazione)().btnInvia.PerformClick())
        Dim r = Ricevuti()
        Assert.Equal(2, r.Count)
        ' Fields 3, 4 and 5 are 1, 1 and 2 characters wide, so they read S, N and VE.
        Assert.Equal("SNVE", Campo(r(0), 3) & Campo(r(0), 4) & Campo(r(0), 5))
        Assert.Equal("00001003", Campo(r(0), 21))
        ' Order 000302 and row 0001 come from the scanned 0003020001; the box code in field 21 is
        ' padded to eight digits.
        Assert.Equal("000302", Campo(r(0), 23))
        Assert.Equal("0001", Campo(r(0), 26))
        ' The value 12 in ten digits with two implied decimals.
        Assert.Equal("0000001200", Campo(r(0), 28))
        Assert.Equal("MAG001MAG001", Campo(r(0), 31) & Campo(r(0), 32))
        ' Field 35 is S on the first record and E on the second.
        Assert.Equal("SE", Campo(r(0), 35) & Campo(r(1), 35))
        Assert.Equal("00001004", Campo(r(1), 21))
    End Sub

    ''' <summary>
    ''' Pieces against an order row: leaving and reopening the form, refused and accepted pieces,
    ''' the "?" list of the incoming warehouse, a piece taken in part, then alphanumeric piece
    ''' codes.
    ''' </summary>
    <Fact>
    Public Sub Assegnazione_pezze_intera_parziale_e_lista()
        AvviaProgramma()
        ApriMovimento("Pezze", "Assegnazione")
        ' Leaving after another incoming warehouse was chosen closes the form.
        Ui(Sub()
               Dim f = Aperto(Of Frm_AssegnDorneren)()
               Scansiona(f.txtOrd, "0003010001")
               f.boxMagIn.Focus()
               f.boxMagIn.SelectedIndex = 1
           End Sub)
        ' Indietro presses the form's first menu item; afterwards the form is no longer visible,
        ' and the movements menu behind it opens it again.
        Ui(Sub() Indietro(Aperto(Of Frm_AssegnDorneren)()))
        Assert.Null(Aperto(Of Frm_AssegnDorneren)())
        Ui(Sub() Premi(Aperto(Of Frm_Menu_Movimenti)(), "Assegnazione"))
        Ui(Sub()
               Dim f = Aperto(Of Frm_AssegnDorneren)()
               Scansiona(f.txtOrd, "0003990001")
               Scansiona(f.txtOrd, "0003010001")
               Assert.Equal("ART00001", f.txtArt.Text)
               ' Tabs from the piece field into the empty list, a tap on it and a Tab add no row.
               f.txtPezza.Focus()
               For i = 1 To 6
                   Tasto(f, Keys.Tab)
               Next
               Tocca(f.dg, 20, 30)
               Tasto(f, Keys.Tab)
               ' Piece 1011 is refused and its panel stays hidden; its message is checked after
               ' the UI action.
               Scansiona(f.txtPezza, "1011")
               Assert.False(f.pnlPez.Visible)
               Scansiona(f.txtPezza, "1007")
               Assert.Equal("55", f.txtQtaPez.Text)
               ' Metres that are not a number add no piece.
               f.txtQtaPez.Text = "5x"
               f.btnOkPez.PerformClick()
               Assert.True(f.pnlPez.Visible)
               f.txtQtaPez.Text = "55"
               f.btnOkPez.PerformClick()
               ' A tap just below the first row's cell, then a Tab, leave the list at its one
               ' piece.
               Tocca(f.dg, f.dg.GetCellBounds(0, 0).X + 2, f.dg.GetCellBounds(0, 0).Bottom + 4)
               Tasto(f, Keys.Tab)
               Assert.Equal(1, CType(f.dg.DataSource, DataTable).Rows.Count)
               ' "?": the pieces of the order's article and colour in the incoming warehouse (none
               ' in MAG002); the one scanned above is refused, one is taken in part.
               Dim magazzini = f.boxMagIn.Items.Cast(Of Object).ToList
               ' The items begin with the warehouse code, so the index is found by that prefix.
               f.boxMagIn.SelectedIndex = magazzini.FindIndex(Function(x) CStr(x).StartsWith("MAG002"))
               f.btnPnl.PerformClick()
               Assert.True(Messaggio("Non esistono pezze da assegnare"))
               f.boxMagIn.SelectedIndex = magazzini.FindIndex(Function(x) CStr(x).StartsWith("MAG001"))
               f.btnPnl.PerformClick()
               Assert.True(f.dgPezzeDa.Visible)
               f.dgPezzeDa.CurrentRowIndex = 2
               Clicca(f.dgPezzeDa)
               Assert.True(Messaggio("Pezza 001007 già prelevata"))
               f.dgPezzeDa.CurrentRowIndex = 3
               Clicca(f.dgPezzeDa)
               Assert.Equal("001008", f.lblPez.Text)
               ' After 60 is scanned the field reads 52, and the 30 set next takes only part of
               ' the piece.
               Scansiona(f.txtQtaPez, "60")
               Assert.Equal("52", f.txtQtaPez.Text)
               f.txtQtaPez.Text = "30"
               f.btnOkPez.PerformClick()
               Scansiona(f.txtPezza, "1008")
               Assert.True(Messaggio("Pezza già prelevata"))
               Assert.False(f.pnlPez.Visible)
               ' 55 metres of 1007 plus 30 of 1008 gives 85.
               Assert.Equal("85", f.txtQta.Text)
               f.btnInvia.PerformClick()
           End Sub)
        Assert.True(Messaggio("Ordine 000399 Rigo 0001 non trovato"))
        Assert.True(Messaggio("Pezza non esiste o non è assegnabile"))
        Assert.True(Messaggio("Metri pezza errati"))
        Dim r = Ricevuti()
        Assert.Equal(2, r.Count)
        Assert.Equal("PNVE", Campo(r(0), 3) & Campo(r(0), 4) & Campo(r(0), 5))
        Assert.Equal("001007", Campo(r(0), 14))
        ' 55 metres as 0000005500; the order and row in fields 23 and 26 are those scanned.
        Assert.Equal("0000005500", Campo(r(0), 28))
        Assert.Equal("AS", Campo(r(0), 34) & Campo(r(0), 35))
        Assert.Equal("0003010001", Campo(r(0), 23) & Campo(r(0), 26))
        Assert.Equal("MAG001", Campo(r(0), 31))
        Assert.Equal("001008", Campo(r(1), 14))
        Assert.Equal("0000003000", Campo(r(1), 28))
        Assert.Equal("A ", Campo(r(1), 34) & Campo(r(1), 35))

        ' Alphanumeric pieces: a code that is not a number is refused.
        Hub("update Sistema set TipoPezza = 'A'")
        Ui(Sub()
               ' rileggi_tabella_sistema runs after the hub change so that the form works with
               ' TipoPezza 'A'.
               rileggi_tabella_sistema()
               Dim f = Aperto(Of Frm_AssegnDorneren)()
               Scansiona(f.txtOrd, "0003010001")
               Scansiona(f.txtPezza, "10A")
           End Sub)
        ' Messaggi has not been cleared since the program started, so the count is two: one for
        ' 1011 and one for 10A.
        Assert.Equal(2, Messaggi.Where(Function(m) m.Contains("Pezza non esiste o non è assegnabile")).Count)
    End Sub

End Class
