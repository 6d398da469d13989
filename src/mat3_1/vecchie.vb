' Three exercise handlers share one step machine driven by the shared sotto_es counter. Step 1
' stores the call's arguments in Static locals and prepares the form f. Step 2 reacts to the event
' that memorizza has recorded. Later steps hand over through p_inizio or v_mouse_up_inizio until
' fine ends the exercise. Because all state lives in Static locals, each handler must first run
' with sotto_es = 1, and a new step 1 replaces the previous exercise's data.
Namespace mat3_1
Module vecchie
    ''' <summary>
    ''' Judges clicks on circular sectors: index a of the coordinate arrays describes one sector by
    ''' its centre (x1,y1) and two edge points (x2,y2) and (x3,y3), scaled by rs whenever they are
    ''' tested or drawn.
    ''' </summary>
    Public Sub att_risposte_settori_circ(x1, x2, x3, y1, y2, y3, raggio, color_a, color_b, spess, scroll)


        ' x,y 
        '1 centro
        '2 punto 1
        '3 punto 2

        'solo un settore circolare alla volta
        Static memPoint(UBound(x1)) As Object

        Static pannello As Object
        Static mem_x1 As Object
        Static mem_x2 As Object
        Static mem_x3 As Object
        Static mem_y1 As Object
        Static mem_y2 As Object
        Static mem_y3 As Object
        Static mem_raggio As Object
        Static mem_color_a As Object
        Static n_giusti As Object
        Static mem_spess As Object
        Static mem_color_b As Object
        Static ultimo As Object
        Static indice As Object
        Static mem_scroll As Object

        If sotto_es = 1 Then
            pannello = f.p
            mem_x1 = x1
            mem_x2 = x2
            mem_x3 = x3
            mem_y1 = y1
            mem_y2 = y2
            mem_y3 = y3
            mem_raggio = raggio
            mem_color_a = color_a
            mem_color_b = color_b
            mem_spess = spess
            mem_scroll = scroll
            n_giusti = 0
            ultimo = -1
            indice = -1
            ' memPoint holds -1 for each sector not yet answered and 2 once it has been counted,
            ' so repeated clicks on the same sector add to n_giusti only once.
            ReDim memPoint(UBound(x1))

            For a = 0 To UBound(memPoint) Step 1
                memPoint(a) = -1
            Next a

            ' inizio stays disabled during step 2; only in step 3 is a click on it acted upon.
            f.inizio.Text = ""
            f.inizio.Enabled = False
            sotto_es = 2
        ElseIf sotto_es = 2 Then

            Dim punto(UBound(memPoint)) As Object
            Dim flag As Object
            Dim sorgente As Object

            ' Each memorizza call with a different flag position is used here to fetch the event's
            ' source name, its kind and the click coordinates.
            sorgente = memorizza(, , , , , , , , , , , True)

            Dim evento As Object

            Dim y As Object

            Dim x As Object

            evento = memorizza(, , , , , , , , , , , , , True)

            x = memorizza(, , , , , , , , , True)

            y = memorizza(, , , , , , , , , , True)

            'nel punto in cui clicco devo leggere le coordinate e salvare il primo che trovo vero e poi disegnare fino a quel punto che considero il punto di esattezza e fermo le risposte se sono maggiore del numero del punto
            If sorgente = pannello.Name Then
                If evento = "mousedown" Then

                    For a = 0 To UBound(punto)
                        punto(a) = memPoint(a)
                    Next a

                    For a = 0 To UBound(punto)
                        ' val_p_int_ang3 tests the click point against sector a and the stored
                        ' radius; its result is compared to True below.
                        punto(a) = val_p_int_ang3(mem_x1(a) * rs, mem_x2(a) * rs, mem_x3(a) * rs, mem_y1(a) * rs, mem_y2(a) * rs, mem_y3(a) * rs, x, y, mem_raggio * rs)
                    Next a

                    ' If the click falls inside several sectors, the highest matching index wins,
                    ' because indice is overwritten on each hit.
                    For a = 0 To UBound(punto)
                        If punto(a) = True Then
                            flag = True
                            indice = a
                        End If
                    Next a

                    If flag <> True Then
                        errore()
                    End If

                    'a questo punto sono in grado di dare l'esattezza fino al punto a
                    If flag = True Then
                        esatto()
                        ' The hit sector is drawn; its points are scaled by rs here, while radius
                        ' and thickness are passed as stored.
                        p_sett_circ2(mem_x1(indice) * rs, mem_x2(indice) * rs, mem_x3(indice) * rs, mem_y1(indice) * rs, mem_y2(indice) * rs, mem_y3(indice) * rs, mem_raggio, mem_spess, mem_color_a, mem_color_b)
                    End If

                    If flag = True Then
                        If memPoint(indice) = -1 Then
                            'memorizzo solo il primo settore giusto disegnato
                            n_giusti = n_giusti + 1

                            memPoint(indice) = 2
                        End If
                    End If

                    'memorizzo tanti punti quanti sono i numeri totali
                    If n_giusti = UBound(mem_x1) - 2 + 1 Then
                        ' Completion needs UBound(mem_x1) - 1 distinct sectors. With arrays
                        ' indexed 0 to 4 (five sectors), the third newly found sector brings
                        ' n_giusti to 3, and p_inizio moves on to step 3.
                        p_inizio(3, mem_scroll)
                    End If


                End If

            End If

        ElseIf sotto_es = 3 Then
            Dim sorgente As Object

            sorgente = memorizza( , , , , , , , , , , , True)

            ' In step 3 only a click on inizio ends the exercise; any other event is ignored.
            If sorgente = "inizio" Then
                fine()

            End If


        End If

    End Sub


    ''' <summary>
    ''' Typing exercise whose key handling is delegated to v_key_up_t, which is given 3 as the step
    ''' to continue with.
    ''' </summary>
    Public Sub att_scrivi_etich_t_3(dato, scroll, Contr)
        Static mem_dato As Object
        Static mem_contr As Object

        If sotto_es = 1 Then
            mem_dato = dato
            mem_contr = Contr
            mem_contr.Enabled = True
            mem_contr.Focus()
            f.inizio.Text = ""
            ' Making ok the AcceptButton lets Enter trigger it; its top is placed at 700 scaled by
            ' rsh.
            f.AcceptButton = f.ok
            f.ok.Top = 700 * rsh
            f.ok.Visible = True

            sotto_es = 2

        ElseIf sotto_es = 2 Then

            ' The control is taken again from each call's argument before every key event.
            mem_contr = Contr

            v_key_up_t(mem_dato, mem_contr, 3)

        ElseIf sotto_es = 3 Then
            ' Steps 3 to 5 chain p_inizio, v_mouse_up_inizio and fine, each receiving the number
            ' of the step that follows.
            p_inizio(4, scroll)
        ElseIf sotto_es = 4 Then
            v_mouse_up_inizio(5)
        ElseIf sotto_es = 5 Then
            fine()
        End If




    End Sub






    ''' <summary>
    ''' Has the user type dato one character at a time into a placeholder of n_punt characters that
    ''' sits just before the trailing text dato_succ in Contr.
    ''' </summary>
    Public Sub att_scrivi_etich_mezzo_t(dato, Contr, dato_succ, ByVal n_punt, scroll)
        'passo dall'ultima parola della stringa, una alla volta lettere

        Static mem_dato As Object
        Static mem_contr As Object
        Static mem_scroll As Object
        Static completato As Object
        Static inizio_sel As Object
        Static len_succ As Object
        Static n_sel As Object

        If sotto_es = 1 Then

            mem_dato = dato
            mem_contr = Contr

            mem_scroll = scroll
            completato = False

            n_sel = n_punt

            len_succ = Len(dato_succ)
            ' Example: a text of length 12 that ends with a 4-character dato_succ, with n_punt =
            ' 3, gives inizio_sel = 12 - 4 - 3 = 5, the start of the placeholder.
            inizio_sel = Len(mem_contr.Text) - len_succ - n_sel

            mem_contr.Enabled = True
            mem_contr.SelectionStart = inizio_sel
            mem_contr.SelectionLength = n_sel
            ' The placeholder is first selected, then the caret is collapsed to its start.
            mem_contr.select(inizio_sel, 0)

            mem_contr.Focus()

            f.inizio.Text = ""
            f.AcceptButton = f.ok
            f.ok.Visible = True
            sotto_es = 2

        ElseIf sotto_es = 2 Then

            Dim sorgente As Object
            Dim evento As Object
            Dim numero As Object
            Dim car As Object


            sorgente = memorizza(, , , , , , , , , , , True)

            car = memorizza(, , , , , , , , , , , , , , , , , True)
            evento = memorizza(, , , , , , , , , , , , , True)
            numero = memorizza(, , , , , , , , True)

            If sorgente = "t" Then
                If evento = "keypress" Then
                    Dim primo As Object
                    Dim secondo As Object


                    ' primo is where the next character goes, and secondo counts the characters
                    ' already accepted. Lengths are read from mem_contr, stored at step 1, while
                    ' edits go through this call's Contr.
                    primo = Len(mem_contr.Text) - len_succ - n_sel
                    secondo = primo - inizio_sel

                    Dim dato_pass As Object
                    dato_pass = Mid$(mem_dato, secondo + 1, 1)


                    If dato_pass = ChrW(car) Then


                        'prima volta che lo trovo
                        If secondo = 0 Then

                            Contr.SelectionStart = primo
                            Contr.SelectionLength = n_sel
                            Contr.SelectedText = ""

                            n_sel = 0

                        End If

                        Contr.Select(primo, 0) ' Mono keeps the deleted length on SelectionStart
                        Contr.SelectedText = Contr.SelectedText + dato_pass

                    End If

                    ' A wrong key calls errore and inserts nothing, so the position and the
                    ' expected character stay the same.
                    If dato_pass <> ChrW(car) Then
                        errore()
                    End If

                    ' completato is set only when the last character of mem_dato has been typed
                    ' correctly.
                    If secondo + 1 = Len(mem_dato) Then

                        If dato_pass = ChrW(car) Then

                            completato = True

                        End If

                    End If

                End If


            End If

            ' Pressing ok before completion calls errore; after completion the control turns green
            ' and p_inizio moves on to step 3.
            If sorgente = "ok" Then
                If completato = False Then

                    errore()

                End If

                If completato = True Then


                    Contr.BackColor = Color.GreenYellow
                    p_inizio(3, mem_scroll)



                End If


            End If


        ElseIf sotto_es = 3 Then

            ' v_mouse_up_inizio is told to continue at step 4, where fine closes the exercise.
            v_mouse_up_inizio(4)


        ElseIf sotto_es = 4 Then
            fine()

        End If

    End Sub

End Module
End Namespace
