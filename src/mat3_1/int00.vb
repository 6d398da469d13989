Namespace mat3_1
Module int00
    ' The screen between the menu and lesson salva_int: it starts the lesson, opens its
    ' worksheets or goes back to the menu.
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

        ' Only the press counts: the release of the same click reaches the next screen.
        If t1 = "c" And ev = "mousedown" And n >= 1 And n <= 3 Then
            scarica_tutto()
            ' Ritorno is the second button and Schede the third, so the release that follows
            ' matches no button of the menu or of the worksheets.
            n_intervento = Choose(n, salva_int, -1, -7)
            comincia()
        End If
    End Sub

    Private Sub prep_intervento()
        f.Show()
        f.WindowState = FormWindowState.Maximized

        Dim fo = {New Font("arial", 18 * rsh, FontStyle.Bold), New Font("arial", 14 * rsh, FontStyle.Bold)}
        p_l_trasp({40, 90}, {700}, {"Esercitazione " & salva_int, contenuto(salva_int)}, {50, 50}, {60, 120}, fo, {2}, {0}, {Color.Transparent}, {Color.Black})

        Dim c = {New Font("arial", 14 * rsh, FontStyle.Bold)}
        p_c({50}, {300}, {"Inizia l'esercitazione", "Ritorno al menu", "Schede dell'esercitazione"}, {250, 250, 250}, {250, 400, 320}, {Color.Orange, Color.LightGray, Color.LightCyan}, c)
    End Sub
End Module
End Namespace
