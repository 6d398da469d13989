Namespace mat3_1
''' <summary>
''' The inputs armed by the cards: nothing, the column operations, the associations, the timed
''' times table and the subset of blocks. Each routine runs by sotto_es like att_risp: 1 arms,
''' 2 checks the event held by memorizza, 3 waits for 'inizio' and calls fine.
''' </summary>
Module attiva
    Sub att_niente()
        'niente da fare: il pulsante diventa subito 'Continua' (o 'Procedi', 'Fine')
        Select Case sotto_es
            Case 1
                ' scroll False leaves the card's own message on the panel.
                prep.p_inizio(2, False)
            Case 2
                If memorizza(, , , , , , , , , , , True) = "inizio" Then fine()
        End Select
    End Sub

    Sub att_operaz(cifre, colonne, righe, f_risp, testi, quando, col, rig, aiuto)
        ' The additions write no exchange, so they run as att_operaz_2.
        att_operaz_2(cifre, colonne, righe, f_risp, testi, quando, col, rig, aiuto)
    End Sub
    ''' <summary>
    ''' The digits cifre(k), typed one at a time on the keyboard (keydown on f.ok, which holds the
    ''' focus), go into the cell of column colonne(k) and row righe(k) of the p_operaz grid of col
    ''' columns and rig rows, where the cursor stands. A digit written on row 1 is an exchange: it
    ''' is red and the digit below it is crossed out. testi(i) comes on the panel when the cursor
    ''' reaches digit quando(i) (the first digit is asked by the card itself). cambi and aiuto go
    ''' unused: the row already tells an exchange, and the callers' cambi do not agree with it.
    ''' </summary>
    Sub att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
        Static cif, px, py, tes, qua, nc, base, k
        Select Case sotto_es
            Case 1
                cif = cifre : px = colonne : py = righe : tes = testi : qua = quando : nc = col : k = 0
                ' The grid takes the last col * rig cells shown, as p_op fills after the shown ones.
                base = -col * rig
                For a = 1 To 40
                    If op_t(a).Visible Then base += 1
                Next
                If base < 0 Then base = 0
                f.curs.Location = op_t(base + nc * (py(0) - 1) + px(0)).Location
                f.curs.Visible = True
                f.curs.BringToFront()
                f.inizio.Text = ""
                f.inizio.Enabled = False
                f.ok.Visible = True
                f.ok.Focus()
                sotto_es = 2
            Case 2
                Dim cod As Integer = memorizza(, , , , , , , , , , , , , , , True)
                ' Under Mono the key code is that of the key's place on a US keyboard, which tells
                ' nothing of the Italian "-" and "+": the character typed after it (ok_car) does.
                Static detto As Boolean
                If memorizza(, , , , , , , , , , , True) = "ok_car" And Not detto Then
                    cod = Choose(InStr("-+", ChrW(memorizza(l_car:=True))) + 1, 0, Keys.OemMinus, Keys.Oemplus)
                ElseIf memorizza(, , , , , , , , , , , True) <> "ok" Or memorizza(, , , , , , , , , , , , , True) <> "keydown" Then
                    Exit Sub
                End If
                ' The digits of the number pad count as those of the top row.
                If cod >= Keys.NumPad0 And cod <= Keys.NumPad9 Then cod -= Keys.NumPad0 - Keys.D0
                ' The minus key writes the dash that stands for a leading zero.
                Dim car = If(cod = Keys.OemMinus Or cod = Keys.Subtract, "-", ChrW(cod))
                ' The signs of the operation: "+" of the pad or of its key; "=" is Shift+0 (Italian
                ' keyboard) or the key of "+" where "=" is due.
                If cod = Keys.Oemplus Or cod = Keys.Add Then car = "+"
                If (cod = Keys.Oemplus And cif(k) = "=") Or (cod = Keys.D0 And Control.ModifierKeys = Keys.Shift) Then car = "="
                detto = InStr("-+=", car) > 0 Or (cod >= Keys.D0 And cod <= Keys.D9)
                If Not detto Then Exit Sub
                If car <> cif(k) Then
                    errore()
                    Exit Sub
                End If
                Dim cella = op_t(base + nc * (py(k) - 1) + px(k))
                cella.Text = cif(k)
                esatto()
                If py(k) = 1 Then
                    cella.ForeColor = Color.Red
                    Dim sotto As Label = op_t(base + nc + px(k))
                    sotto.Font = New Font(sotto.Font, FontStyle.Bold Or FontStyle.Strikeout)
                End If
                k += 1
                If k > UBound(cif) Then
                    f.curs.Visible = False
                    prep.p_inizio(3, True)
                    Exit Sub
                End If
                For a = 0 To UBound(qua)
                    If qua(a) = k AndAlso tes(a) <> "" Then p_cons1(tes(a))
                Next
                f.curs.Location = op_t(base + nc * (py(k) - 1) + px(k)).Location
            Case 3
                If memorizza(, , , , , , , , , , , True) = "inizio" Then fine()
        End Select
    End Sub

    ''' <summary>
    ''' The board of p_ass_vert_l2_12: the pupil drags the right-hand label i into the grey space
    ''' r(i - 1). Called with an array or with loose numbers.
    ''' </summary>
    Sub att_ass_l2(ParamArray r() As Object)
        ' The labels l2_t have no handlers of their own: they get them once here.
        Static legati
        If legati IsNot l2_t(1) Then
            legati = l2_t(1)
            For a = 1 To 30
                Dim l As Label = l2_t(a)
                AddHandler l.MouseDown, Sub(s, e) evento_l2(s, "mousedown")
                AddHandler l.MouseMove, Sub(s, e) evento_l2(s, "mousemove")
                AddHandler l.MouseUp, Sub(s, e) evento_l2(s, "mouseup")
            Next
        End If
        associa(If(IsArray(r(0)), r(0), r), True, "l2")
    End Sub
    ''' <summary>
    ''' The board of p_ass_vert_im_11: the pupil drags picture pt(i) into the grey space
    ''' ordine(i - 1), beside its number.
    ''' </summary>
    Sub att_ass_im(ordine, scroll)
        associa(ordine, scroll, "im")
    End Sub
    ' Only the labels still to place (tag "no", set by p_ass_vert_l2_12) report their events.
    Private Sub evento_l2(s, ev)
        If s.Tag = "no" Then memorizza(True, 1, "l2", Array.IndexOf(l2_t, s), , , , , , , , , ev) : ritorno()
    End Sub
    ''' <summary>
    ''' The n items (pictures pt(1..n) for "im", labels l2_t(2n+1..3n) for "l2") go into the grey
    ''' spaces l2_t(n+1..2n). Dropped on the right space an item stays there; on a wrong one it
    ''' costs points and goes back, as it does when dropped elsewhere.
    ''' </summary>
    Private Sub associa(r, scroll, sorg)
        Static risp, scro, fonte, n, el, orig, posati
        Select Case sotto_es
            Case 1
                risp = r : scro = scroll : fonte = sorg : n = UBound(r) + 1 : posati = 0
                ReDim el(n), orig(n)
                For a = 1 To n
                    el(a) = If(sorg = "im", pt(a), l2_t(2 * n + a))
                    orig(a) = el(a).Location
                Next
                f.inizio.Text = ""
                f.inizio.Enabled = False
                sotto_es = 2
            Case 2
                If memorizza(, , , , , , , , , , , True) <> fonte Then Exit Sub
                Dim gruppo = If(fonte = "im", pt, l2_t)
                Dim c = gruppo(memorizza(, , , , , , , , True))
                Dim i = Array.IndexOf(el, c)
                If i < 1 OrElse c.Tag <> "no" Then Exit Sub
                If Not trascina(c, memorizza(, , , , , , , , , , , , , True)) Then Exit Sub
                Dim j = 0
                For a = 1 To n
                    If l2_t(n + a).Bounds.Contains(c.Left + c.Width \ 2, c.Top + c.Height \ 2) Then j = a
                Next
                If j <> risp(i - 1) Then
                    If j > 0 Then errore()
                    c.Location = orig(i)
                    Exit Sub
                End If
                Dim g = l2_t(n + j)
                c.Location = New Point(g.Left + (g.Width - c.Width) \ 2, g.Top + (g.Height - c.Height) \ 2)
                c.Tag = "si"
                esatto()
                posati += 1
                If posati = n Then prep.p_inizio(3, scro)
            Case 3
                If memorizza(, , , , , , , , , , , True) = "inizio" Then fine()
        End Select
    End Sub
    ' Carries c with the pointer: mousedown takes it, mousemove moves it, mouseup leaves it and
    ' gives True.
    Private Function trascina(c, ev) As Boolean
        Static preso, dx, dy
        Dim m = Control.MousePosition
        If ev = "mousedown" Then preso = c : dx = m.X - c.Left : dy = m.Y - c.Top : c.BringToFront()
        If preso IsNot c Then Return False
        If ev = "mousemove" Then c.Location = New Point(m.X - dx, m.Y - dy)
        If ev = "mouseup" Then preso = Nothing
        Return ev = "mouseup"
    End Function

    ''' <summary>
    ''' The times table against the clock on the board of p_calc_vel: risposte(k) is written at
    ''' the end of the k-th of the ten yellow boxes, one digit at a time from the keyboard or the
    ''' on-screen digits, top to bottom. A wrong digit is not written and costs points; past
    ''' secondi seconds the drill stops and costs points.
    ''' </summary>
    Sub att_calc_vel(secondi, risposte)
        Static limite, risp, k, base, lung, crono
        Static avvio As Date
        Select Case sotto_es
            Case 1
                limite = secondi : risp = risposte : k = 0 : avvio = Now
                ' The boxes are the last ones shown; the chronometer is the last label of p_l2.
                base = -UBound(risp) - 1
                For a = 1 To 30
                    If tt(a).Visible Then base += 1
                    If l2_t(a).Visible Then crono = l2_t(a)
                Next
                lung = Len(tt(base + 1).Text)
                tt(base + 1).Focus()
                tt(base + 1).SelectionStart = lung
                f.timer.Enabled = True
                f.inizio.Text = ""
                f.inizio.Enabled = False
                sotto_es = 2
            Case 2
                Dim sorg = memorizza(, , , , , , , , , , , True), ev = memorizza(, , , , , , , , , , , , , True)
                Dim car = "", t = tt(base + k + 1)
                If sorg = "t" And ev = "keypress" Then car = ChrW(memorizza(, , , , , , , , , , , , , , , , , True))
                If sorg = "c" And ev = "mousedown" Then car = ct(memorizza(, , , , , , , , True)).Text
                Dim tempo = (Now - avvio).TotalSeconds
                crono.Text = Format(tempo, "0.0")
                If tempo > limite Then
                    f.timer.Enabled = False
                    errore()
                    prep.p_inizio(3, True)
                    f.esatto.Text = "Tempo scaduto"
                    Exit Sub
                End If
                If car Like "[0-9]" Then
                    If car <> Mid(risp(k), Len(t.Text) - lung + 1, 1) Then
                        errore()
                    Else
                        t.Text &= car
                        If Len(t.Text) - lung = Len(risp(k)) Then
                            t.BackColor = Color.GreenYellow
                            k += 1
                            If k > UBound(risp) Then
                                f.timer.Enabled = False
                                prep.p_inizio(3, True)
                                Exit Sub
                            End If
                            t = tt(base + k + 1)
                            lung = Len(t.Text)
                        End If
                    End If
                End If
                t.Focus()
                t.SelectionStart = Len(t.Text)
            Case 3
                If memorizza(, , , , , , , , , , , True) = "inizio" Then fine()
        End Select
    End Sub

    ''' <summary>
    ''' The blocks pt(1..quanti) are dragged freely; at 'ok' (or Invio) the blocks inside the
    ''' subset, the smaller ellipse drawn last by p_2elliss, must be exactly giusti.
    ''' </summary>
    Sub att_spost_im_ins1_ok(giusti, quanti)
        Static g, n
        Select Case sotto_es
            Case 1
                g = giusti : n = quanti
                f.inizio.Text = ""
                f.inizio.Enabled = False
                f.ok.Visible = True
                f.AcceptButton = f.ok
                f.ok.Focus()
                sotto_es = 2
            Case 2
                Dim sorg = memorizza(, , , , , , , , , , , True), ev = memorizza(, , , , , , , , , , , , , True)
                Dim i = memorizza(, , , , , , , , True)
                If sorg = "im" AndAlso i >= 1 AndAlso i <= n Then trascina(pt(i), ev)
                If sorg <> "ok" Or ev = "keydown" Then Exit Sub
                Dim b = Nothing, giusto = True
                For a = 1 To 10
                    If lin_t(a).Visible Then b = lin_t(a)
                Next
                For a = 1 To n
                    ' The centre of the block measured in half-axes of the ellipse.
                    Dim x = (pt(a).Left + pt(a).Width / 2 - b.Left - b.Width / 2) / (b.Width / 2)
                    Dim y = (pt(a).Top + pt(a).Height / 2 - b.Top - b.Height / 2) / (b.Height / 2)
                    If (x * x + y * y <= 1) <> CType(g, IList).Contains(a) Then giusto = False
                Next
                If giusto Then prep.p_inizio(3, True) Else errore()
            Case 3
                If memorizza(, , , , , , , , , , , True) = "inizio" Then fine()
        End Select
    End Sub
End Module
End Namespace
