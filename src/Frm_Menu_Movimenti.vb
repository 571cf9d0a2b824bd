''' <summary>
''' Builds a menu of movement types when the form loads. For each enabled entry in the shared arrays
''' btipoMovimento, sCodiceTipoMovimento and sDescrizioneMovimento, it shows the button matching the
''' entry's code, places it in a scaled vertical column and stores the entry's array index in a
''' shared id variable. A button click passes that index and the button caption to inizia_movimento,
''' which sets idMovSel and sTitoloMovimento and then calls apri_movimento. Escape and the back menu
''' item both go through indietro. iNumMovimenti must be set before Load, because it drives the
''' button spacing, height and font.
''' </summary>
Public Class Frm_Menu_Movimenti

    Private Sub Frm_Menu_Movimenti_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then 'se è stato premuto il tasto ESC
            indietro()
        Else
            ' Keys other than Escape are not marked handled, so they keep their normal processing.
            e.Handled = False
        End If

    End Sub

    Private Sub Frm_Menu_Movimenti_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim mnuItem As MenuItem

        Dim font_b As New Font("Microsoft Sans Serif", 11, FontStyle.Bold)
        Dim font_m As New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
        Dim font_s As New Font("", 9, FontStyle.Bold)
        Dim font_button As Font

        Dim v_step As Integer
        Dim h_size As Integer
        Dim index_button As Integer
        Dim w_size As Integer
        Dim h_step As Integer
        Dim i As Integer

        Dim bottone_0 As Point

        'The following lines populates the menu with the MenuItems, their
        'corresponding properties and the appropriate event handler calls.
        'A Click event handler delegate is created for each MenuItem. These 
        'delegates are the methods that are called whenever the MenuItem 
        'is clicked.
        mnuItem = addMenu(Me)
        ' The back menu item shares the Escape path through indietroClick and indietro.
        AddHandler mnuItem.Click, AddressOf indietroClick

        ' The form is scaled before the buttons are laid out, so the positions computed below are
        ' not scaled a second time.
        ScaleForm(Me) 'ridimensiona il Form rispetto alle dimensioni dello schermo

        'codice dell'operazione selezionata
        idMovSel = 0

        ' iNumMovimenti must be nonzero: 228 / 0 gives Infinity and CInt throws an
        ' OverflowException. Example with 4 movements: h_step = 57, and v_step = CInt(28.5) + 15 =
        ' 28 + 15 = 43, because CInt rounds halves to even.
        h_step = CInt(228 / iNumMovimenti)
        v_step = CInt(h_step / 2) + 15
        ' Scales a width of 176 on a 240-pixel-wide reference screen, so a 480-pixel-wide screen
        ' gives 352.
        w_size = CInt((176 * Screen.PrimaryScreen.Bounds.Width) / 240)
        ' The height shrinks as iNumMovimenti grows, scaled from a 320-pixel-high reference. With
        ' 7 movements it is 2.4 + 19.6 + 2 = 24; with 2 movements it is 8.4 + 19.6 + 7 = 35,
        ' before scaling.
        h_size = CInt(((2.4 * (7.0 / iNumMovimenti)) + 19.6 + (7.0 / iNumMovimenti * 2)) * Screen.PrimaryScreen.Bounds.Height / 320)
        ' Two movements get 11 pt and three get 10 pt. Any other count, including 1, keeps the 9
        ' pt font.
        font_button = font_s
        If iNumMovimenti = 2 Then
            font_button = font_b
        End If
        If iNumMovimenti = 3 Then
            font_button = font_m
        End If
        If iNumMovimenti > 3 Then
            font_button = font_s
        End If
        ' index_button counts only enabled entries, so enabled buttons stack without gaps for the
        ' disabled ones. The loop runs from 0 to max_num_movimenti inclusive, so every array needs
        ' at least max_num_movimenti + 1 elements.
        index_button = 0
        bottone_0.X = 25
        For i = 0 To max_num_movimenti
            If btipoMovimento(i) = True Then
                ' Only h_step * index_button is multiplied by the screen-height ratio; v_step is
                ' added unscaled. With 4 movements on a 320-high screen, the second button sits at
                ' 43 + 57 = 100; on a 640-high screen it sits at 43 + 114 = 157.
                bottone_0.Y = CInt(v_step + (h_step * index_button) * Screen.PrimaryScreen.Bounds.Height / 320)

                ' The slot is used before the code is matched. An enabled entry whose code is not
                ' listed below still takes a position, leaving an empty gap in the column.
                index_button = index_button + 1

                'se tali id_entità sono inseriti nell'app.config, allora riportano la dicitura corrispondente.
                If sCodiceTipoMovimento(i).Equals("I") Then
                    'entità Inventari
                    idInventario = i
                    ' Each id variable holds the array index i, not the code. If two entries share
                    ' a code, the later one overwrites the id and moves the same button to its own
                    ' slot.
                    abilita_button(inventariob, sDescrizioneMovimento(i), bottone_0, w_size, h_size, font_button)
                ElseIf sCodiceTipoMovimento(i).Equals("V") Then
                    idVendita = i
                    abilita_button(Venditab, sDescrizioneMovimento(i), bottone_0, w_size, h_size, font_button)
                ElseIf sCodiceTipoMovimento(i).Equals("P") Then
                    idPrelievo = i
                    abilita_button(Prelievob, sDescrizioneMovimento(i), bottone_0, w_size, h_size, font_button)
                ElseIf sCodiceTipoMovimento(i).Equals("S") Then
                    idStoccaggio = i
                    abilita_button(Stoccaggiob, sDescrizioneMovimento(i), bottone_0, w_size, h_size, font_button)
                ElseIf sCodiceTipoMovimento(i).Equals("X") Then
                    idRientroMag = i
                    abilita_button(RientroMagb, sDescrizioneMovimento(i), bottone_0, w_size, h_size, font_button)
                ElseIf sCodiceTipoMovimento(i).Equals("Y") Then
                    idInvio = i
                    abilita_button(Inviob, sDescrizioneMovimento(i), bottone_0, w_size, h_size, font_button)
                ElseIf sCodiceTipoMovimento(i).Equals("A") Then
                    idAssociazione = i
                    abilita_button(Associazioneb, sDescrizioneMovimento(i), bottone_0, w_size, h_size, font_button)
                ElseIf sCodiceTipoMovimento(i).Equals("O") Then
                    idRientroOrd = i
                    abilita_button(RientroOrdb, sDescrizioneMovimento(i), bottone_0, w_size, h_size, font_button)
                ElseIf sCodiceTipoMovimento(i).Equals("T") Then
                    idInvioTess = i
                    abilita_button(InvioTessb, sDescrizioneMovimento(i), bottone_0, w_size, h_size, font_button)
                ElseIf sCodiceTipoMovimento(i).Equals("D") Then
                    idInvioOrd = i
                    abilita_button(InvioOrdb, sDescrizioneMovimento(i), bottone_0, w_size, h_size, font_button)
                ElseIf sCodiceTipoMovimento(i).Equals("E") Then
                    idRientroTess = i
                    abilita_button(RientroTessb, sDescrizioneMovimento(i), bottone_0, w_size, h_size, font_button)
                ElseIf sCodiceTipoMovimento(i).Equals("G") Then
                    idDettaglio = i
                    abilita_button(Dettagliob, sDescrizioneMovimento(i), bottone_0, w_size, h_size, font_button)
                ElseIf sCodiceTipoMovimento(i).Equals("N") Then
                    idAssegnazione = i
                    abilita_button(Assegnazioneb, sDescrizioneMovimento(i), bottone_0, w_size, h_size, font_button)
                ElseIf sCodiceTipoMovimento(i).Equals("0") Then
                    idCarico = i
                    abilita_button(Caricob, sDescrizioneMovimento(i), bottone_0, w_size, h_size, font_button)
                ElseIf sCodiceTipoMovimento(i).Equals("1") Then
                    idScarico = i
                    abilita_button(Scaricob, sDescrizioneMovimento(i), bottone_0, w_size, h_size, font_button)
                ElseIf sCodiceTipoMovimento(i).Equals("R") Then
                    idReso = i
                    ' Unlike the other branches, the Reso button keeps its existing caption
                    ' instead of taking the text from sDescrizioneMovimento.
                    abilita_button(Resob, Resob.Text, bottone_0, w_size, h_size, font_button)
                ElseIf sCodiceTipoMovimento(i).Equals("L") Then
                    idEtichetta = i
                    abilita_button(Etichettab, sDescrizioneMovimento(i), bottone_0, w_size, h_size, font_button)
                End If

            End If

        Next i

        ' The form is repainted after the buttons have been moved and resized, then focused so
        ' KeyDown can receive Escape.
        Me.Invalidate()
        Me.Refresh()
        Me.Focus()

    End Sub

    Private Sub indietroClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Wrapper that lets the menu item's Click event reach indietro, which has no event
        ' parameters.
        indietro()
    End Sub

    Private Sub indietro()
        ' When iNumOperazioni is 1, control returns to MenuSet. Otherwise movimento is closed, and
        ' operazione is refreshed and shown again.
        If iNumOperazioni = 1 Then
            'caso in cui esistevano operazioni configurate
            MenuSet.Show()
        Else
            movimento.Close()
            operazione.Refresh()
            operazione.Show()

        End If
    End Sub

    ''' <summary>
    ''' Every button handler follows the same pattern: it passes the index stored during Load and
    ''' the caption currently on the button. Only buttons made visible in Load have a stored index
    ''' for this form.
    ''' </summary>
    Private Sub Assegnazioneb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Assegnazioneb.Click
        inizia_movimento(idAssegnazione, Assegnazioneb.Text)
    End Sub

    Private Sub inventariob_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles inventariob.Click
        inizia_movimento(idInventario, inventariob.Text)
    End Sub

    Private Sub Venditab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Venditab.Click
        inizia_movimento(idVendita, Venditab.Text)
    End Sub

    Private Sub Prelievob_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Prelievob.Click
        inizia_movimento(idPrelievo, Prelievob.Text)
    End Sub

    Private Sub Stoccaggiob_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stoccaggiob.Click
        inizia_movimento(idStoccaggio, Stoccaggiob.Text)
    End Sub

    Private Sub Rientrob_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RientroMagb.Click
        inizia_movimento(idRientroMag, RientroMagb.Text)
    End Sub

    Private Sub Inviob_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Inviob.Click
        inizia_movimento(idInvio, Inviob.Text)
    End Sub

    Private Sub Associazioneb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Associazioneb.Click
        inizia_movimento(idAssociazione, Associazioneb.Text)
    End Sub

    Private Sub RientroOrdb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RientroOrdb.Click
        inizia_movimento(idRientroOrd, RientroOrdb.Text)
    End Sub

    Private Sub InvioTessb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InvioTessb.Click
        inizia_movimento(idInvioTess, InvioTessb.Text)
    End Sub

    Private Sub RientroTessb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RientroTessb.Click
        inizia_movimento(idRientroTess, RientroTessb.Text)
    End Sub

    Private Sub InvioOrdb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InvioOrdb.Click
        inizia_movimento(idInvioOrd, InvioOrdb.Text)
    End Sub

    Private Sub Dettagliob_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dettagliob.Click
        inizia_movimento(idDettaglio, Dettagliob.Text)
    End Sub

    Private Sub Caricob_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Caricob.Click
        inizia_movimento(idCarico, Caricob.Text)
    End Sub

    Private Sub Scaricob_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Scaricob.Click
        inizia_movimento(idScarico, Scaricob.Text)
    End Sub

    Private Sub Resob_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Resob.Click
        ' Resob.Text is whatever caption the button already had, because Load does not overwrite
        ' it.
        inizia_movimento(idReso, Resob.Text)
    End Sub

    Private Sub Etichettab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Etichettab.Click
        inizia_movimento(idEtichetta, Etichettab.Text)
    End Sub

    Private Sub inizia_movimento(ByVal idMov As Integer, ByVal sTitolo As String)
        ' Both shared values are set before apri_movimento is called, so they are already in place
        ' when it runs.
        idMovSel = idMov
        sTitoloMovimento = sTitolo
        apri_movimento()
    End Sub

    ''' <summary>
    ''' Applies the caption, position, size and font, and makes the button visible. Buttons never
    ''' passed here keep their designer visibility.
    ''' </summary>
    Private Sub abilita_button(ByVal but As Button, ByVal sDescr As String, ByVal pnt As Point, ByVal w_size As Integer, ByVal h_size As Integer, ByVal fnt As System.Drawing.Font)
        but.Text = sDescr
        but.Visible = True
        but.Location = pnt
        but.Width = w_size
        but.Height = h_size
        but.Font = fnt
    End Sub

End Class
