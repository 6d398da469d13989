' Shows a sequence of pictures, one at a time, and lets the user step through them, zoom them and
' print. prep_int sets the exercise counters and calls prep_intervento. prep_intervento builds the
' layout, resets Cont1 to 0 and calls pag_succ(True), so the first picture shown is number 1 of
' the current group. After that, ritorno sends events to esercizio01, which calls pag_succ to move
' within the group or zuma to resize. pag_succ reads salva_int to choose the group and keeps the
' position within it in the module-level Cont1.
Namespace mat3_1
Module int_schede
    '----------------------------------------------------------------------------------------------------------------------------------------------------
    'ESERCIZIO 01 Leggere un testo
    Private Sub esercizio01()
        ' Events are handled only while ne is 1, which prep_int sets.
        If ne = 1 Then
            ' Each memorizza call fetches a different value, chosen by which optional positional
            ' argument is passed as True.
            Dim sorgente As Object = memorizza(, , , , , , , , , , , True)
            Dim evento As Object = memorizza(, , , , , , , , , , , , , True)           ' 1 a se clikato pulsante avanti
            Dim numero As Object = memorizza(, , , , , , , , True)                     ' 0 1 2                 se numero=2 esercizio completato
            Dim tasto As Object = memorizza(, , , , , , , True)                        ' 0 1 0
            Select Case sotto_es
                Case 1
                    ' On a mouseup, button 2 ("c") steps forward and button 1 steps back. Any
                    ' other button leaves the page as it is.
                    If sorgente = "c" And evento = "mouseup" And numero = 2 Then pag_succ(True)
                    ' Both conditions use And rather than AndAlso, so every comparison is
                    ' evaluated even when the first one fails.
                    If sorgente = "c" And evento = "mouseup" And numero = 1 Then pag_succ(False)
                    ' A click on the page zooms it in or out.
                    If sorgente = "im" And evento = "mouseup" And numero = 1 Then zuma()
            End Select
        End If
    End Sub
    '****************************************************************************************************************************************************

    Public Sub inizio()
        ' When f.rit is visible, this clears n_intervento and runs scarica_tutto before ritorno;
        ' otherwise only p_schermo runs.
        If f.rit.Visible Then
            n_intervento = 0
            scarica_tutto()
            ritorno()
        Else
            p_schermo()
        End If
    End Sub
    '****************************************************************************************************************************************************
    Private Sub pag_succ(succ)
        Dim cont_succ
        Dim som
        Dim dp
        ' dp holds one picture count per group, and group 0 counts 0.
        dp = New Object() {0, 3, 5, 1, 1, 1, 1, 1, 1, 2, 1, 2, 2, 2, 1, 1, 1, 1, 1, 2, 3, 1, 2, 1, 2, 1, 2, 1, 1, 1, 2, 3, 3, 1, 1, 2, 1, 1, 1, 1, 2, 4, 1, 5, 6, 2, 1, 1, 1, 1, 2, 2, 2, 4, 1, 1, 1, 1, 1, 1, 1}
        Dim intest
        ' som sums the counts of all groups before salva_int, giving the offset of this group's
        ' first picture minus one.
        For a = 0 To salva_int - 1
            som = som + dp(a)
        Next
        ' cont_succ is the end of the current group. For example, with salva_int = 2, som = 0 + 3
        ' = 3 and cont_succ = 3 + 5 = 8, so the group has 5 pictures.
        cont_succ = som + dp(salva_int)
        If succ = True Then
            ' Stepping forward stops at the group size (cont_succ - som), so the index never
            ' passes into the next group.
            If Cont1 < ((cont_succ - som)) Then
                Cont1 = Cont1 + 1
            End If
        End If

        If succ = False Then
            ' Stepping back stops at 1. The only way Cont1 is 0 is the reset in prep_intervento,
            ' and the following forward step lifts it to 1.
            If Cont1 > 1 Then
                Cont1 = Cont1 - 1
            End If
        End If
        ' Indexes up to 70 are used as they are. Higher ones move up by 30, so an index of 72
        ' reads sch_ar_picturebox(102).
        If som + Cont1 <= 70 Then
            intest = sch_ar_picturebox(som + Cont1)
        End If
        If som + Cont1 > 70 Then
            intest = sch_ar_picturebox(som + Cont1 - 70 + 100)
        End If
        ' The group size goes into lt(2).text and the current position into lt(1).Text.
        lt(2).text = cont_succ - som
        lt(1).Text = Cont1
        Dim w = intest.image.Width / 29700          ' ***
        Dim h = intest.image.Height / 29700         ' ***
        ' Width and height keep the ratio 210:297. With rsh = 1, sw ≈ 424.2 and sh = 600.
        Dim sw = 600 * 210 / 297 * rsh              ' mod_c
        Dim sh = 600 * rsh                          ' mod_c
        Dim sx = 0
        Dim sy = 0
        pt(1).Bounds = New Rectangle(sx, sy, sw, sh)
        pt(1).image = intest.image
        pt(1).BringToFront()
    End Sub
    '****************************************************************************************************************************************************
    Public Sub prep_int()
        ' eserc is filled for indices 1 to 12, and indices 11 and 12 get 0.
        eserc(1) = 1
        eserc(2) = 3
        eserc(3) = 8
        eserc(4) = 8
        eserc(5) = 4
        eserc(6) = 4
        eserc(7) = 4
        eserc(8) = 4
        eserc(9) = 4
        eserc(10) = 4
        eserc(11) = 0
        eserc(12) = 0
        ' With ult_eserc = 10 and esercx = 1, ritorno puts 9 in f.conta_es.
        ult_eserc = 10
        esercx = 1
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1
        numi = 0
        prep_intervento()

    End Sub
    '**************************************************************************************************************************************************
    Private Sub prep_intervento()
        f.Show()
        'ritorno
        f.rit.Height = 30 * rsh
        f.rit.Width = 80 * rs
        f.rit.Left = 720 * rs
        f.rit.Top = 570 * rsh
        f.rit.Font = New Font("arial", 12 * rsh, FontStyle.Bold)
        f.rit.Text = "Ritorno"
        f.rit.Visible = True
        f.rit.Enabled = True
        'spiegazioni
        f.spieg.Height = 20 * rsh
        f.spieg.Width = 220 * rs
        f.spieg.Left = 580 * rs
        f.spieg.Top = 0 * rsh
        f.spieg.Font = New Font("arial", 10 * rsh, FontStyle.Bold)
        f.spieg.Text = "Spiegazioni"
        f.spieg.Visible = True
        f.spieg.Enabled = True
        '************************************ testo spiegazioni *******************
        f.t_spieg.Height = 330 * rsh
        f.t_spieg.Width = 220 * rs
        f.t_spieg.Left = 580 * rs
        f.t_spieg.Top = 20 * rsh
        f.t_spieg.Font = New Font("arial", 12 * rsh, FontStyle.Bold)
        f.t_spieg.Text = spieg_stampa
        f.t_spieg.Visible = True
        f.t_spieg.Enabled = True
        '******************* bottone stampa **********************************
        Dim testo_bt
        Dim color_bt
        Dim x_el
        Dim y_el
        ' Single-element arrays such as fc and alt are passed alongside two-element ones for the
        ' two buttons.
        Dim fc = {New Font("arial", 12 * rsh, FontStyle.Bold)}
        Dim alt
        Dim larg = {215, 215}
        alt = {30}
        x_el = {580, 580}
        y_el = {420, 450}
        color_bt = {Color.LightGray}
        testo_bt = {"precedente", "successiva"}
        p_c(alt, larg, testo_bt, x_el, y_el, color_bt, fc)

        f.c.Left = 580 * rs
        f.c.Top = 480 * rsh
        f.c.Width = 215 * rs
        f.c.Height = 30 * rsh
        f.c.Font = New Font("arial", 12 * rsh, FontStyle.Bold)
        f.c.Text = "stampa"
        f.c.Visible = True
        f.c.Enabled = True
        f.c.BringToFront()
        f.anteprima.Bounds = New Rectangle(580 * rs, 515 * rsh, 215 * rs, 30 * rsh)
        f.anteprima.Font = f.c.Font
        f.anteprima.Visible = True
        f.anteprima.BringToFront()
        '*********************** label risultato **************************
        Dim dati_l
        Dim x_l
        Dim y_l
        Dim color_l
        Dim align_l = {2}
        Dim bordo = {1}
        Dim color_t = {Color.Black}
        ' fc, larg, alt and bordo are reassigned here and reused for the next two calls.
        fc = {New Font("arial", 18 * rsh, FontStyle.Bold)}
        larg = {50}
        alt = {30}
        x_l = {620, 700}
        y_l = {390}
        color_l = {Color.GreenYellow, Color.Yellow}
        dati_l = {"2", "4"}
        p_l(alt, larg, dati_l, x_l, y_l, color_l, fc, align_l, bordo, color_t)
        '*********************** *************************

        bordo = {0}
        Dim object_size = {PictureBoxSizeMode.StretchImage}
        larg = {400}
        alt = {600}
        x_el = {0}
        y_el = {0}
        ' The first picture is taken from sch_ar_picturebox(1) before pag_succ replaces it with
        ' the picture for the current group and position.
        Dim src_h = {sch_ar_picturebox(1).image}
        p_im(alt, larg, x_el, y_el, src_h, object_size, bordo)


        pt(1).Enabled = True

        ' Cont1 has to be 0 before pag_succ(True), because that call raises it to 1.
        Cont1 = 0
        pag_succ(True)

    End Sub
    '****************************************************************************************************
    Public Sub ritorno_int()
        ritorno()
    End Sub
    '****************************************************************************************************************************************************
    Private Sub ritorno()
        f.conta_es.Text = ult_eserc - esercx
        ' Only esercx = 1 is dispatched; any other value only updates f.conta_es.
        Select Case esercx
            Case 1
                esercizio01()
        End Select
    End Sub
    '****************************************************************************************************
    Public Sub zuma()
        ' Both pictures are hidden while they are resized and shown again afterwards.
        st(1).Visible = False
        pt(1).Visible = False
        Dim rap_sch As Object
        ' The scale is chosen by comparing the current width with 500·rs. With rs = 1, a width of
        ' 400 grows to 540, which is above 500, so the next call shrinks it back to 400.
        If st(1).Width < 500 * rs Then
            rap_sch = 1.35
        End If
        If st(1).Width > 500 * rs Then
            rap_sch = 1 / 1.35
        End If

        st(1).Height = st(1).Height * rap_sch
        st(1).Width = st(1).Width * rap_sch
        pt(1).Height = pt(1).Height * rap_sch
        pt(1).Width = pt(1).Width * rap_sch
        st(1).Visible = True
        pt(1).Visible = True
    End Sub
End Module
End Namespace
