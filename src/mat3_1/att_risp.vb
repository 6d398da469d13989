Namespace mat3_1
Module att_risp
    Sub att_risposta_c(ok, Optional scroll = False)
        Static c0

        Select Case sotto_es

            Case 1

                'CAMPO LIBERO INIZIO
                c0 = ok
                '--------------------------------

                f.inizio.Text = ""
                f.inizio.Enabled = False


                sotto_es = 2


            Case 2

                'v
                v_mouse_up_c(c0, 3)

            Case 3
                'qui svolge le pre l'istruzione
                prep.p_inizio(4, scroll)


            Case 4

                v_mouse_up_inizio(5)

            Case 5

                fine()
        End Select
    End Sub
    Sub att_risposta_mult_im(g, dove, scroll, av)
        'att_mult_risposta_mult
        Static c0, c1, c2, c3, c4, c5

        Select Case sotto_es

            Case 1

                'CAMPO LIBERO INIZIO
                c0 = g
                c1 = scroll
                c2 = dove
                ' pt and s1_t are taken at step 1, so step 2 works on the arrays held at that
                ' moment.
                c3 = pt
                c4 = s1_t
                c5 = av

                '--------------------------------
                f.inizio.Text = ""
                f.inizio.Enabled = False


                sotto_es = 2


            Case 2


                Dim es As Object = v_mouse_up_mult_im(c0)
                ' Under late binding an es of 0 equals False, so a zero result counts as a wrong
                ' answer. Only an es above 0 names a piece to place.
                If es = False Then

                    errore()

                End If

                If es > 0 Then
                    esatto()
                End If

                If es > 0 Then
                    ' Centres the piece in the slot. A slot with Left 100 and Width 80 and a piece
                    ' with Width 40 give x2 = 100 + (80 - 40) / 2 = 120. y2 works the same way
                    ' with Top and Height.
                    Dim x2 = c4(c2).Left + (c4(c2).Width - c3(es).Width) / 2
                    Dim y2 = c4(c2).Top + (c4(c2).Height - c3(es).Height) / 2

                    c3(es).location = New Point(x2, y2)

                    ' Disabling the placed piece keeps it from being dragged out of its slot
                    ' again.
                    c3(es).Enabled = False

                    If c5 = True Then
                        prep.p_inizio(3, c1)
                    End If


                    If c5 = False Then
                        ne += 1

                        ' Without av the round goes back to step 1, so the next call captures
                        ' fresh arguments for another placement.
                        sotto_es = 1
                    End If

                End If


            Case 3
                'qui inizia il lavoro
                '--------------------------------
                Dim b As Object
                ' Step 3 closes the exercise only once memorizza reports "inizio". Any other value
                ' leaves it waiting for the next call.
                b = memorizza(, , , , , , , , , , , True)
                If b = "inizio" Then
                    fine()
                End If
        End Select
    End Sub
    Sub att_risposte_c(g, scroll)
        'att_risposte
        Static c0, n, c3, presi

        Select Case sotto_es

            Case 1

                'CAMPO LIBERO INIZIO
                c0 = g
                c3 = scroll
                n = 0
                presi = New HashSet(Of Integer)
                '--------------------------------
                f.inizio.Text = ""
                f.inizio.Enabled = False


                sotto_es = 2


            Case 2

                'v
                'qui viene eseguita la verifica.
                '------------------------------
                Dim arr_t, mem_ges
                Dim scelta, che_id
                scelta = memorizza(, , , , , , , , , , , True)
                che_id = memorizza(, , , , , , , , True)
                Dim che_es
                che_es = memorizza(,,,,,,,,,,,,, True,,,,,)
                ' A click counts only when memorizza reports choice "c" together with a "mouseup"
                ' event.
                If scelta = "c" Then
                    If che_es = "mouseup" Then
                        'che_id è un id dell'array dei target, con g ne avevo scelto uno. 
                        'Ora controllo sotto se è quello giusto.


                        For a = 0 To UBound(c0)
                            If c0(a) = che_id Then
                                arr_t = che_id
                                mem_ges = True
                                Exit For
                            End If
                        Next
                        If mem_ges = True Then
                            esatto()
                            ct(arr_t).BackColor = Color.GreenYellow
                            If presi.Add(arr_t) Then n += 1
                        End If
                        If mem_ges <> True Then
                            'qui non può essere errore.
                            errore()
                            ct(che_id).BackColor = Color.Red
                        End If
                        ' n counts the right buttons, each once however often it is clicked. With
                        ' c0 holding three ids (UBound 2), the scroll instruction runs once the
                        ' third of them is clicked.
                        If n = UBound(c0) + 1 Then
                            'qui lancio l'istruzione scroll
                            prep.p_inizio(3, c3)
                        End If
                    End If
                End If


            Case 3
                'qui inizia il lavoro
                '--------------------------------

                Dim b As Object
                b = memorizza(,,,,,,,, , ,, True)
                If b = "inizio" Then

                    fine()
                End If

        End Select

    End Sub
    Sub att_risposte_im(quali, g, scroll, evid)
        'att_risposte
        Static arr0, d1, arr_t, n, arr2, arr3, b, presi

        Select Case sotto_es

            Case 1

                'CAMPO LIBERO INIZIO
                arr0 = g
                d1 = scroll

                arr2 = quali
                arr3 = evid

                '--------------------------------
                arr_t = pt
                n = 0
                presi = New HashSet(Of Integer)
                For a = 0 To UBound(arr2)

                    arr_t(arr2(a)).tag = "int"

                Next
                f.inizio.Text = ""
                f.inizio.Enabled = False
                sotto_es = 2


            Case 2


                'qui viene eseguita la verifica.
                '------------------------------
                Dim che_me, che_id, mem_ges
                b = memorizza(, , , , , , , , , , , True)

                che_id = memorizza(, , , , , , , , True)
                Dim che_es
                che_es = memorizza(,,,,,,,,,,,,, True,,,,,)
                If b = "im" Then
                    If che_es = "mouseup" Then
                        ' Only pieces tagged "int" at step 1 respond here. Clicks on any other
                        ' picture are ignored.
                        If arr_t(che_id).Tag = "int" Then
                            'che_id è un id dell'array dei target, con g ne avevo scelto uno. 
                            'Ora controllo sotto se è quello giusto.

                            For a = 0 To UBound(arr0)
                                If arr0(a) = che_id Then
                                    che_me = che_id
                                    mem_ges = True
                                    Exit For
                                End If
                            Next
                            If mem_ges = True Then
                                esatto()
                                evid_im(che_id, Color.GreenYellow)

                                If presi.Add(che_id) Then n += 1
                            End If
                            If mem_ges <> True Then
                                errore()

                                evid_im(che_id, Color.Red)
                            End If
                            ' As in att_risposte_c, n counts the right pictures, each once however
                            ' often it is clicked, and is compared with the number of ids in arr0.
                            If n = UBound(arr0) + 1 Then
                                'qui lancio l'istruzione scroll
                                prep.p_inizio(3, d1)
                            End If

                        End If
                    End If
                End If

            Case 3
                'qui inizia il lavoro
                '--------------------------------

                b = memorizza(, , , , , , , , , , , True)
                If b = "inizio" Then
                    fine()
                End If

        End Select

    End Sub
    Sub att_risposta_im(g, scroll)
        'att_risposta_c
        'non controlla se ci sono ripetizioni. Quello che gli venga affiancato.
        Static b0

        Select Case sotto_es

            Case 1

                'CAMPO LIBERO INIZIO
                b0 = g
                '--------------------------------

                f.inizio.Text = ""
                f.inizio.Enabled = False
                ' Shows eserc(esercx) less ne before the answer is awaited.
                f.esatto.Text = eserc(esercx) - ne


                sotto_es = 2




            Case 2

                'V
                v_mouse_up_im(b0, 3)
            Case 3
                'qui svolge l 'istruzione scroll
                prep.p_inizio(4, scroll)
            Case 4
                'qui svolge l'istruzione inizio
                v_mouse_up_inizio(5)

            Case 5

                fine()
        End Select
    End Sub
End Module
End Namespace
