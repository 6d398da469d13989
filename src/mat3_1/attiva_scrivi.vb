' Runs typing exercises as small state machines stepped by variabili_public.sotto_es. Step 1
' prepares a text field, stores the call's arguments in Static locals and sets the step to 2. Each
' later call reads the last event through gen.memorizza: a correct keypress inserts the next
' character of the target string, and a wrong one calls gen.errore. An "ok" event either moves to
' the next field or, once every target is complete, colors the field and calls prep.p_inizio(3,
' ...), while steps 3 and 4 forward to v.v_mouse_up_inizio(4) and gen.fine. The one-value wrappers
' pack their arguments into one-element arrays for the table routines, one routine adds a step 21
' that drags images, and Option Strict Off lets the Object-typed locals reach members such as
' Text, Focus and SelectedText through late binding.
Option Strict Off
Option Explicit On

Namespace mat3_1
''' <summary>
''' Each routine keeps its exercise state in Static locals, which persist across calls of that
''' routine and are shared by all its callers. A routine must therefore be entered with sotto_es = 1
''' to reset them before any step 2 call, and two exercises driven by the same routine would
''' overwrite each other's state.
''' </summary>
Module attiva_scrivi
    ''' <summary>
    ''' Packs one value, index, trailing text and placeholder count into one-element arrays so
    ''' att_scrivi_tab_mezzo_t_6 handles a single field of tt. With UBound 0 there, completing that
    ''' field and pressing ok ends the exercise.
    ''' </summary>
    Public Sub att_scrivi_etich_mezzo_t_5(dato, ByVal indice, dato_succ, n_punt, scroll)
        att_scrivi_tab_mezzo_t_6(New Object() {dato}, New Object() {indice}, variabili_public.tt, New Object() {dato_succ}, New Object() {n_punt}, scroll)
    End Sub
    ''' <summary>
    ''' Types one target string into a gap inside Contr, whose text ends with dato_succ preceded by
    ''' n_punt placeholder characters. At the same time, the images of variabili_public.pt whose
    ''' indices are listed in quali can be dragged with the mouse.
    ''' </summary>
    Public Sub att_scrivi_etich_mezzo_t_att_sposta_im(dato, ByVal Contr, ByVal dato_succ, ByVal n_punt, ByVal quali, scroll)
        ' These Static values are written only in step 1 and read in steps 2 and 21, so their
        ' meaning on later calls depends on sotto_es having passed through 1 first.
        Static n_a_l As Object
        Static tag As Object
        Static canc_pr As Object
        Static r_im As Object
        Static c_im As Object
        Static y As Object
        Static x As Object
        Static n_a_im As Object
        Static scro As Object
        Static d As Object
        Static n_pun As Object
        Static trovato As Object
        Dim sorgente, car, evento, numero, valore1, valore2 As Object
        Dim x_car, y_car, d_succ As Object
        Dim a_sin, so_sin As Object
        ' sotto_es selects the step: 1 sets up, 2 checks typing, ok and mousedown, and 21 follows
        ' a drag. 3 and 4 forward elsewhere; this routine never sets them itself.
        Select Case variabili_public.sotto_es
            Case 1  'attivazione campo di testo 
                d = dato
                c_im = Contr
                r_im = variabili_public.pt
                scro = scroll
                n_a_im = quali
                trovato = False
                n_pun = n_punt
                canc_pr = Len(dato_succ)
                ' n_a_l is the insertion point, counted from the start of the text: total length
                ' minus the trailing text minus the placeholders. Example: a text of length 10
                ' with dato_succ of length 3 and n_punt 4 gives 10 - 3 - 4 = 3, so the caret goes
                ' right after the third character.
                n_a_l = (Len(c_im.Text) - canc_pr) - n_pun
                c_im.Enabled = True
                c_im.Focus()
                c_im.SelectionStart = n_a_l
                f.inizio.Text = ""
                ' Setting AcceptButton makes the Enter key click f.ok.
                f.AcceptButton = f.ok
                f.ok.Visible = True
                c_im.select(n_a_l, 0)
                ' Marks each image listed in quali as draggable; the mousedown branch of step 2
                ' starts a drag only on an image whose tag is True. The loop counter is the shared
                ' variabili_public.a.
                For variabili_public.a = 0 To UBound(n_a_im)
                    r_im(n_a_im(variabili_public.a)).tag = True
                Next
                variabili_public.sotto_es = 2
            Case 2 ' attivazione bersagli
                ' Each memorizza call flags a different optional argument. Its result is read as a
                ' different part of the last event: the source name, the key code, the event name
                ' and the control index.
                sorgente = gen.memorizza(, , , , , , , , , , , True)
                car = gen.memorizza(, , , , , , , , , , , , , , , , , True)
                evento = gen.memorizza(, , , , , , , , , , , , , True)
                numero = gen.memorizza(, , , , , , , , True)
                valore1 = gen.memorizza(, , , , , , , , , True)
                valore2 = gen.memorizza(, , , , , , , , , , True)
                If sorgente = "t" Then
                    If evento = "keypress" Then
                        ' x_car is the current insertion point and y_car the count of target
                        ' characters already typed. Example: with n_a_l 3, the placeholders
                        ' removed so n_pun is 0, and the text grown to 7 with canc_pr 3, x_car is
                        ' 4 and y_car 1, so the second character of d is expected.
                        x_car = (Len(c_im.Text) - canc_pr) - n_pun
                        y_car = x_car - n_a_l
                        ' Once y_car reaches Len(d), Mid returns an empty string, so no further
                        ' key matches and every extra key calls gen.errore.
                        d_succ = Mid(d, y_car + 1, 1)
                        'se tasto OK aggiusto variabili
                        If d_succ = ChrW(car) Then
                            ' Only the first correct key removes the n_pun placeholder characters
                            ' after the caret. Zeroing n_pun keeps the later x_car formula from
                            ' subtracting characters that are gone.
                            If y_car = 0 Then
                                c_im.SelectionStart = x_car
                                c_im.SelectionLength = n_pun
                                c_im.SelectedText = ""
                                n_pun = 0
                            End If
                            c_im.Select(x_car, 0) ' Mono keeps the deleted length on SelectionStart
                            ' Inserts the character taken from d at the caret, so the trailing
                            ' text stays after it.
                            c_im.SelectedText = c_im.SelectedText + d_succ
                        End If
                        ' A wrong key only reports the error; the text is not changed, so the same
                        ' character is expected again.
                        If d_succ <> ChrW(car) Then gen.errore()
                        ' trovato turns True only when the last character of d is typed correctly,
                        ' and the ok branch accepts nothing before that.
                        If y_car + 1 = Len(d) Then
                            If d_succ = ChrW(car) Then
                                trovato = True
                            End If
                        End If
                    End If
                End If
                If sorgente = "ok" Then
                    ' An ok before the word is complete calls gen.errore and leaves the step at 2,
                    ' so typing can continue.
                    If trovato = False Then gen.errore()
                    If trovato = True Then
                        ' On completion the field turns green and prep.p_inizio receives 3 and the
                        ' scroll value stored in step 1.
                        c_im.BackColor = Color.GreenYellow
                        prep.p_inizio(3, scro)
                    End If
                End If
                If sorgente = "im" Then
                    If evento = "mousedown" Then
                        ' A drag starts only on a marked image. x and y keep the mouse offset from
                        ' its top-left corner so the image does not jump when moved. Example: the
                        ' mouse at X 300 over an image with Left 250 stores x 50.
                        If r_im(numero).tag = True Then
                            x = System.Windows.Forms.Control.MousePosition.X - r_im(numero).Left
                            y = System.Windows.Forms.Control.MousePosition.Y - r_im(numero).top
                            tag = numero
                            ' tag remembers which image is held. Step 21 moves r_im(tag) even when
                            ' a mousemove reports a different image index, as long as that image
                            ' is also marked.
                            r_im(tag).BringToFront()
                            ' Switching to 21 makes the following mouse events drive the drag
                            ' instead of the typing and ok checks.
                            variabili_public.sotto_es = 21
                        End If
                    End If
                End If
            Case 3 ' quando viene premuto il tasto ok
                ' Steps 3 and 4 read no event; they only forward to v.v_mouse_up_inizio(4) and
                ' gen.fine.
                v.v_mouse_up_inizio(4)
            Case 4 ' quando viene premuto il tasto inizio
                gen.fine()
            Case 21  'permette lo spostamento dell'immagine
                sorgente = gen.memorizza(, , , , , , , , , , , True)
                evento = gen.memorizza(, , , , , , , , , , , , , True)
                numero = gen.memorizza(, , , , , , , , True)
                valore1 = gen.memorizza(, , , , , , , , , True)
                valore2 = gen.memorizza(, , , , , , , , , , True)
                If sorgente = "im" Then
                    If evento = "mousemove" Then
                        If r_im(numero).tag = True Then
                            a_sin = r_im(tag).Left
                            so_sin = r_im(tag).Top
                            ' The new position is the mouse position minus the stored offset.
                            ' Example: offset x 50 and the mouse now at X 400 put the image's left
                            ' edge at 350.
                            r_im(tag).location = New Drawing.Point(System.Windows.Forms.Control.MousePosition.X - x, System.Windows.Forms.Control.MousePosition.Y - y)
                        End If
                    End If
                End If
                If sorgente = "im" Then
                    ' Releasing the mouse returns to step 2, so keypresses and ok are checked
                    ' again. The marks set in step 1 stay, so images can be dragged again.
                    If evento = "mouseup" Then
                        variabili_public.sotto_es = 2
                    End If
                End If
        End Select
    End Sub
    Public Sub att_scrivi_etich_t_3b(dato, ByVal ind, ByVal scroll)
        ' Wraps the single value and index in one-element arrays so att_scrivi_tab_t_3 handles one
        ' field on tt. A number goes as its text, whose length is the count of its digits.
        att_scrivi_tab_t_3(New Object() {CStr(dato)}, New Object() {ind}, variabili_public.tt, scroll)
    End Sub
    ''' <summary>
    ''' Checks a single answer field, variabili_public.t2_t(n), when ok is pressed: the answer is
    ''' accepted if its text equals any entry of dati converted with CStr. Example: dati {12,
    ''' "twelve"} accepts the text "12" or "twelve". No per-key checking is done here.
    ''' </summary>
    Public Sub att_scrivi_etich_mult_t2_2(dati, n)
        Dim r As Object
        Static Contr As Object
        Static dati_mescolati As Object
        Dim vero As Object
        Select Case variabili_public.sotto_es
            Case 1 'attivazione campo di testo
                dati_mescolati = dati
                ' Contr and dati_mescolati are Static because steps 2 and 3 run on later calls and
                ' need the same field and list.
                Contr = variabili_public.t2_t(n)
                Contr.Enabled = True
                Contr.Focus()
                f.inizio.Text = ""
                f.ok.Visible = True
                f.AcceptButton = f.ok
                variabili_public.sotto_es = 2
            Case 2 'attivazione bersagli
                ' Only the source name of the last event is read; any source other than "ok" is
                ' ignored in this step.
                r = gen.memorizza(, , , , , , , , , , , True)
                If r = "ok" Then
                    ' The search stops at the first entry that matches.
                    For variabili_public.a = 0 To UBound(dati_mescolati)
                        If Contr.Text = CStr(dati_mescolati(variabili_public.a)) Then
                            vero = True
                            Exit For
                        End If
                    Next
                    ' vero is a plain local, so it starts unset on each call. Without a match it
                    ' stays unset, compares unequal to True, and gen.errore is called.
                    If vero <> True Then gen.errore()
                    ' A match calls gen.esatto, turns the field green and passes False as the
                    ' second argument of prep.p_inizio.
                    If vero = True Then
                        gen.esatto()
                        Contr.BackColor = Color.GreenYellow
                        prep.p_inizio(3, False)
                    End If
                End If
            ' In step 3 only an "inizio" event does anything, calling gen.fine.
            Case 3 'quando viene premuto il tasto fine
                r = gen.memorizza(, , , , , , , , , , , True)
                If r = "inizio" Then gen.fine()
        End Select
    End Sub
    ''' <summary>
    ''' Same check as att_scrivi_etich_mult_t2_2, except that the scroll argument from step 1 is
    ''' kept Static and handed to prep.p_inizio on success instead of False.
    ''' </summary>
    Public Sub att_scrivi_etich_mult_t2_3(dati, n, scroll)
        Dim r As Object
        Static Contr As Object
        Static dati_mescolati As Object
        Static scro As Object
        Dim vero As Object
        Select Case variabili_public.sotto_es
            Case 1 'attivazione campo di testo
                dati_mescolati = dati
                Contr = variabili_public.t2_t(n)
                scro = scroll
                Contr.Enabled = True
                Contr.Focus()
                f.inizio.Text = ""
                f.ok.Visible = True
                f.AcceptButton = f.ok
                variabili_public.sotto_es = 2
            Case 2 'attivazione bersagli
                r = gen.memorizza(, , , , , , , , , , , True)
                If r = "ok" Then
                    For variabili_public.a = 0 To UBound(dati_mescolati)
                        If Contr.Text = CStr(dati_mescolati(variabili_public.a)) Then
                            vero = True
                            Exit For
                        End If
                    Next
                    If vero <> True Then gen.errore()
                    If vero = True Then
                        gen.esatto()
                        Contr.BackColor = Color.GreenYellow
                        prep.p_inizio(3, scro)
                    End If
                End If
            Case 3 'quando viene premuto il tasto fine
                r = gen.memorizza(, , , , , , , , , , , True)
                If r = "inizio" Then gen.fine()
        End Select
    End Sub
    ''' <summary>
    ''' Same check as att_scrivi_etich_mult_t2_2 on variabili_public.t3_t(n). Here vero is an
    ''' Integer that uses -1 for a match and is reset to 0 at the start of each step 2 call.
    ''' </summary>
    Public Sub att_scrivi_etich_mult_t3_2(dati, n)
        Dim r As Object
        Static Contr As Object
        Static dati_mescolati As Object
        Dim vero As Integer
        Select Case variabili_public.sotto_es
            Case 1 'attivazione campo di testo
                dati_mescolati = dati
                Contr = variabili_public.t3_t(n)
                Contr.Enabled = True
                Contr.Focus()
                ' Element 1 of t3_t is brought to the front whatever n is.
                variabili_public.t3_t(1).BringToFront()
                f.inizio.Text = ""
                f.ok.Visible = True
                f.AcceptButton = f.ok
                variabili_public.sotto_es = 2
            Case 2 'attivazione bersagli
                vero = 0
                r = gen.memorizza(, , , , , , , , , , , True)
                If r = "ok" Then
                    For variabili_public.a = 0 To UBound(dati_mescolati)
                        If Contr.Text = CStr(dati_mescolati(variabili_public.a)) Then
                            vero = -1
                            Exit For
                        End If
                    Next
                    If vero <> -1 Then gen.errore()
                    If vero = -1 Then
                        gen.esatto()
                        Contr.BackColor = Color.GreenYellow
                        prep.p_inizio(3, False)
                    End If
                End If
            Case 3 'quando viene premuto il tasto fine
                r = gen.memorizza(, , , , , , , , , , , True)
                If r = "inizio" Then gen.fine()
        End Select
    End Sub
    ''' <summary>
    ''' Types a list of targets into several fields one after another, where dati(i) is the text to
    ''' add to field indici(i) of Contr. n_caratteri is the position in that list of the field being
    ''' typed, and vero marks that its target is complete. Pressing ok moves on to the next field,
    ''' or ends the exercise after the last one.
    ''' </summary>
    Public Sub att_scrivi_tab_t_3(dati, indici, Contr, scroll)
        Static lung_iniz As Object
        Static vero As Object
        Static n_caratteri As Object
        Static scro As Object
        Static contenitore As Object
        Static n_pos As Object
        Static dati_mescolati As Object
        Dim sorgente, car, evento, numero As Object
        Dim x, y, d_succ As Object
        Select Case variabili_public.sotto_es
            Case 1 'attivazione campo di testo 
                n_pos = indici
                dati_mescolati = dati
                contenitore = Contr
                scro = scroll
                vero = False
                n_caratteri = 0

                ' Only the first field is enabled here; the later fields are only focused when
                ' their turn comes.
                contenitore(indici(0)).Enabled = True
                contenitore(n_pos(0)).Focus()
                ' n_caratteri is 0 at this point, so the caret goes to the end of the first
                ' field's text, where typing appends.
                contenitore(n_pos(0)).SelectionStart = Len(contenitore(n_pos(n_caratteri)).Text)
                f.inizio.Text = ""
                f.AcceptButton = f.ok
                f.ok.Visible = True
                f.ok.Enabled = True
                ReDim lung_iniz(UBound(n_pos))
                For variabili_public.a = 0 To UBound(n_pos)
                    ' lung_iniz holds each field's starting length, so y = current length minus it
                    ' counts the characters already typed. Example: starting length 4 and current
                    ' length 6 give y = 2, so the third character is expected next.
                    lung_iniz(variabili_public.a) = Len(contenitore(n_pos(variabili_public.a)).Text)
                Next

                variabili_public.sotto_es = 2
            Case 2 'attivazione bersagli
                sorgente = gen.memorizza(, , , , , , , , , , , True)

                car = gen.memorizza(, , , , , , , , , , , , , , , , , True)
                evento = gen.memorizza(, , , , , , , , , , , , , True)
                numero = gen.memorizza(, , , , , , , , True)
                ' Keypresses count only from source "t" and only for the field currently being
                ' typed; keys aimed at other fields are ignored without error.
                If sorgente = "t" Then
                    If evento = "keypress" Then
                        ' This guard stops keypress handling once n_caratteri has passed the last
                        ' field.
                        If n_caratteri <= UBound(n_pos) Then
                            If numero = n_pos(n_caratteri) Then
                                ' The text is measured on variabili_public.tt while step 1
                                ' measured Contr, so the typed count agrees only when Contr is tt,
                                ' as att_scrivi_etich_t_3b passes.
                                x = Len(variabili_public.tt(n_pos(n_caratteri)).Text)
                                y = x - lung_iniz(n_caratteri)
                                d_succ = Mid(dati_mescolati(n_caratteri), y + 1, 1)
                                'se tasto OK aggiusto variabili
                                If d_succ = ChrW(car) Then
                                    ' On a match, the character from dati is appended at the end
                                    ' of the field.
                                    variabili_public.tt(n_pos(n_caratteri)).SelectionStart = x + 1
                                    variabili_public.tt(n_pos(n_caratteri)).SelectedText = variabili_public.tt(n_pos(n_caratteri)).SelectedText + d_succ
                                End If
                                ' A wrong key only reports the error and leaves the text as it
                                ' was.
                                If d_succ <> ChrW(car) Then gen.errore()
                                ' Completing the last character sets vero and advances
                                ' n_caratteri, so further keys on the finished field no longer
                                ' match numero and are ignored. Example: with two fields,
                                ' finishing the first sets n_caratteri to 1.
                                If y + 1 = Len(dati_mescolati(n_caratteri)) Then
                                    If d_succ = ChrW(car) Then
                                        vero = True
                                        n_caratteri = n_caratteri + 1
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                If sorgente = "ok" Then
                    ' While fields remain, ok on an incomplete field calls gen.errore. On a
                    ' completed one it turns the previous field green, focuses the next one with
                    ' its caret at the end, and clears vero so that field must be finished before
                    ' ok is accepted again.
                    If n_caratteri <= UBound(dati_mescolati) Then
                        If vero = False Then gen.errore()
                        If vero = True Then
                            variabili_public.tt(n_pos(n_caratteri - 1)).BackColor = Color.GreenYellow
                            variabili_public.tt(n_pos(n_caratteri)).Focus()
                            contenitore(n_pos(n_caratteri)).SelectionStart = Len(contenitore(n_pos(n_caratteri)).Text)
                            vero = False
                        End If
                    End If
                End If
                If sorgente = "ok" Then
                    ' After the last field, n_caratteri exceeds UBound, so the first ok check is
                    ' skipped and this one colors the last field and calls prep.p_inizio. Example:
                    ' two fields finish with n_caratteri 2, above UBound 1.
                    If n_caratteri > UBound(dati_mescolati) Then
                        variabili_public.tt(n_pos(n_caratteri - 1)).BackColor = Color.GreenYellow
                        prep.p_inizio(3, scro)
                    End If
                End If
            Case 3 ' quando viene premuto il tasto ok
                v.v_mouse_up_inizio(4)
                Exit Sub
            Case 4 ' quando viene premuto il tasto inizio
                gen.fine()
                Exit Sub
        End Select
    End Sub
    ''' <summary>
    ''' Same as att_scrivi_tab_t_3, except that keys are compared after UCase on both sides, so case
    ''' is ignored. The inserted character keeps the case stored in dati. Example: expected "A" and
    ''' typed "a" match, and "A" is appended.
    ''' </summary>
    Public Sub att_scrivi_tab_ucase_t_3(dati, indici, Contr, scroll)
        Static lung_iniz As Object
        Static vero As Object
        Static n_caratteri As Object
        Static scro As Object
        Static contenitore As Object
        Static n_pos As Object
        Static dati_mescolati As Object
        Dim sorgente, car, evento, numero As Object
        Dim x, y, d_succ As Object
        Select Case variabili_public.sotto_es
            Case 1 'attivazione campo di testo 
                n_pos = indici
                dati_mescolati = dati
                contenitore = Contr
                scro = scroll
                vero = False
                n_caratteri = 0

                contenitore(indici(0)).Enabled = True
                contenitore(n_pos(0)).Focus()
                contenitore(n_pos(0)).SelectionStart = Len(contenitore(n_pos(n_caratteri)).Text)
                f.inizio.Text = ""
                f.AcceptButton = f.ok
                f.ok.Visible = True
                f.ok.Enabled = True
                ReDim lung_iniz(UBound(n_pos))
                For variabili_public.a = 0 To UBound(n_pos)
                    lung_iniz(variabili_public.a) = Len(contenitore(n_pos(variabili_public.a)).Text)
                Next

                variabili_public.sotto_es = 2
            Case 2 'attivazione bersagli
                sorgente = gen.memorizza(, , , , , , , , , , , True)
                car = gen.memorizza(, , , , , , , , , , , , , , , , , True)
                evento = gen.memorizza(, , , , , , , , , , , , , True)
                numero = gen.memorizza(, , , , , , , , True)
                If sorgente = "t" Then
                    If evento = "keypress" Then
                        If n_caratteri <= UBound(n_pos) Then
                            If numero = n_pos(n_caratteri) Then
                                x = Len(variabili_public.tt(n_pos(n_caratteri)).Text)
                                y = x - lung_iniz(n_caratteri)
                                d_succ = Mid(dati_mescolati(n_caratteri), y + 1, 1)
                                'se tasto OK aggiusto variabili
                                If UCase(d_succ) = UCase(ChrW(car)) Then
                                    variabili_public.tt(n_pos(n_caratteri)).SelectionStart = x + 1
                                    variabili_public.tt(n_pos(n_caratteri)).SelectedText = variabili_public.tt(n_pos(n_caratteri)).SelectedText + d_succ
                                End If
                                If UCase(d_succ) <> UCase(ChrW(car)) Then gen.errore()
                                If y + 1 = Len(dati_mescolati(n_caratteri)) Then
                                    If UCase(d_succ) = UCase(ChrW(car)) Then
                                        vero = True
                                        n_caratteri = n_caratteri + 1
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                If sorgente = "ok" Then
                    If n_caratteri <= UBound(dati_mescolati) Then
                        If vero = False Then gen.errore()
                        If vero = True Then
                            variabili_public.tt(n_pos(n_caratteri - 1)).BackColor = Color.GreenYellow
                            variabili_public.tt(n_pos(n_caratteri)).Focus()
                            contenitore(n_pos(n_caratteri)).SelectionStart = Len(contenitore(n_pos(n_caratteri)).Text)
                            vero = False
                        End If
                    End If
                End If
                If sorgente = "ok" Then
                    If n_caratteri > UBound(dati_mescolati) Then
                        variabili_public.tt(n_pos(n_caratteri - 1)).BackColor = Color.GreenYellow
                        prep.p_inizio(3, scro)
                    End If
                End If
            Case 3 ' quando viene premuto il tasto ok
                v.v_mouse_up_inizio(4)
                Exit Sub
            Case 4 ' quando viene premuto il tasto inizio
                gen.fine()
                Exit Sub
        End Select
    End Sub
    ''' <summary>
    ''' Types into gaps inside several fields of Contr: field indici(i) ends with dati_succ(i),
    ''' preceded by n_punt(i) placeholder characters, and dati(i) is typed into the gap before them.
    ''' Fields are handled in order as in att_scrivi_tab_t_3, and spaces in dati are inserted
    ''' without a key.
    ''' </summary>
    Public Sub att_scrivi_tab_mezzo_t_6(dati, indici, Contr, ByVal dati_succ, n_punt, scroll)
        Static vero As Object
        Static n_caratteri, lunghezza_dato_succ As Object
        Static scro As Object
        Static contenitore As Object
        Static n_pos As Object
        Static dati_mescolati As Object
        Static conta_pos As Object
        Static lung As Object
        Static canc_succ As Object
        Dim sorgente, car, evento, numero As Object
        Dim x, y, d_succ As Object
        Select Case variabili_public.sotto_es
            Case 1 'attivazione campo di testo 
                n_pos = indici
                dati_mescolati = dati
                contenitore = Contr
                scro = scroll
                vero = False
                n_caratteri = 0
                ' These four arrays hold, per field, the starting length, the remaining
                ' placeholder count, the trailing text length and the insertion point.
                ReDim lung(UBound(n_pos))
                ReDim conta_pos(UBound(n_pos))
                ReDim lunghezza_dato_succ(UBound(n_pos))
                ReDim canc_succ(UBound(n_pos))
                For variabili_public.a = 0 To UBound(n_pos)
                    lung(variabili_public.a) = Len(contenitore(n_pos(variabili_public.a)).Text)
                Next
                For variabili_public.a = 0 To UBound(conta_pos)
                    ' conta_pos is a separate array from ReDim, so zeroing one of its entries in
                    ' step 2 does not write into n_punt.
                    conta_pos(variabili_public.a) = n_punt(variabili_public.a)
                Next
                For variabili_public.a = 0 To UBound(lunghezza_dato_succ)
                    lunghezza_dato_succ(variabili_public.a) = Len(dati_succ(variabili_public.a))
                Next
                For variabili_public.a = 0 To UBound(canc_succ)
                    ' canc_succ is each field's insertion point. Example: text length 12, trailing
                    ' text length 5 and 2 placeholders give 12 - 5 - 2 = 5.
                    canc_succ(variabili_public.a) = (lung(variabili_public.a) - lunghezza_dato_succ(variabili_public.a)) - conta_pos(variabili_public.a)
                Next
                contenitore(indici(0)).Enabled = True
                contenitore(n_pos(0)).Focus()
                contenitore(n_pos(0)).SelectionStart = canc_succ(0)
                contenitore(n_pos(0)).select(canc_succ(0), 0)
                f.inizio.Text = ""
                f.AcceptButton = f.ok
                f.ok.Visible = True
                variabili_public.sotto_es = 2
            Case 2 ' attivazione bersagli
                sorgente = gen.memorizza(, , , , , , , , , , , True)
                car = gen.memorizza(, , , , , , , , , , , , , , , , , True)
                evento = gen.memorizza(, , , , , , , , , , , , , True)
                numero = gen.memorizza(, , , , , , , , True)
                If sorgente = "t" Then
                    If evento = "keypress" Then
                        If n_caratteri <= UBound(n_pos) Then
                            If numero = n_pos(n_caratteri) Then
                                ' x is the current insertion point and y the number of target
                                ' characters already placed in the field, spaces included, both
                                ' measured on variabili_public.tt.
                                x = (Len(variabili_public.tt(n_pos(n_caratteri)).Text) - lunghezza_dato_succ(n_caratteri)) - conta_pos(n_caratteri)
                                y = x - canc_succ(n_caratteri)
                                d_succ = Mid(dati_mescolati(n_caratteri), y + 1, 1)
                                ' When the next expected character is a space, it is inserted
                                ' without waiting for a key. x, y and d_succ are then recomputed
                                ' so the key is judged against the character after it. Example:
                                ' target "ab cd" with "ab" typed gives y 2; the space is added, y
                                ' becomes 3 and "c" is expected.
                                If d_succ = " " Then
                                    variabili_public.tt(n_pos(n_caratteri)).SelectionStart = x
                                    variabili_public.tt(n_pos(n_caratteri)).SelectedText = variabili_public.tt(n_pos(n_caratteri)).SelectedText + d_succ
                                    ' se il tasto premuto è lo spazio e appare rimuove il seguente spazio vuoto nella stringa visualizzata 
                                    x = (Len(variabili_public.tt(n_pos(n_caratteri)).Text) - lunghezza_dato_succ(n_caratteri)) - conta_pos(n_caratteri)
                                    y = x - canc_succ(n_caratteri)
                                    d_succ = Mid(dati_mescolati(n_caratteri), y + 1, 1)
                                End If
                                'se tasto OK aggiusto variabili
                                'se + spazio aggiusto variabili
                                If d_succ = ChrW(car) Then
                                    'se spazio precedente cancella anche quello
                                    If y = 0 Then
                                        ' On the first correct character, the placeholders after
                                        ' the insertion point are removed and their count zeroed,
                                        ' so later x values no longer subtract them.
                                        variabili_public.tt(n_pos(n_caratteri)).SelectionStart = x
                                        variabili_public.tt(n_pos(n_caratteri)).SelectionLength = conta_pos(n_caratteri)
                                        variabili_public.tt(n_pos(n_caratteri)).SelectedText = ""
                                        conta_pos(n_caratteri) = 0
                                    End If
                                    variabili_public.tt(n_pos(n_caratteri)).Select(x, 0) ' Mono keeps the deleted length on SelectionStart
                                    variabili_public.tt(n_pos(n_caratteri)).SelectedText = variabili_public.tt(n_pos(n_caratteri)).SelectedText + d_succ
                                End If
                                ' A space key is never reported as an error, and neither is any
                                ' key while the recomputed d_succ is still a space; other
                                ' mismatches call gen.errore.
                                If d_succ <> " " Then
                                    If ChrW(car) <> " " Then
                                        If d_succ <> ChrW(car) Then gen.errore()
                                    End If
                                End If
                                ' A field is complete when a matching key places its last
                                ' character; vero is then set and n_caratteri moves to the next
                                ' field.
                                If y + 1 = Len(dati_mescolati(n_caratteri)) Then
                                    If d_succ = ChrW(car) Then
                                        vero = True
                                        n_caratteri = n_caratteri + 1
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                ' Unlike att_scrivi_tab_t_3, a correct ok here also calls gen.esatto. The next
                ' field's caret goes to canc_succ, which was measured in step 1 and still holds
                ' because that field has not been edited yet.
                If sorgente = "ok" Then
                    If n_caratteri <= UBound(dati_mescolati) Then
                        If vero = False Then gen.errore()
                        If vero = True Then
                            gen.esatto()
                            variabili_public.tt(n_pos(n_caratteri - 1)).BackColor = Color.GreenYellow
                            variabili_public.tt(n_pos(n_caratteri)).Focus()
                            contenitore(n_pos(n_caratteri)).SelectionStart = canc_succ(n_caratteri)
                            contenitore(n_pos(n_caratteri)).Select(canc_succ(n_caratteri), 0)
                            vero = False
                        End If
                    End If
                End If
                If sorgente = "ok" Then
                    If n_caratteri > UBound(dati_mescolati) Then
                        variabili_public.tt(n_pos(n_caratteri - 1)).BackColor = Color.GreenYellow
                        prep.p_inizio(3, scro)
                    End If
                End If
            Case 3 ' quando viene premuto il tasto ok
                v.v_mouse_up_inizio(4)
                Exit Sub
            Case 4 ' quando viene premuto il tasto inizio
                gen.fine()
                Exit Sub
        End Select
    End Sub


    ''' <summary>
    ''' Same flow as att_scrivi_tab_t_3 on the fixed array variabili_public.t4_t, listening to
    ''' source "t4" and measuring text on that same array. On ok it neither colors fields nor calls
    ''' gen.esatto.
    ''' </summary>
    Public Sub att_scrivi_tab_t4_3(dati, indici, scroll)
        Static lung_iniz As Object
        Static vero As Object
        Static n_caratteri As Object
        Static scro As Object
        Static contenitore As Object
        Static n_pos As Object
        Static dati_mescolati As Object
        Dim sorgente, car, evento, numero As Object
        Dim x, y, d_succ As Object
        Select Case variabili_public.sotto_es
            Case 1 'attivazione campo di testo 
                n_pos = indici
                dati_mescolati = dati
                contenitore = variabili_public.t4_t
                scro = scroll
                vero = False
                n_caratteri = 0
                contenitore(indici(0)).Enabled = True
                contenitore(n_pos(0)).Focus()
                contenitore(n_pos(0)).SelectionStart = Len(contenitore(n_pos(n_caratteri)).Text)
                f.inizio.Text = ""
                f.AcceptButton = f.ok
                f.ok.Visible = True

                ReDim lung_iniz(UBound(n_pos))
                For variabili_public.a = 0 To UBound(n_pos)
                    lung_iniz(variabili_public.a) = Len(contenitore(n_pos(variabili_public.a)).Text)
                Next

                variabili_public.sotto_es = 2
            Case 2 'attivazione bersagli
                sorgente = gen.memorizza(, , , , , , , , , , , True)
                car = gen.memorizza(, , , , , , , , , , , , , , , , , True)
                evento = gen.memorizza(, , , , , , , , , , , , , True)
                numero = gen.memorizza(, , , , , , , , True)
                ' Only keypresses reported with source "t4" for the current field are checked.
                If sorgente = "t4" Then
                    If evento = "keypress" Then
                        If n_caratteri <= UBound(n_pos) Then
                            If numero = n_pos(n_caratteri) Then
                                x = Len(contenitore(n_pos(n_caratteri)).Text)
                                y = x - lung_iniz(n_caratteri)
                                d_succ = Mid(dati_mescolati(n_caratteri), y + 1, 1)
                                'se tasto OK aggiusto variabili
                                If d_succ = ChrW(car) Then
                                    contenitore(n_pos(n_caratteri)).SelectionStart = x + 1
                                    contenitore(n_pos(n_caratteri)).SelectedText = contenitore(n_pos(n_caratteri)).SelectedText + d_succ
                                End If
                                If d_succ <> ChrW(car) Then gen.errore()
                                If y + 1 = Len(dati_mescolati(n_caratteri)) Then
                                    If d_succ = ChrW(car) Then
                                        vero = True
                                        n_caratteri = n_caratteri + 1
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                If sorgente = "ok" Then
                    If n_caratteri <= UBound(dati_mescolati) Then
                        If vero = False Then gen.errore()
                        If vero = True Then
                            ' The next field gets focus with its caret at the end of its text, and
                            ' clearing vero means that field must be finished before the next ok.
                            contenitore(n_pos(n_caratteri)).Focus()
                            contenitore(n_pos(n_caratteri)).SelectionStart = Len(contenitore(n_pos(n_caratteri)).Text)
                            vero = False
                        End If
                    End If
                End If
                If sorgente = "ok" Then
                    If n_caratteri > UBound(dati_mescolati) Then
                        ' Finishing all fields calls prep.p_inizio with the stored scroll value
                        ' and no color change.
                        prep.p_inizio(3, scro)
                    End If
                End If
            Case 3 ' quando viene premuto il tasto ok
                v.v_mouse_up_inizio(4)
            Case 4 ' quando viene premuto il tasto inizio
                gen.fine()
        End Select
    End Sub
    ''' <summary>
    ''' Same as att_scrivi_tab_t4_3 on variabili_public.t5_t, listening to source "t5".
    ''' </summary>
    Public Sub att_scrivi_tab_t5_3(dati, indici, scroll)
        Static lung_iniz As Object
        Static vero As Object
        Static n_caratteri As Object
        Static scro As Object
        Static contenitore As Object
        Static n_pos As Object
        Static dati_mescolati As Object
        Dim sorgente, car, evento, numero As Object
        Dim x, y, d_succ As Object
        Select Case variabili_public.sotto_es
            Case 1 'attivazione campo di testo 
                n_pos = indici
                dati_mescolati = dati
                contenitore = variabili_public.t5_t
                scro = scroll
                vero = False
                n_caratteri = 0
                contenitore(indici(0)).Enabled = True
                contenitore(n_pos(0)).Focus()
                contenitore(n_pos(0)).SelectionStart = Len(contenitore(n_pos(n_caratteri)).Text)
                f.inizio.Text = ""
                f.AcceptButton = f.ok
                f.ok.Visible = True
                ReDim lung_iniz(UBound(n_pos))
                For variabili_public.a = 0 To UBound(n_pos)
                    lung_iniz(variabili_public.a) = Len(contenitore(n_pos(variabili_public.a)).Text)
                Next

                variabili_public.sotto_es = 2
            Case 2 'attivazione bersagli
                sorgente = gen.memorizza(, , , , , , , , , , , True)
                car = gen.memorizza(, , , , , , , , , , , , , , , , , True)
                evento = gen.memorizza(, , , , , , , , , , , , , True)
                numero = gen.memorizza(, , , , , , , , True)
                ' Keys from any other source, including "t" or "t4", are ignored in this routine.
                If sorgente = "t5" Then
                    If evento = "keypress" Then
                        If n_caratteri <= UBound(n_pos) Then
                            If numero = n_pos(n_caratteri) Then
                                x = Len(contenitore(n_pos(n_caratteri)).Text)
                                y = x - lung_iniz(n_caratteri)
                                d_succ = Mid(dati_mescolati(n_caratteri), y + 1, 1)
                                'se tasto OK aggiusto variabili
                                If d_succ = ChrW(car) Then
                                    contenitore(n_pos(n_caratteri)).SelectionStart = x + 1
                                    contenitore(n_pos(n_caratteri)).SelectedText = contenitore(n_pos(n_caratteri)).SelectedText + d_succ
                                End If
                                If d_succ <> ChrW(car) Then gen.errore()
                                If y + 1 = Len(dati_mescolati(n_caratteri)) Then
                                    If d_succ = ChrW(car) Then
                                        vero = True
                                        n_caratteri = n_caratteri + 1
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                If sorgente = "ok" Then
                    If n_caratteri <= UBound(dati_mescolati) Then
                        If vero = False Then gen.errore()
                        If vero = True Then
                            contenitore(n_pos(n_caratteri)).Focus()
                            contenitore(n_pos(n_caratteri)).SelectionStart = Len(contenitore(n_pos(n_caratteri)).Text)
                            vero = False
                        End If
                    End If
                End If
                If sorgente = "ok" Then
                    If n_caratteri > UBound(dati_mescolati) Then
                        prep.p_inizio(3, scro)
                    End If
                End If
            Case 3 ' quando viene premuto il tasto ok
                v.v_mouse_up_inizio(4)
                Exit Sub
            Case 4 ' quando viene premuto il tasto inizio
                gen.fine()
        End Select
    End Sub
End Module
End Namespace
