Namespace mat3_1
''' <summary>
''' The pupil works on the board itself: the abacus of p_abaco, the blocks of p_blocchi_1, the
''' cards of p_carte. Same steps as att_risp: 1 arms, 2 checks, 3 waits for "inizio".
''' </summary>
Module attiva_blocch_abaco_carte
    ''' <summary>
    ''' The abacus of int44: integer rods only, no scroll line.
    ''' </summary>
    Sub att_abaco_mod_ok(num, aste_int)
        att_abaco_mod_ok2(num, aste_int, 0, False)
    End Sub
    ''' <summary>
    ''' A left click on the white label lt(asta) of a rod, or on one of its beads, adds one of that
    ''' rod, a right click takes one away; the change goes through the number, so the exchanges
    ''' happen by themselves (400 less one unit shows 3, 9, 9). ok or Enter checks for num.
    ''' </summary>
    Sub att_abaco_mod_ok2(num, aste_int, aste_d, scroll)
        Static c0, c1, c2, c3
        Select Case sotto_es
            Case 1
                c0 = num : c1 = aste_int : c2 = aste_d : c3 = scroll
                arma()
            Case 2
                Dim sorg = memorizza(l_sorgente:=True), asta = memorizza(l_numero:=True)
                ' Beads pt(1..10) are rod 1, pt(11..20) rod 2, and so on.
                If sorg = "im" Then asta = (asta - 1) \ 10 + 1
                If verso() <> 0 And (sorg = "l" Or sorg = "im") And asta <= c1 + c2 Then
                    Dim n = abaco_calc_num(pt, c1, c2) + verso() * 10 ^ (c1 - asta)
                    If n >= 0 And n < 10 ^ c1 Then abaco_rappr_num(pt, c1, c2, n)
                End If
                If ok_premuto() Then verifica(abaco_calc_num(pt, c1, c2) = c0, c3)
            Case 3
                If memorizza(l_sorgente:=True) = "inizio" Then fine()
        End Select
    End Sub
    ''' <summary>
    ''' Blocks as p_blocchi_1 lays them: units pt(1..9), tens pt(10..18), hundreds pt(19..27) on
    ''' the panels pt(28) hundreds, pt(29) tens, pt(30) units. A left click on a block or a panel
    ''' adds one of its kind, a right click takes one away, ten units make a ten and so on; ok or
    ''' Enter checks for num.
    ''' </summary>
    Sub att_blocc_mod_ok(num, scroll)
        Static c0, c1
        Select Case sotto_es
            Case 1
                c0 = num : c1 = scroll
                ' p_blocchi_1 leaves them disabled, deaf to the mouse.
                For a = 1 To 30 : pt(a).Enabled = True : Next
                arma()
            Case 2
                Dim blocco = memorizza(l_numero:=True)
                If verso() <> 0 And memorizza(l_sorgente:=True) = "im" And blocco <= 30 Then
                    Dim n = blocchi() + verso() * 10 ^ IIf(blocco > 27, 30 - blocco, (blocco - 1) \ 9)
                    If n >= 0 And n < 1000 Then
                        For a = 1 To 27
                            pt(a).Visible = (a - 1) Mod 9 < Int(n / 10 ^ ((a - 1) \ 9)) Mod 10
                        Next
                    End If
                End If
                If ok_premuto() Then verifica(blocchi() = c0, c1)
            Case 3
                If memorizza(l_sorgente:=True) = "inizio" Then fine()
        End Select
    End Sub
    ''' <summary>
    ''' Cards as p_carte lays them: faces pt(carte), backs pt(carte + number of cards). ok or
    ''' Enter shuffles: face carte(i) takes the place of face ordine(i), and the backs cover them.
    ''' </summary>
    Sub att_mesc_carte(carte, ordine, scroll)
        Static c0, c1, c2
        Select Case sotto_es
            Case 1
                c0 = carte : c1 = ordine : c2 = scroll
                arma()
            Case 2
                If ok_premuto() Then
                    Dim posto(UBound(c0))
                    For a = 0 To UBound(c0) : posto(a) = pt(c1(a)).Location : Next
                    For a = 0 To UBound(c0)
                        pt(c0(a)).Location = posto(a)
                        pt(c0(a) + UBound(c0) + 1).BringToFront()
                    Next
                    prep.p_inizio(3, c2)
                End If
            Case 3
                If memorizza(l_sorgente:=True) = "inizio" Then fine()
        End Select
    End Sub
    ''' <summary>
    ''' A click on the back of one of carte turns it (the back goes, the face under it shows);
    ''' the card is done when all are turned.
    ''' </summary>
    Sub att_gira_carte(carte, scroll)
        Static c0, c1, girate
        Select Case sotto_es
            Case 1
                c0 = carte : c1 = scroll : girate = 0
                arma()
            Case 2
                If memorizza(l_sorgente:=True) = "im" And memorizza(l_evento:=True) = "mouseup" Then
                    Dim carta = memorizza(l_numero:=True) - UBound(c0) - 1
                    For Each s In c0
                        If s = carta Then pt(memorizza(l_numero:=True)).Visible = False : girate += 1
                    Next
                    If girate = UBound(c0) + 1 Then prep.p_inizio(3, c1)
                End If
            Case 3
                If memorizza(l_sorgente:=True) = "inizio" Then fine()
        End Select
    End Sub
    Private Sub arma()
        f.inizio.Text = ""
        f.inizio.Enabled = False
        f.ok.Visible = True
        f.AcceptButton = f.ok
        f.ok.Focus()
        sotto_es = 2
    End Sub
    ''' <summary>
    ''' 1 for the release of a left click, -1 of a right click, 0 for any other event.
    ''' </summary>
    Private Function verso()
        If memorizza(l_evento:=True) <> "mouseup" Then Return 0
        Return Choose(memorizza(l_tasto:=True) + 1, 0, 1, -1)
    End Function
    ''' <summary>
    ''' The ok button, clicked or Enter on it; its other keys don't count.
    ''' </summary>
    Private Function ok_premuto()
        Return memorizza(l_sorgente:=True) = "ok" And (memorizza(l_evento:=True) <> "keydown" Or memorizza(l_cod_tasto:=True) = Keys.Enter)
    End Function
    Private Sub verifica(giusto, scroll)
        If giusto Then prep.p_inizio(3, scroll) Else errore()
    End Sub
    ''' <summary>
    ''' The number the visible blocks make.
    ''' </summary>
    Private Function blocchi()
        Dim n = 0
        For a = 1 To 27
            If pt(a).Visible Then n += 10 ^ ((a - 1) \ 9)
        Next
        Return n
    End Function
End Module
End Namespace
