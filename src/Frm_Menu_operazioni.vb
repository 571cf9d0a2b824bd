''' <summary>
''' Builds a vertical menu of operation buttons at load time from the btipoOperazione,
''' sCodiceTipoOperazione and sDescrizioneOperazione arrays, showing one button for each enabled
''' operation in array order. Each button's click handler writes that operation's array index into
''' idOperazSel and its caption into sTitoloOperazione, then calls cerca_movimento. Escape and the
''' added back menu item both return through indietro, which shows MenuSet. abilita and nascondi let
''' other code toggle this form's enabled state and visibility.
''' </summary>
Public Class Frm_Menu_operazioni

    ''' <summary>
    ''' Only Escape acts here, returning through indietro; the arrow and Enter keys fall through
    ''' with no effect.
    ''' </summary>
    Private Sub Frm_Menu_operazioni_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            indietro()
        ElseIf e.KeyCode = Keys.Up Then

        End If
        If e.KeyCode = Keys.Down Then

        End If
        If e.KeyCode = Keys.Left Then

        End If
        If e.KeyCode = Keys.Right Then

        End If
        If e.KeyCode = Keys.Enter Then

        End If
    End Sub
    Private Sub Frm_Menu_operazioni_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim sFontButton1 As Font = New Font("Microsoft Sans Serif", 11, FontStyle.Bold)
        Dim sFontButton2 As Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
        Dim sFontButton3 As Font = New Font("", 9, FontStyle.Bold)
        Dim sFontButton As Font

        Dim i As Integer
        Dim iHeightOp As Integer
        Dim iWidthOp As Integer

        Dim mnuIndietro As MenuItem
        Dim Loc As New Point

        ' The item returned by addMenu gets the same back behaviour as Escape.
        mnuIndietro = addMenu(Me)
        AddHandler mnuIndietro.Click, AddressOf indietroClick
        ScaleForm(Me)
        ' Cleared so a caption from an earlier selection does not persist until a button is
        ' clicked again.
        sTitoloOperazione = ""

        Dim iStarHeightOp As Integer
        Dim iFatcorHeight As Integer
        Dim iPosY As Integer


        ' The vertical step splits 228 units among the enabled operations; with 4 this gives 57,
        ' and the first offset is CInt(28.5)+15 = 43, because CInt rounds halves to even.
        ' iNumOperazioni must not be zero: the quotient would be infinite and CInt would throw
        ' OverflowException.
        iStarHeightOp = CInt(228 / iNumOperazioni)
        iFatcorHeight = CInt(iStarHeightOp / 2) + 15

        Loc.X = 25
        Loc.Y = 0
        ' The width is scaled from 176 on a 240-pixel-wide reference screen, so a 480-wide screen
        ' gives 352.
        iWidthOp = CInt(176 * System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width / 240)
        ' The height shrinks as the count grows and is scaled from a 320-pixel-high reference.
        ' With 7 operations: 2.4 + 19.6 + 2 = 24. With 4: 4.2 + 19.6 + 3.5 = 27.3, which rounds to
        ' 27 on a 320-high screen.
        iHeightOp = CInt((2.4 * (7 / iNumOperazioni) + 19.6 + 7 / iNumOperazioni * 2) * System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height / 320)
        ' Two operations get the 11-point font and three get the 10-point font. Any other count,
        ' including one, keeps the 9-point font.
        sFontButton = sFontButton3
        If iNumOperazioni = 2 Then
            sFontButton = sFontButton1
        End If
        If iNumOperazioni = 3 Then
            sFontButton = sFontButton2
        End If
        If iNumOperazioni > 3 Then
            sFontButton = sFontButton3
        End If
        ' Counts only enabled operations, so buttons stack without gaps where disabled entries are
        ' skipped.
        Dim iConta As Integer = 0

        ' The upper bound is inclusive, so every array must have max_num_operazioni as a valid
        ' index.
        For i = 0 To max_num_operazioni

            If btipoOperazione(i) Then
                Loc.X = 25
                ' Only the step term is scaled to the screen height; the first offset is not.
                ' Example: 4 operations on a 320-high screen put the third shown button (iConta =
                ' 2) at 43 + 57 × 2 = 157.
                iPosY = CInt(iFatcorHeight + iStarHeightOp * iConta * System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height / 320)
                Loc.Y = CInt(iPosY)
                iConta += 1
                ' Each type code drives one fixed button and stores the array index in that
                ' button's id field, which its click handler later copies to idOperazSel. If two
                ' enabled entries share a code, the later one overwrites the button's text,
                ' position and id.
                If sCodiceTipoOperazione(i).Equals("P") Then

                    idPezze = i
                    Pezzeb.Text = sDescrizioneOperazione(i)
                    Pezzeb.Visible = True
                    Pezzeb.Location = Loc
                    Pezzeb.Width = iWidthOp
                    Pezzeb.Height = iHeightOp
                    Pezzeb.Font = sFontButton
                End If

                If sCodiceTipoOperazione(i).Equals("S") Then
                    idScatole = i
                    Scatoleb.Text = sDescrizioneOperazione(i)
                    Scatoleb.Visible = True
                    Scatoleb.Location = Loc
                    Scatoleb.Width = iWidthOp
                    Scatoleb.Height = iHeightOp
                    Scatoleb.Font = sFontButton
                End If

                If sCodiceTipoOperazione(i).Equals("C") Then
                    idCarrelli = i
                    CarrelliB.Text = sDescrizioneOperazione(i)
                    CarrelliB.Visible = True
                    CarrelliB.Location = Loc
                    CarrelliB.Width = iWidthOp
                    CarrelliB.Height = iHeightOp
                    CarrelliB.Font = sFontButton
                End If
                If sCodiceTipoOperazione(i).Equals("F") Then
                    idFilato = i
                    FilatoB.Text = sDescrizioneOperazione(i)
                    FilatoB.Visible = True
                    FilatoB.Location = Loc
                    FilatoB.Width = iWidthOp
                    FilatoB.Height = iHeightOp
                    FilatoB.Font = sFontButton
                End If
                If sCodiceTipoOperazione(i).Equals("N") Then
                    idnumero = i
                    NumeroB.Text = sDescrizioneOperazione(i)
                    NumeroB.Visible = True
                    NumeroB.Location = Loc
                    NumeroB.Width = iWidthOp
                    NumeroB.Height = iHeightOp
                    NumeroB.Font = sFontButton
                End If
                If sCodiceTipoOperazione(i).Equals("T") Then
                    idTaglie = i
                    Taglieb.Text = sDescrizioneOperazione(i)
                    Taglieb.Visible = True
                    Taglieb.Location = Loc
                    Taglieb.Width = iWidthOp
                    Taglieb.Height = iHeightOp
                    Taglieb.Font = sFontButton
                End If
                If sCodiceTipoOperazione(i).Equals("A") Then
                    idArtCol = i
                    ArtColb.Text = sDescrizioneOperazione(i)
                    ArtColb.Visible = True
                    ArtColb.Location = Loc
                    ArtColb.Width = iWidthOp
                    ArtColb.Height = iHeightOp
                    ArtColb.Font = sFontButton
                End If
                If sCodiceTipoOperazione(i).Equals("B") Then
                    idSubbi = i
                    Subbib.Text = sDescrizioneOperazione(i)
                    Subbib.Visible = True
                    Subbib.Location = Loc
                    Subbib.Width = iWidthOp
                    Subbib.Height = iHeightOp
                    Subbib.Font = sFontButton
                End If
                If sCodiceTipoOperazione(i).Equals("L") Then
                    idLavorazioni = i
                    Lavorazionib.Text = sDescrizioneOperazione(i)
                    Lavorazionib.Visible = True
                    Lavorazionib.Location = Loc
                    Lavorazionib.Width = iWidthOp
                    Lavorazionib.Height = iHeightOp
                    Lavorazionib.Font = sFontButton

                End If

            End If

        Next

        ' Repaints at once after the buttons have been moved and resized.
        Me.Invalidate()
        Me.Refresh()
        lblInfo.Text = trova_lblInfo()
    End Sub

    Private Sub indietroClick(ByVal sender As Object, ByVal e As System.EventArgs)
        indietro()
    End Sub
    ''' <summary>
    ''' Shows MenuSet without hiding or closing this form.
    ''' </summary>
    Private Sub indietro()
        MenuSet.Show()
    End Sub
    ''' <summary>
    ''' Lets other code block or allow input to this whole form.
    ''' </summary>
    Public Sub abilita(ByVal valore As Boolean)
        Me.Enabled = valore
    End Sub
    Public Sub nascondi(ByVal valore As Boolean)
        Me.Visible = valore
    End Sub
    ''' <summary>
    ''' Every click handler follows the same order: set idOperazSel and sTitoloOperazione before
    ''' calling cerca_movimento, so that the call sees the chosen operation.
    ''' </summary>
    Private Sub Pezzeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pezzeb.Click
        idOperazSel = idPezze

        sTitoloOperazione = Pezzeb.Text
        cerca_movimento()

    End Sub
    Private Sub NumeroB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumeroB.Click
        idOperazSel = idnumero

        sTitoloOperazione = NumeroB.Text
        cerca_movimento()
    End Sub

    Private Sub FilatoB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilatoB.Click
        idOperazSel = idFilato

        sTitoloOperazione = FilatoB.Text
        cerca_movimento()
    End Sub

    Private Sub CarrelliB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CarrelliB.Click
        idOperazSel = idCarrelli
        sTitoloOperazione = CarrelliB.Text
        cerca_movimento()
    End Sub

    Private Sub Scatoleb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Scatoleb.Click
        idOperazSel = idScatole
        sTitoloOperazione = Scatoleb.Text
        cerca_movimento()
    End Sub

    Private Sub Taglieb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Taglieb.Click
        idOperazSel = idTaglie
        sTitoloOperazione = Taglieb.Text
        cerca_movimento()
    End Sub
    Private Sub Subbib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Subbib.Click
        idOperazSel = idSubbi
        sTitoloOperazione = Subbib.Text
        cerca_movimento()
    End Sub
    Private Sub Lavorazionib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lavorazionib.Click
        idOperazSel = idLavorazioni
        sTitoloOperazione = Lavorazionib.Text
        cerca_movimento()
    End Sub

    Private Sub ArtColb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArtColb.Click
        idOperazSel = idArtCol
        sTitoloOperazione = ArtColb.Text
        cerca_movimento()
    End Sub
End Class
