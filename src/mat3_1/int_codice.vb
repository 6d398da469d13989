Namespace mat3_1
Module int_codice
    ' Lessons 11 to 60 without a right codice.dll: the machine's identifier, the box for the
    ' code, its check through trova_codice, the instructions and the way back to the menu.
    Public Sub prep_int()
        eserc(1) = 1
        For a = 2 To 12
            eserc(a) = 0
        Next
        ult_eserc = 1
        esercx = 1
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1
        numi = 0
        prep_intervento()
    End Sub

    Public Sub ritorno_int()
        ritorno()
    End Sub

    Private Sub ritorno()
        If esercx = 1 Then esercizio01()
    End Sub

    Private Sub esercizio01()
        Dim t1 = memorizza(, , , , , , , , , , , True)
        Dim n = memorizza(, , , , , , , , True)
        Dim ev = memorizza(, , , , , , , , , , , , , True)

        ' Digits go into the box; Backspace takes one off.
        If t1 = "t" And ev = "keypress" Then
            Dim k = memorizza(, , , , , , , , , , , , , , , , , True)
            If k >= 48 And k <= 57 And Len(tt(1).Text) < 9 Then tt(1).Text = tt(1).Text & ChrW(k)
            If k = 8 And Len(tt(1).Text) > 0 Then tt(1).Text = Left(tt(1).Text, Len(tt(1).Text) - 1)
        End If

        If t1 = "c" And ev = "mousedown" Then
            If n = 1 Then conferma()
            ' Ritorno is the second button and Istruzioni the third, so the release that follows
            ' reaches no button of the menu or of the instructions.
            If n = 2 Or n = 3 Then
                scarica_tutto()
                n_intervento = Choose(n - 1, -1, -6)
                comincia()
            End If
        End If
    End Sub

    Private Sub conferma()
        Dim data As System.IO.FileInfo = New System.IO.FileInfo(cartella_sistema())
        Dim anch_c As Integer = Right(data.CreationTime, 2) + 10
        If tt(1).Text <> "" AndAlso Val(tt(1).Text) = trova_codice(anch_c) Then
            Dim c As Integer = trova_codice(anch_c)
            FileOpen(1, "codice.dll", OpenMode.Binary)
            FilePut(1, c)
            FileClose(1)
            codice_si = True
            scarica_tutto()
            n_intervento = 0
            comincia()
            Exit Sub
        End If
        Beep()
        lt(3).Text = "Il codice non è esatto."
        lt(3).BackColor = Color.Red
        tt(1).Text = ""
    End Sub

    Private Sub prep_intervento()
        f.Show()
        f.WindowState = FormWindowState.Maximized

        Dim fo = {New Font("arial", 16 * rsh, FontStyle.Bold)}
        p_l_trasp({60, 40, 40}, {700}, {"L'esercitazione " & salva_int & " richiede il codice di attivazione.", "Numero di identificazione: " & n_identificativo_vero, ""}, {50, 50, 50}, {60, 150, 330}, fo, {2}, {0}, {Color.Transparent}, {Color.Black})

        p_t({40}, {200}, {""}, {300}, {250}, {Color.White}, {Color.Black}, fo)
        tt(1).Focus()

        Dim c = {New Font("arial", 14 * rsh, FontStyle.Bold)}
        p_c({40}, {200}, {"Conferma", "Ritorno al menu", "Istruzioni"}, {520, 520, 520}, {250, 500, 400}, {Color.Orange, Color.LightGray, Color.LightCyan}, c)
    End Sub
End Module
End Namespace
