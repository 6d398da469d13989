' Drives interactive drawing exercises on a form: each public routine is fed one event at a time
' and reads the current event's source, type, key, button and coordinates back from memorizza.
' Except att_linea, the routines are staged by sotto_es: on 1 they copy their arguments into
' Static variables, blank and disable f.inizio and set sotto_es to 2; on 2 they handle clicks or
' keys; on 3 they call fine when the source value reads "inizio". The answer routines hit-test a
' click against each figure, call errore or esatto, and call p_inizio(3, sc) once every figure has
' been found.
Namespace mat3_1
Module attiva_disegno

    ''' <summary>
    ''' Returns "esatto" only for a space keydown while sorgente is "p". Any other event draws
    ''' nothing and returns Nothing.
    ''' </summary>
    Public Function att_linea(x, y, x1, y1, spess, colo)
        ' Only the position of the single True argument differs between memorizza calls, and the
        ' same position is used for the same value throughout the module: twelfth for the event
        ' source, fourteenth for the event type, sixteenth for the key code.
        Dim sorgente = gen.memorizza(, , , , , , , , , , , True, , , , , , , )
        Dim evento = gen.memorizza(, , , , , , , , , , , , , True, , , , , )
        Dim cod_tasto = gen.memorizza(, , , , , , , , , , , , , , , True, , , )
        'chiamata da ripeti in coordinate.att
        If sorgente = "p" Then
            If evento = "keydown" Then
                If cod_tasto = Keys.Space Then 'lo eseguo spazio
                    Dim colore_punti As Color = New Color                                       'colore dei punti
                    colore_punti = colo
                    f.p.Focus()

                    Dim gfxPath As System.Drawing.Graphics
                    gfxPath = f.p.CreateGraphics()
                    Dim myPen As Pen = New Pen(colore_punti, spess)
                    ' Endpoints are multiplied by rsh and rounded by CInt, so x = 10.4 with rsh =
                    ' 2 lands on pixel 21.
                    gfxPath.DrawLine(myPen, CInt(x * rsh), CInt(y * rsh), CInt(x1 * rsh), CInt(y1 * rsh))
                    ' Pen and Graphics are released right after the single line, so nothing keeps
                    ' the drawing; a repaint of the control can remove it.
                    myPen.Dispose()
                    gfxPath.Dispose()
                    att_linea = "esatto"
                End If
            End If
        End If
    End Function

    '-----------------------------------------------------------------------------------------
    Public Sub att_linea_spezz(spess, spess_c, colore)
        ' Static locals keep the polyline between event calls; they are reset only when sotto_es
        ' is 1.
        Static spessore, colore_linea, pannello, spess_c_mem, n_clic
        ' The click buffers hold up to 100 points, indices 0 to 99; n_clic is both the point count
        ' and the next free index.
        Static CLICCX(99), CLICCY(99)
        If sotto_es = 1 Then
            spessore = spess
            spess_c_mem = spess_c
            colore_linea = colore
            pannello = f.p
            n_clic = 0
            For a = 0 To UBound(CLICCX)
                CLICCX(a) = Nothing
            Next
            For a = 0 To UBound(CLICCY)
                CLICCY(a) = Nothing
            Next
            pannello.ForeColor = colore
            f.inizio.Text = ""                                      'cancella la scritta inizio
            f.inizio.Enabled = False
            ' Switching to 2 makes the next call handle events instead of resetting.
            sotto_es = 2


        ElseIf sotto_es = 2 Then
            Dim sorgente = memorizza(, , , , , , , , , , , True, , , , , , , )
            Dim evento = memorizza(, , , , , , , , , , , , , True, , , , , )
            Dim numero = memorizza(, , , , , , , , True, , , , , , , , , , )
            Dim tasto = memorizza(, , , , , , , True, , , , , , , , , , , )
            Dim car = memorizza(, , , , , , , , , , , , , , , , , True, )
            Dim cod_tasto = memorizza(, , , , , , , , , , , , , , , True, , , )
            Dim xs = memorizza(, , , , , , , , , True, , , , , , , , , )
            Dim ys = memorizza(, , , , , , , , , , True, , , , , , , , )

            pannello.focus()
            If sorgente = "p" Then
                If evento = "mousedown" Then
                    ' Only button code 1 adds a point. The dot is filled from the click position
                    ' down and to the right with width and height 2 * spessore, and from the
                    ' second click on a segment of width spessore joins the previous point to the
                    ' new one.
                    If tasto = 1 Then
                        CLICCX(n_clic) = xs
                        CLICCY(n_clic) = ys
                        Dim gfxPath
                        gfxPath = pannello.CreateGraphics()
                        Dim myBrush As New SolidBrush(Color.Black)
                        gfxPath.FillEllipse(myBrush, xs, ys, spessore * 2, spessore * 2)

                        If n_clic > 0 Then
                            Dim colore_punti As Color = New Color                                       'colore dei punti 
                            colore_punti = colore_linea
                            Dim myPen As Pen = New Pen(colore_punti, spessore)
                            gfxPath.DrawLine(myPen, CLICCX(n_clic - 1), CLICCY(n_clic - 1), CLICCX(n_clic), CLICCY(n_clic))
                            myPen.Dispose()
                        End If
                        myBrush.Dispose()
                        gfxPath.Dispose()

                        n_clic = n_clic + 1
                    End If
                End If

                If sorgente = "p" Then
                    If evento = "keydown" Then
                        ' The key code comes from the same memorizza slot that att_linea reads as
                        ' cod_tasto.
                        If cod_tasto = Keys.Space Then 'tasto spazio
                            ' Space removes the last point; with one point only, its dot is
                            ' painted over in the back color and the count drops to 0.
                            If n_clic = 1 Then
                                Dim gfxPath3
                                gfxPath3 = pannello.CreateGraphics()
                                Dim myBrush3 As New SolidBrush(pannello.BackColor)
                                gfxPath3.FillEllipse(myBrush3, CLICCX(n_clic - 1), CLICCY(n_clic - 1), spessore * 2, spessore * 2)
                                myBrush3.Dispose()
                                gfxPath3.Dispose()
                            End If

                            ' This decrement must come after the erase above, which reads index
                            ' n_clic - 1 = 0.
                            If n_clic = 1 Then n_clic = n_clic - 1
                            ' Example with three points: n_clic becomes 2, the segment from point
                            ' 1 to point 2 and the dot at point 2 are painted in the back color,
                            ' and slot 2 is cleared for the next click.
                            If n_clic > 1 Then
                                n_clic = n_clic - 1
                                Dim gfxPath
                                gfxPath = pannello.CreateGraphics()

                                Dim color_bianco As New Color
                                color_bianco = pannello.BackColor
                                Dim myPen As Pen = New Pen(color_bianco, spessore)
                                gfxPath.DrawLine(myPen, CLICCX(n_clic - 1), CLICCY(n_clic - 1), CLICCX(n_clic), CLICCY(n_clic))

                                Dim myBrush As New SolidBrush(pannello.BackColor)
                                gfxPath.FillEllipse(myBrush, CLICCX(n_clic), CLICCY(n_clic), spessore * 2, spessore * 2)
                                myBrush.Dispose()
                                myPen.Dispose()
                                gfxPath.Dispose()

                                CLICCX(n_clic) = Nothing
                                CLICCY(n_clic) = Nothing
                            End If
                        End If
                    End If
                End If
            End If
            ' Runs after every stage 2 event of any kind: f.ok is shown and enabled, the first
            ' n_clic points are copied to variabili_public and N_PUNTI gets the count; entries
            ' past n_clic in variabili_public are left as they were.
            f.ok.Visible = True
            f.ok.Enabled = True
            For a = 0 To n_clic - 1
                variabili_public.CLICCX(a) = CLICCX(a)
            Next
            For a = 0 To n_clic - 1
                variabili_public.CLICCY(a) = CLICCY(a)
            Next

            N_PUNTI = n_clic
        End If
    End Sub
    '-----------------------------------------------------------------------------------------------------

    Public Sub att_risposte_ang_vecchia(x, y, raggio, lung_ang, iniz, fin, color_a, color_b, spess, scroll)
        ' Static state keeps the arrays of the current exercise; rr marks each angle -1 until it
        ' is first found and 2 afterwards, and CONTAA counts the distinct angles found.
        Static cm, xall, yall, rallb, angall, alfall, alfall2, collall, CONTAA, spessall, collall2, mem_ultimo, rr, rispo, sc
        Dim tipo_esercizio = sotto_es
        If tipo_esercizio = 1 Then
            cm = f.p
            xall = x
            yall = y
            rallb = raggio
            angall = lung_ang
            alfall = iniz
            alfall2 = fin
            collall = color_a
            collall2 = color_b
            spessall = spess
            sc = scroll
            CONTAA = 0
            mem_ultimo = -1
            rispo = mem_ultimo
            ' rr gets UBound(xall) + 1 slots, one per angle; for example, 3 centres give slots 0
            ' to 2.
            rr = New Object(UBound(xall)) {}
            For a = 0 To UBound(rr)
                rr(a) = -1
            Next
            f.inizio.Text = ""                                      'cancella la scritta inizio
            f.inizio.Enabled = False
            sotto_es = 2

        ElseIf tipo_esercizio = 2 Then
            Dim trovato
            Dim op = memorizza(, , , , , , , , , , , True, , , , , , , )
            Dim evento = memorizza(, , , , , , , , , , , , , True, , , , , )
            ' The x and y parameters are overwritten with the click position, so in this stage the
            ' values passed by the caller are not used.
            x = memorizza(, , , , , , , , , True, , , , , , , , , )
            y = memorizza(, , , , , , , , , , True, , , , , , , , )
            If op = "p" Then
                If evento = "mousedown" Then
                    ' Each angle is tested with its centre and length scaled by rs while the click
                    ' position is used as read; when several angles contain the click, the loop
                    ' below keeps the highest index.
                    Dim risultati(UBound(xall))
                    For a = 0 To UBound(risultati)
                        risultati(a) = val_p_int_ang2(xall(a) * rs, yall(a) * rs, alfall(a), alfall2(a), x, y, angall(a) * rs)
                    Next
                    For a = 0 To UBound(risultati)
                        If risultati(a) = True Then
                            trovato = True
                            rispo = a
                        End If
                    Next
                    ' trovato starts as Nothing, so a click outside every angle compares unequal
                    ' to True and calls errore.
                    If trovato <> True Then errore
                    If trovato = True Then
                        esatto
                        ' The found angle is redrawn through p_ang_gr with the unscaled values it
                        ' was given.
                        p_ang_gr(xall(rispo), yall(rispo), rallb(rispo), angall(rispo), spessall(rispo), collall(rispo), collall2(rispo), alfall(rispo), alfall2(rispo))
                    End If
                    If trovato = True Then
                        ' Counting only on the first find means a second click on the same angle
                        ' still calls esatto but does not advance CONTAA.
                        If rr(rispo) = -1 Then
                            CONTAA = CONTAA + 1
                            rr(rispo) = 2
                        End If
                    End If
                    ' With 3 angles, p_inizio(3, sc) is called on the click that finds the third
                    ' distinct one.
                    If CONTAA = UBound(xall) + 1 Then p_inizio(3, sc)
                End If
            End If
        ElseIf tipo_esercizio = 3 Then
            Dim ev = memorizza(, , , , , , , , , , , True, , , , , , , )
            If ev = "inizio" Then fine
        End If
    End Sub
    '--------------------------------------------------------------------------------------------------

    Public Sub att_risposte_ang(centrox, centroy, raggio, lung_ang, iniz, amp, color_a, color_b, spess, scroll)
        ' A Static array is first sized from the centrox of the first call, then resized from
        ' centrox at the start of each exercise.
        Static ANNULLATO(UBound(centrox))
        ' Same flow as att_risposte_ang_vecchia, except that the hit test is val_p_int_ang2_nuova
        ' with centres and lengths scaled by rsh, ANNULLATO holds the found marks, and the last
        ' value passed to the test and to p_ang_gr is the amplitude amp.
        Static cm, xall, yall, rallb, angall, alfall, ampall2, collall, collall2, spessall, sc, CONTAA, mem_ultimo, rispo
        Dim tipo_esercizio = sotto_es
        If tipo_esercizio = 1 Then
            ' ReDim sizes the marks to the new exercise's angle count and the loop marks each one
            ' as not yet found, before xall is replaced.
            ReDim ANNULLATO(UBound(centrox))
            For a = 0 To UBound(ANNULLATO)
                ANNULLATO(a) = -1
            Next
            cm = f.p
            xall = centrox
            yall = centroy
            rallb = raggio
            angall = lung_ang
            alfall = iniz
            ampall2 = amp
            collall = color_a
            collall2 = color_b
            spessall = spess
            sc = scroll
            CONTAA = 0
            mem_ultimo = -1
            rispo = mem_ultimo
            f.inizio.Text = ""                                      'cancella la scritta inizio
            f.inizio.Enabled = False
            sotto_es = 2
        ElseIf tipo_esercizio = 2 Then
            ' Declared As Boolean, trovato starts False on every call, so a miss goes to errore.
            Dim trovato As Boolean
            Dim posto(UBound(xall))
            Dim op = memorizza(, , , , , , , , , , , True, , , , , , , )
            Dim evento = memorizza(, , , , , , , , , , , , , True, , , , , )
            Dim XX = memorizza(, , , , , , , , , True, , , , , , , , , )
            Dim YY = memorizza(, , , , , , , , , , True, , , , , , , , )

            If op = "p" Then
                If evento = "mousedown" Then
                    ' posto is filled with -1 and then each entry is replaced by the test result,
                    ' so only entries equal to True count as hits.
                    For a = 0 To UBound(posto)
                        posto(a) = -1
                    Next
                    For a = 0 To UBound(posto)
                        posto(a) = val_p_int_ang2_nuova(xall(a) * rsh, yall(a) * rsh, alfall(a), ampall2(a), XX, YY, angall(a) * rsh)
                    Next
                    For a = 0 To UBound(posto)
                        If posto(a) = True Then
                            trovato = True
                            rispo = a
                        End If
                    Next
                    If trovato <> True Then errore
                    If trovato = True Then
                        esatto
                        p_ang_gr(xall(rispo), yall(rispo), rallb(rispo), angall(rispo), spessall(rispo), collall(rispo), collall2(rispo), alfall(rispo), ampall2(rispo))
                    End If
                    If trovato = True Then
                        If ANNULLATO(rispo) = -1 Then
                            CONTAA = CONTAA + 1
                            ANNULLATO(rispo) = 2
                        End If
                    End If
                    If CONTAA = UBound(xall) + 1 Then p_inizio(3, sc)
                End If
            End If

        ElseIf tipo_esercizio = 3 Then
            Dim ev = memorizza(, , , , , , , , , , , True, , , , , , , )
            If ev = "inizio" Then fine
        End If
    End Sub

    '----------------------------------------------------------------------------------
    Public Sub att_risposte_ang_nuova(centrox, centroy, raggio, lung_ang, iniz, amp, color_a, color_b, spess, scroll)
        ' Handles a single angle: the Static values are scalars and there is no found counter.
        Static cm, xall, yall, rallb, angall, alfall, ampall2, collall, collall2, spessall, sc
        Dim tipo_esercizio = sotto_es
        If tipo_esercizio = 1 Then

            cm = f.p
            xall = centrox
            yall = centroy
            rallb = raggio
            angall = lung_ang
            alfall = iniz
            ampall2 = amp
            collall = color_a
            collall2 = color_b
            spessall = spess
            sc = scroll

            f.inizio.Text = ""                                      'cancella la scritta inizio
            f.inizio.Enabled = False
            sotto_es = 2
        ElseIf tipo_esercizio = 2 Then
            Dim trovato
            Dim op = memorizza(, , , , , , , , , , , True, , , , , , , )
            Dim evento = memorizza(, , , , , , , , , , , , , True, , , , , )
            Dim XX = memorizza(, , , , , , , , , True, , , , , , , , , )
            Dim YY = memorizza(, , , , , , , , , , True, , , , , , , , )


            If op = "p" Then
                If evento = "mousedown" Then
                    ' One hit is enough: esatto, the redraw and p_inizio(3, sc) all follow the
                    ' first correct click.
                    Dim rr = val_p_int_ang2_nuova(xall * rsh, yall * rsh, alfall, ampall2, XX, YY, angall * rsh)
                    If rr = True Then trovato = True

                    If trovato <> True Then errore
                    If trovato = True Then
                        esatto
                        p_ang_gr(xall, yall, rallb, angall, spessall, collall, collall2, alfall, ampall2)
                        p_inizio(3, sc)
                    End If
                End If
            End If
        ElseIf tipo_esercizio = 3 Then
            Dim ev = memorizza(, , , , , , , , , , , True, , , , , , , )
            If ev = "inizio" Then fine
        End If
    End Sub

    '----------------------------------------------------------------------------------
    Public Sub att_risposte_sett_circ(x1, x2, x3, y1, y2, y3, raggio, color_a, color_b, spess, scroll)
        ' ANNULLATO has a fixed 11 entries, 0 to 10, reset only in stage 1; the hit loop indexes
        ' it by sector number.
        Static ANNULLATO(10)
        Static cm, xall, ypall, yxall, yyall, ypall2, yxall2, rall, color_all, CONTAA, spessall, color_all2, mem_ultimo, rispo, sc
        Dim tipo_esercizio = sotto_es
        If tipo_esercizio = 1 Then
            cm = f.p
            ' The six coordinate arrays are kept in the order they were passed (x1, x2, x3, y1,
            ' y2, y3), and that same order is forwarded to val_p_int_ang3 and p_sett_circ2.
            xall = x1
            ypall = x2
            yxall = x3
            yyall = y1
            ypall2 = y2
            yxall2 = y3
            rall = raggio
            color_all = color_a
            color_all2 = color_b
            spessall = spess
            sc = scroll
            CONTAA = 0
            mem_ultimo = -1
            rispo = mem_ultimo
            For a = 0 To UBound(ANNULLATO)
                ANNULLATO(a) = -1
            Next
            f.inizio.Text = ""                                      'cancella la scritta inizio
            f.inizio.Enabled = False
            sotto_es = 2
        ElseIf tipo_esercizio = 2 Then
            Dim trovato
            Dim posto(UBound(xall))
            Dim op = memorizza(, , , , , , , , , , , True, , , , , , , )
            Dim evento = memorizza(, , , , , , , , , , , , , True, , , , , )
            Dim XX = memorizza(, , , , , , , , , True, , , , , , , , , )
            Dim YY = memorizza(, , , , , , , , , , True, , , , , , , , )
            If op = "p" Then
                If evento = "mousedown" Then

                    For a = 0 To UBound(posto)
                        ' Every coordinate and the single radius rall are scaled by rs for the
                        ' test; p_sett_circ2 below gets scaled coordinates but rall as given.
                        posto(a) = val_p_int_ang3(xall(a) * rs, ypall(a) * rs, yxall(a) * rs, yyall(a) * rs, ypall2(a) * rs, yxall2(a) * rs, XX, YY, rall * rs)
                    Next
                    For a = 0 To UBound(posto)
                        If posto(a) = True Then
                            trovato = True
                            rispo = a
                        End If
                    Next
                    If trovato <> True Then errore
                    If trovato = True Then
                        esatto
                        p_sett_circ2(xall(rispo) * rs, ypall(rispo) * rs, yxall(rispo) * rs, yyall(rispo) * rs, ypall2(rispo) * rs, yxall2(rispo) * rs, rall, spessall, color_all, color_all2)
                    End If
                    If trovato = True Then
                        If ANNULLATO(rispo) = -1 Then
                            CONTAA = CONTAA + 1
                            ANNULLATO(rispo) = 2
                        End If
                    End If
                    ' The exercise ends when CONTAA reaches the number of sectors, UBound(xall) +
                    ' 1.
                    If CONTAA = UBound(xall) + 1 Then p_inizio(3, sc)
                End If
            End If
        ElseIf tipo_esercizio = 3 Then
            Dim ev = memorizza(, , , , , , , , , , , True, , , , , , , )
            If ev = "inizio" Then fine
        End If
    End Sub

    '-----------------------------------------------------------------------------------------
End Module

End Namespace
