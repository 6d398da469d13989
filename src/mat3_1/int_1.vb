' Builds a maximized menu screen with a six-by-ten grid of numbered buttons, four action buttons
' and a set of captions, then handles their events. prep_int must run first: it seeds the exercise
' tables and counters and calls prep_intervento to build the controls. ritorno_int forwards to
' ritorno, which sends control to the handler for the current esercx. esercizio01 reads the
' event's source and kind through memorizza; for a selection it sets salva_int and n_intervento,
' then calls scarica_tutto and comincia. codice_si, set at startup from whether codice.dll exists,
' decides whether selections 11 to 60 start with n_intervento 0 or -5.
Namespace mat3_1
Module int_1
    ''' <summary>
    ''' Seeds the eserc slots and counters. esercx = 1 makes ritorno call esercizio01, and the
    ''' screen must be built before any event reaches it.
    ''' </summary>
    Sub prep_int()
        eserc(1) = 1
        eserc(2) = 1
        eserc(3) = 8
        eserc(4) = 8
        eserc(5) = 8
        eserc(6) = 1
        eserc(7) = 1
        eserc(8) = 0
        eserc(9) = 0
        eserc(10) = 4
        eserc(11) = 0
        eserc(12) = 0
        ult_eserc = 1
        esercx = 1
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1
        numi = 0
        prep_intervento()
    End Sub

    Sub ritorno_int()
        ritorno()
    End Sub

    Private Sub ritorno()
        ' Shows how many exercises remain. With ult_eserc and esercx both 1 it shows 0.
        f.conta_es.text = ult_eserc - esercx

        Select Case esercx
            Case 1
                esercizio01()
            Case 2
                esercizio02()
            Case 3
                esercizio03()
            Case 4
                esercizio04()
            Case 5
                esercizio05()
            Case 6
                esercizio06()
            Case 7
                esercizio07()
            Case 8
                esercizio08()
            Case 9
                esercizio09()
            Case 10
                esercizio10()
            Case 11
                esercizio11()
            Case 12
                esercizio12()
        End Select
    End Sub

    ''' <summary>
    ''' Handles every menu event. lb is the source ("c" or "timer"), i the control group and x the
    ''' mouse action; n is read only when a selection needs it.
    ''' </summary>
    Private Sub esercizio01()
        Dim lb, i, x, n As Object
        lb = memorizza(, , , , , , , , , , , True)
        i = memorizza(, , , , , , , True)
        x = memorizza(, , , , , , , , , , , , , True)

        If lb = "c" And i = 1 And x = "mousedown" Then
            Dim rc As Object
            n = memorizza(, , , , , , , , True)

            rc = n
            ' Selections 1 to 10 always start with n_intervento 0. 11 to 60 depend on the stored
            ' code, and 61 to 64 are menu actions.
            If rc >= 1 AndAlso rc <= 10 Then
                salva_int = n : n_intervento = 0
                scarica_tutto()
                comincia()
            ElseIf rc >= 11 AndAlso rc <= 60 Then
                If codice_si = True Then
                    Dim c As Integer
                    ' Reads one Integer from the start of codice.dll. This is compared with a
                    ' value rebuilt from the system folder's creation time.
                    FileOpen(1, "codice.dll", OpenMode.Binary)
                    FileGet(1, c)
                    FileClose(1)

                    Dim c1x As Integer, anch_c As Object
                    Dim data As System.IO.FileInfo = New System.IO.FileInfo(cartella_sistema())
                    ' The date is turned into a string, and its last two characters, plus 10, seed
                    ' trova_codice. If they are "45", anch_c is 55.
                    anch_c = Right(data.CreationTime, 2) + 10
                    c1x = trova_codice(anch_c)
                    If c1x = c Then
                        salva_int = n : n_intervento = 0
                        scarica_tutto()
                        comincia()
                    End If
                    ' On a mismatch the file is deleted and codice_si is cleared. The check below
                    ' therefore runs in the same call and starts the selection with n_intervento
                    ' -5.
                    If c1x <> c Then
                        My.Computer.FileSystem.DeleteFile("codice.dll")
                        codice_si = False
                    End If
                End If
                If codice_si = False Then
                    salva_int = n : n_intervento = -5
                    scarica_tutto()
                    comincia()
                End If
            ElseIf rc = 61 Then
                ' Toggles the explanation box. When it is shown, the caption starts at -200 and
                ' the timer slides it into place.
                f.rtb.Visible = Not f.rtb.Visible
                If f.rtb.Visible = True Then
                    lt(3).text = "Premere di nuovo il pulsante 'Spiegazioni' per nascondere il testo."
                    lt(3).Left = -200
                    f.timer.Enabled = True
                    f.timer.Interval = 100
                End If
                If f.rtb.Visible = False Then
                    lt(3).text = "Premere il pulsante 'Spiegazioni' per conoscere il funzionamento del programma."
                    lt(3).ForeColor = Color.Black
                End If
            ElseIf rc = 62 Then
                n_intervento = -2
                scarica_tutto()
                comincia()
            ElseIf rc = 63 Then
                n_intervento = -3
                scarica_tutto()
                comincia()
            ElseIf rc = 64 Then
                End
            End If
        End If

        ' In group 2, pressing the mouse shows lt(4) with the text from contenuto(n). Releasing it
        ' hides lt(4) again.
        If lb = "c" And x = "mousedown" Then
            If i = 2 Then
                n = memorizza(, , , , , , , , True)
                lt(4).Visible = True : lt(4).text = contenuto(n)
            End If
        End If
        If lb = "c" And x = "mouseup" Then
            If i = 2 Then
                n = memorizza(, , , , , , , , True)
                lt(4).Visible = False : lt(4).text = contenuto(n)
            End If
        End If

        If lb = "timer" Then
            ' Each tick moves the caption right by a fiftieth of its width. It stops and snaps to
            ' exactly 43 * rs, so overshoot never remains.
            lt(3).Left = lt(3).Left + lt(3).Width / 50
            If lt(3).Left >= 43 * rs Then
                f.timer.Enabled = False
                lt(3).Left = 43 * rs
            End If
        End If
    End Sub

    Private Sub esercizio02()

    End Sub

    Private Sub esercizio03()

    End Sub

    Private Sub esercizio04()

    End Sub

    Private Sub esercizio05()

    End Sub

    Private Sub esercizio06()

    End Sub

    Private Sub esercizio07()

    End Sub

    Private Sub esercizio08()

    End Sub

    Private Sub esercizio09()

    End Sub

    Private Sub esercizio10()

    End Sub

    Private Sub esercizio11()

    End Sub

    Private Sub esercizio12()

    End Sub

    ''' <summary>
    ''' Lays out all controls in a 800-style coordinate grid scaled by rs and rsh. It then loads the
    ''' explanation text and, when codice.dll is absent, computes n_identificativo_vero.
    ''' </summary>
    Private Sub prep_intervento()
        f.Show()
        f.WindowState = FormWindowState.Maximized

        Dim c(), alt(), larg() As Object
        Dim x, c_y As Object
        Dim n(59), lbl(59), cl As Object
        Dim c1, ch, c2, c3 As Object
        c1 = Color.Orange
        ch = Color.Yellow
        c2 = Color.LightCyan
        c3 = Color.GreenYellow
        c = {New Font("courier new", 16 * rsh, FontStyle.Bold)}
        larg = {70}
        alt = {60}
        x = calc_posx(43, 70, 6, 10)
        c_y = calc_posy(179, 60, 6, 10)
        For a = 0 To 5
            For b = 0 To 9
                ' Colours by column: columns 0 to 3 and 7 orange, 4 yellow, 5 and 6 light cyan, 8
                ' and 9 green-yellow. Index b + a * 10 fills the grid row by row, so 1 to 60 run
                ' left to right, top to bottom.
                cl = Choose(b + 1, c1, c1, c1, c1, ch, c2, c2, c1, c3, c3)
                n(b + a * 10) = cl
            Next
        Next
        For a = 0 To 59
            lbl(a) = a + 1
        Next
        p_c(alt, larg, lbl, x, c_y, n, c)

        c = {New Font("arial", 12 * rsh, FontStyle.Bold)}
        larg = {233, 233, 234, 99}
        alt = {50, 50, 50, 28}
        Dim contornoc As Object
        contornoc = New System.Drawing.Color() {Color.LightGray}
        Dim etichetta As Object
        etichetta = New String() {"Spiegazioni", "Obiettivi", "Esiti delle esercitazioni", "Chiudi"}
        Dim posx, posy As Object

        ' The three wide buttons sit side by side from x = 43 (widths 233, 233, 234). Chiudi is
        ' placed apart at 700, 571.
        posx = {43, (43 + 233), (43 + 233 + 233), (700)}
        posy = {85, 85, 85, 571}
        p_c(alt, larg, etichetta, posx, posy, contornoc, c)

        alt = {40, 45, 40, 50}
        larg = {700, 700, 700, 650}
        posx = {43, 43, 43, 43}
        posy = {15, 140, 55, 550}
        etichetta = New String() {"MATEMATICA 3^ ELEMENTARE (parte prima)", "Esercitazioni", "Premere  il pulsante 'Spiegazioni'per conoscere il funzionamento del programma", ""}

        c = {New Font("arial", 20 * rsh, FontStyle.Bold), New Font("arial", 16 * rsh, FontStyle.Bold), New Font("arial", 12 * rsh, FontStyle.Bold), New Font("arial", 10 * rsh, FontStyle.Bold)}
        Dim align As Object = {2, 2, 2, 1}
        Dim bordo As Object = {0, 0, 0, 0}
        Dim back_color As Object
        back_color = New Color() {Color.Transparent}
        Dim fore_c As Object
        fore_c = New Color() {Color.Red, Color.Black, Color.Black, Color.Black}
        p_l_trasp(alt, larg, etichetta, posx, posy, c, align, bordo, back_color, fore_c)
        ' lt(4) is the empty bottom caption. esercizio01 later fills it on mouse down.
        lt(4).Visible = True

        f.rtb.Width = 700 * rs
        f.rtb.Height = 430 * rsh
        f.rtb.Top = 140 * rsh
        f.rtb.Left = 43 * rs
        f.rtb.BackColor = Color.Yellow
        f.rtb.BringToFront()
        f.rtbm.LoadFile("spieg.rtf")
        Dim se, ss, fe, fs As Object
        se = "s_spieg" : fe = "f.i.n.e"
        ' Copies into rtb only the RTF between the markers "s_spieg" and "f.i.n.e" in spieg.rtf,
        ' with the start marker excluded. Both markers must exist in the file, with the start one
        ' first.
        ss = f.rtbm.Find(se) + Len(se)
        fs = f.rtbm.Find(fe)
        f.rtbm.SelectionStart = ss
        f.rtbm.SelectionLength = (fs) - ss
        f.rtb.Rtf = f.rtbm.SelectedRtf
        f.rtb.SelectionLength = 0
        f.rtb.Enabled = True

        Dim c1x As Object = -1
        codice_si = System.IO.File.Exists("codice.dll")
        If codice_si = False Then
            Dim data As System.IO.FileInfo = New System.IO.FileInfo(cartella_sistema())
            Dim anch_c As Integer = Right(data.CreationTime, 2) + 10
            Dim parte1, parte2, parte3 As Integer
            ' Packs anch_c and three offsets of it into one number. For anch_c = 55 this gives 78
            ' * 1000000 + 62 * 10000 + 73 * 100 + 55 = 78627355, which stays within Integer range
            ' even at the maximum of 109.
            parte1 = (anch_c + 23) * 1000000
            parte2 = (anch_c + 7) * 10000
            parte3 = (anch_c + 18) * 100
            n_identificativo_vero = parte1 + parte2 + parte3 + anch_c
        End If
    End Sub

End Module
End Namespace
