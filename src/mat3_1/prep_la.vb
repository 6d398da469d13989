' Lays out runs of controls held in indexed control arrays (lt, l2_t, l1_t and op_t), placing each
' new run straight after the controls already showing. Each layout sub counts the visible controls
' in its array and fills the next slots. It then sets size, position, font, text, colours,
' alignment and border from parallel arrays that share the index of x. Any property array whose
' upper bound differs from that of x is broadcast: its first element goes to every control in the
' run. Heights and tops are scaled by rsh and widths and lefts by rs. The run ends visible, so the
' next call starts after it.
Namespace mat3_1
Module prep_la
    ''' <summary>
    ''' Places a run of lt controls, one per element of x, taking each property either per element
    ''' or from element 0 of its array. Its parameter order puts back_color before font, unlike the
    ''' other layout subs, so calls cannot be swapped between them without reordering arguments.
    ''' </summary>
    Sub p_l(ByVal alt, ByVal larg, ByVal dati, ByVal x, ByVal y, ByVal back_color, ByVal font, ByVal align, ByVal bordo, ByVal fore_c)
        Dim inizio_a, fine_a, conto
        ' The number of visible lt controls, checked over slots 1 to 70, decides where the new run
        ' begins. This works as an append only if the visible controls fill slots 1 to conto with
        ' no hidden gap among them.
        conto = 0
        a = 1
        Do
            If lt(a).visible = True Then
                conto = conto + 1
            End If
            a = a + 1
        Loop While a <= 70
        ' The run starts after the counted controls and spans UBound(x)+1 slots. For example, with
        ' 3 visible controls and x indexed 0 to 2, inizio_a = 0+1+3 = 4 and fine_a = 4+2 = 6, so
        ' lt(4), lt(5) and lt(6) are filled, and x(0) goes to lt(4).
        inizio_a = LBound(x) + 1 + conto
        fine_a = inizio_a + UBound(x)
        ' Broadcast rule, used for every property below: a matching upper bound means one value
        ' per control, read at offset a - inizio_a. Any other upper bound, shorter or longer,
        ' means alt(0) goes to all controls. With x indexed 0 to 2 and alt = {20}, all three
        ' controls get height 20 * rsh. The two Ifs are exclusive, so exactly one branch runs per
        ' property.
        If UBound(alt) = UBound(x) Then
            For a = inizio_a To fine_a
                lt(a).Height = alt(a - inizio_a) * rsh
            Next
        End If
        If UBound(alt) <> UBound(x) Then
            For a = inizio_a To fine_a
                lt(a).Height = alt(0) * rsh
            Next
        End If
        ' Widths scale by rs, the horizontal factor, while heights above scale by rsh, the
        ' vertical factor.
        If UBound(larg) = UBound(x) Then
            For a = inizio_a To fine_a
                lt(a).Width = larg(a - inizio_a) * rs
            Next
        End If
        If UBound(larg) <> UBound(x) Then
            For a = inizio_a To fine_a
                lt(a).Width = larg(0) * rs
            Next
        End If
        ' x has no broadcast case, because it defines the run itself: each control needs its own
        ' left edge.
        For a = inizio_a To fine_a
            lt(a).Left = x(a - inizio_a) * rs
        Next
        ' Top uses the vertical factor rsh, so a single y value lines the whole run up on one row.
        If UBound(y) = UBound(x) Then
            For a = inizio_a To fine_a
                lt(a).Top = y(a - inizio_a) * rsh
            Next
        End If
        If UBound(y) <> UBound(x) Then
            For a = inizio_a To fine_a
                lt(a).Top = y(0) * rsh
            Next
        End If
        ' Fonts are passed through unscaled, so any screen scaling of text size must already be
        ' built into the Font objects.
        If UBound(font) = UBound(x) Then
            For a = inizio_a To fine_a
                lt(a).font = font(a - inizio_a)
            Next
        End If
        If UBound(font) <> UBound(x) Then
            For a = inizio_a To fine_a
                lt(a).font = font(0)
            Next
        End If
        ' Here text follows the same broadcast rule as the other properties, so one string can
        ' label every control in the run. The other layout subs instead copy dati element by
        ' element.
        If UBound(dati) = UBound(x) Then
            For a = inizio_a To fine_a
                lt(a).text = dati(a - inizio_a)
            Next
        End If
        If UBound(dati) <> UBound(x) Then
            For a = inizio_a To fine_a
                lt(a).text = dati(0)
            Next
        End If
        If UBound(fore_c) = UBound(x) Then
            For a = inizio_a To fine_a
                lt(a).ForeColor = fore_c(a - inizio_a)
            Next
        End If
        If UBound(fore_c) <> UBound(x) Then
            For a = inizio_a To fine_a
                lt(a).ForeColor = fore_c(0)
            Next
        End If
        If UBound(align) = UBound(x) Then
            For a = inizio_a To fine_a
                lt(a).TextAlign = align(a - inizio_a)
            Next
        End If
        If UBound(align) <> UBound(x) Then
            For a = inizio_a To fine_a
                lt(a).TextAlign = align(0)
            Next
        End If
        If UBound(bordo) = UBound(x) Then
            For a = inizio_a To fine_a
                lt(a).BorderStyle = bordo(a - inizio_a)
            Next
        End If
        If UBound(bordo) <> UBound(x) Then
            For a = inizio_a To fine_a
                lt(a).BorderStyle = bordo(0)
            Next
        End If
        If UBound(back_color) = UBound(x) Then
            For a = inizio_a To fine_a
                lt(a).BackColor = back_color(a - inizio_a)
            Next
        End If
        If UBound(back_color) <> UBound(x) Then
            For a = inizio_a To fine_a
                lt(a).BackColor = back_color(0)
            Next
        End If
        ' Visibility is set last. The controls made visible here are what the counting loop of the
        ' next call on lt counts, so the next run lands after this one.
        For a = inizio_a To fine_a
            lt(a).Visible = True
        Next
    End Sub
    ''' <summary>
    ''' Same layout as p_l, applied to the l2_t array, which is counted over slots 1 to 30. Its
    ''' parameters run font, align, bordo, back_color, fore_c. Text is copied only for as many
    ''' elements as dati holds, not broadcast.
    ''' </summary>
    Sub p_l2(ByVal alt, ByVal larg, ByVal dati, ByVal x, ByVal y, ByVal font, ByVal align, ByVal bordo, ByVal back_color, ByVal fore_c)
        Dim inizio_a, fine_a, conto
        conto = 0
        ' Counts visible l2_t controls to find the first free slot. It relies on the same packed
        ' layout as in p_l.
        a = 1
        Do
            If l2_t(a).visible = True Then
                conto = conto + 1
            End If
            a = a + 1
        Loop While a <= 30
        inizio_a = LBound(x) + 1 + conto
        fine_a = inizio_a + UBound(x)
        If UBound(alt) = UBound(x) Then
            For a = inizio_a To fine_a
                l2_t(a).Height = alt(a - inizio_a) * rsh
            Next
        End If
        If UBound(alt) <> UBound(x) Then
            For a = inizio_a To fine_a
                l2_t(a).Height = alt(0) * rsh
            Next
        End If
        If UBound(larg) = UBound(x) Then
            For a = inizio_a To fine_a
                l2_t(a).Width = larg(a - inizio_a) * rs
            Next
        End If
        If UBound(larg) <> UBound(x) Then
            For a = inizio_a To fine_a
                l2_t(a).Width = larg(0) * rs
            Next
        End If
        For a = inizio_a To fine_a
            l2_t(a).Left = x(a - inizio_a) * rs
        Next
        If UBound(y) = UBound(x) Then
            For a = inizio_a To fine_a
                l2_t(a).Top = y(a - inizio_a) * rsh
            Next
        End If
        If UBound(y) <> UBound(x) Then
            For a = inizio_a To fine_a
                l2_t(a).Top = y(0) * rsh
            Next
        End If
        If UBound(font) = UBound(x) Then
            For a = inizio_a To fine_a
                l2_t(a).font = font(a - inizio_a)
            Next
        End If
        If UBound(font) <> UBound(x) Then
            For a = inizio_a To fine_a
                l2_t(a).font = font(0)
            Next
        End If
        ' Text goes to l2_t(inizio_a + a) for each index of dati, so a zero-based dati lines up
        ' with x. If dati is shorter than x, the remaining controls keep their previous text. With
        ' inizio_a = 4 and dati indexed 0 to 1, only l2_t(4) and l2_t(5) get new text.
        For a = LBound(dati) To UBound(dati)
            l2_t(inizio_a + a).text = dati(a)
        Next
        ' The run is made visible before its colours, alignment and border are set. Those steps
        ' still change the controls in place, and the new visible count takes effect for the next
        ' call.
        For a = inizio_a To fine_a
            l2_t(a).Visible = True
        Next
        ' Colours, alignment and border follow the broadcast rule: a per-element value when the
        ' upper bound matches x, otherwise element 0 for the whole run.
        If UBound(fore_c) = UBound(x) Then
            For a = inizio_a To fine_a
                l2_t(a).ForeColor = fore_c(a - inizio_a)
            Next
        End If
        If UBound(fore_c) <> UBound(x) Then
            For a = inizio_a To fine_a
                l2_t(a).ForeColor = fore_c(0)
            Next
        End If
        If UBound(back_color) = UBound(x) Then
            For a = inizio_a To fine_a
                l2_t(a).BackColor = back_color(a - inizio_a)
            Next
        End If
        If UBound(back_color) <> UBound(x) Then
            For a = inizio_a To fine_a
                l2_t(a).BackColor = back_color(0)
            Next
        End If
        If UBound(align) = UBound(x) Then
            For a = inizio_a To fine_a
                l2_t(a).TextAlign = align(a - inizio_a)
            Next
        End If
        If UBound(align) <> UBound(x) Then
            For a = inizio_a To fine_a
                l2_t(a).TextAlign = align(0)
            Next
        End If
        If UBound(bordo) = UBound(x) Then
            For a = inizio_a To fine_a
                l2_t(a).BorderStyle = bordo(a - inizio_a)
            Next
        End If
        If UBound(bordo) <> UBound(x) Then
            For a = inizio_a To fine_a
                l2_t(a).BorderStyle = bordo(0)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Same steps as p_l2, but on the lt array counted over slots 1 to 70, so its runs share slots
    ''' with p_l. Calls to the two subs append after each other. Its parameter order matches p_l2,
    ''' not p_l.
    ''' </summary>
    Sub p_l_trasp(ByVal alt, ByVal larg, ByVal dati, ByVal x, ByVal y, ByVal font, ByVal align, ByVal bordo, ByVal back_color, ByVal fore_c)
        Dim inizio_a, fine_a, conto
        conto = 0
        ' Visible lt controls, whether shown by p_l or by this sub, move the start of the run.
        a = 1
        Do
            If lt(a).visible = True Then
                conto = conto + 1
            End If
            a = a + 1
        Loop While a <= 70
        ' The run's start and end are derived exactly as in p_l, so the same worked example
        ' applies.
        inizio_a = LBound(x) + 1 + conto
        fine_a = inizio_a + UBound(x)
        If UBound(alt) = UBound(x) Then
            For a = inizio_a To fine_a
                lt(a).Height = alt(a - inizio_a) * rsh
            Next
        End If
        If UBound(alt) <> UBound(x) Then
            For a = inizio_a To fine_a
                lt(a).Height = alt(0) * rsh
            Next
        End If
        If UBound(larg) = UBound(x) Then
            For a = inizio_a To fine_a
                lt(a).Width = larg(a - inizio_a) * rs
            Next
        End If
        If UBound(larg) <> UBound(x) Then
            For a = inizio_a To fine_a
                lt(a).Width = larg(0) * rs
            Next
        End If
        For a = inizio_a To fine_a
            lt(a).Left = x(a - inizio_a) * rs
        Next
        If UBound(y) = UBound(x) Then
            For a = inizio_a To fine_a
                lt(a).Top = y(a - inizio_a) * rsh
            Next
        End If
        If UBound(y) <> UBound(x) Then
            For a = inizio_a To fine_a
                lt(a).Top = y(0) * rsh
            Next
        End If
        If UBound(font) = UBound(x) Then
            For a = inizio_a To fine_a
                lt(a).font = font(a - inizio_a)
            Next
        End If
        If UBound(font) <> UBound(x) Then
            For a = inizio_a To fine_a
                lt(a).font = font(0)
            Next
        End If
        ' Only elements present in dati get text, so a short dati leaves later controls in the run
        ' with their earlier text.
        For a = LBound(dati) To UBound(dati)
            lt(inizio_a + a).text = dati(a)
        Next
        For a = inizio_a To fine_a
            lt(a).Visible = True
        Next
        ' Styling is applied after the controls become visible, in the same order as p_l2.
        If UBound(fore_c) = UBound(x) Then
            For a = inizio_a To fine_a
                lt(a).ForeColor = fore_c(a - inizio_a)
            Next
        End If
        If UBound(fore_c) <> UBound(x) Then
            For a = inizio_a To fine_a
                lt(a).ForeColor = fore_c(0)
            Next
        End If
        If UBound(back_color) = UBound(x) Then
            For a = inizio_a To fine_a
                lt(a).BackColor = back_color(a - inizio_a)
            Next
        End If
        If UBound(back_color) <> UBound(x) Then
            For a = inizio_a To fine_a
                lt(a).BackColor = back_color(0)
            Next
        End If
        If UBound(align) = UBound(x) Then
            For a = inizio_a To fine_a
                lt(a).TextAlign = align(a - inizio_a)
            Next
        End If
        If UBound(align) <> UBound(x) Then
            For a = inizio_a To fine_a
                lt(a).TextAlign = align(0)
            Next
        End If
        If UBound(bordo) = UBound(x) Then
            For a = inizio_a To fine_a
                lt(a).BorderStyle = bordo(a - inizio_a)
            Next
        End If
        If UBound(bordo) <> UBound(x) Then
            For a = inizio_a To fine_a
                lt(a).BorderStyle = bordo(0)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Same steps as p_l_trasp, applied to the l1_t array, which is counted over slots 1 to 10.
    ''' With, for example, 8 visible and x indexed 0 to 2, the run covers l1_t(9) to l1_t(11). So it
    ''' fits only if the array reaches that index.
    ''' </summary>
    Sub p_l_traspbis(ByVal alt, ByVal larg, ByVal dati, ByVal x, ByVal y, ByVal font, ByVal align, ByVal bordo, ByVal back_color, ByVal fore_c)
        Dim inizio_a, fine_a, conto
        conto = 0
        a = 1
        Do
            If l1_t(a).visible = True Then
                conto = conto + 1
            End If
            a = a + 1
        Loop While a <= 10
        ' The start slot depends on how many l1_t controls are visible. This count includes
        ' controls placed by p_l1_11, which uses the same array.
        inizio_a = LBound(x) + 1 + conto
        fine_a = inizio_a + UBound(x)
        If UBound(alt) = UBound(x) Then
            For a = inizio_a To fine_a
                l1_t(a).Height = alt(a - inizio_a) * rsh
            Next
        End If
        If UBound(alt) <> UBound(x) Then
            For a = inizio_a To fine_a
                l1_t(a).Height = alt(0) * rsh
            Next
        End If
        If UBound(larg) = UBound(x) Then
            For a = inizio_a To fine_a
                l1_t(a).Width = larg(a - inizio_a) * rs
            Next
        End If
        If UBound(larg) <> UBound(x) Then
            For a = inizio_a To fine_a
                l1_t(a).Width = larg(0) * rs
            Next
        End If
        For a = inizio_a To fine_a
            l1_t(a).Left = x(a - inizio_a) * rs
        Next
        If UBound(y) = UBound(x) Then
            For a = inizio_a To fine_a
                l1_t(a).Top = y(a - inizio_a) * rsh
            Next
        End If
        If UBound(y) <> UBound(x) Then
            For a = inizio_a To fine_a
                l1_t(a).Top = y(0) * rsh
            Next
        End If
        If UBound(font) = UBound(x) Then
            For a = inizio_a To fine_a
                l1_t(a).font = font(a - inizio_a)
            Next
        End If
        If UBound(font) <> UBound(x) Then
            For a = inizio_a To fine_a
                l1_t(a).font = font(0)
            Next
        End If
        ' Text comes from dati's own index range rather than from the broadcast rule.
        For a = LBound(dati) To UBound(dati)
            l1_t(inizio_a + a).text = dati(a)
        Next
        For a = inizio_a To fine_a
            l1_t(a).Visible = True
        Next
        If UBound(fore_c) = UBound(x) Then
            For a = inizio_a To fine_a
                l1_t(a).ForeColor = fore_c(a - inizio_a)
            Next
        End If
        If UBound(fore_c) <> UBound(x) Then
            For a = inizio_a To fine_a
                l1_t(a).ForeColor = fore_c(0)
            Next
        End If
        If UBound(back_color) = UBound(x) Then
            For a = inizio_a To fine_a
                l1_t(a).BackColor = back_color(a - inizio_a)
            Next
        End If
        If UBound(back_color) <> UBound(x) Then
            For a = inizio_a To fine_a
                l1_t(a).BackColor = back_color(0)
            Next
        End If
        If UBound(align) = UBound(x) Then
            For a = inizio_a To fine_a
                l1_t(a).TextAlign = align(a - inizio_a)
            Next
        End If
        If UBound(align) <> UBound(x) Then
            For a = inizio_a To fine_a
                l1_t(a).TextAlign = align(0)
            Next
        End If
        If UBound(bordo) = UBound(x) Then
            For a = inizio_a To fine_a
                l1_t(a).BorderStyle = bordo(a - inizio_a)
            Next
        End If
        If UBound(bordo) <> UBound(x) Then
            For a = inizio_a To fine_a
                l1_t(a).BorderStyle = bordo(0)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Identical in effect to p_l_traspbis on the same l1_t array, except that fore_c comes before
    ''' back_color in the parameter list. Callers must pass the colours in that order, or the
    ''' foreground and background are exchanged.
    ''' </summary>
    Sub p_l1_11(ByVal alt, ByVal larg, ByVal dati, ByVal x, ByVal y, ByVal font, ByVal align, ByVal bordo, ByVal fore_c, ByVal back_color)
        Dim inizio_a, fine_a, conto
        conto = 0
        a = 1
        Do
            If l1_t(a).visible = True Then
                conto = conto + 1
            End If
            a = a + 1
        Loop While a <= 10
        ' The start and end slots are derived from the l1_t visible count, so runs from this sub
        ' and from p_l_traspbis stack one after another.
        inizio_a = LBound(x) + 1 + conto
        fine_a = inizio_a + UBound(x)
        If UBound(alt) = UBound(x) Then
            For a = inizio_a To fine_a
                l1_t(a).Height = alt(a - inizio_a) * rsh
            Next
        End If
        If UBound(alt) <> UBound(x) Then
            For a = inizio_a To fine_a
                l1_t(a).Height = alt(0) * rsh
            Next
        End If
        If UBound(larg) = UBound(x) Then
            For a = inizio_a To fine_a
                l1_t(a).Width = larg(a - inizio_a) * rs
            Next
        End If
        If UBound(larg) <> UBound(x) Then
            For a = inizio_a To fine_a
                l1_t(a).Width = larg(0) * rs
            Next
        End If
        For a = inizio_a To fine_a
            l1_t(a).Left = x(a - inizio_a) * rs
        Next
        If UBound(y) = UBound(x) Then
            For a = inizio_a To fine_a
                l1_t(a).Top = y(a - inizio_a) * rsh
            Next
        End If
        If UBound(y) <> UBound(x) Then
            For a = inizio_a To fine_a
                l1_t(a).Top = y(0) * rsh
            Next
        End If
        If UBound(font) = UBound(x) Then
            For a = inizio_a To fine_a
                l1_t(a).font = font(a - inizio_a)
            Next
        End If
        If UBound(font) <> UBound(x) Then
            For a = inizio_a To fine_a
                l1_t(a).font = font(0)
            Next
        End If
        ' Text is copied element by element from dati, offset from inizio_a.
        For a = LBound(dati) To UBound(dati)
            l1_t(inizio_a + a).text = dati(a)
        Next
        For a = inizio_a To fine_a
            l1_t(a).Visible = True
        Next
        If UBound(fore_c) = UBound(x) Then
            For a = inizio_a To fine_a
                l1_t(a).ForeColor = fore_c(a - inizio_a)
            Next
        End If
        If UBound(fore_c) <> UBound(x) Then
            For a = inizio_a To fine_a
                l1_t(a).ForeColor = fore_c(0)
            Next
        End If
        If UBound(back_color) = UBound(x) Then
            For a = inizio_a To fine_a
                l1_t(a).BackColor = back_color(a - inizio_a)
            Next
        End If
        If UBound(back_color) <> UBound(x) Then
            For a = inizio_a To fine_a
                l1_t(a).BackColor = back_color(0)
            Next
        End If
        If UBound(align) = UBound(x) Then
            For a = inizio_a To fine_a
                l1_t(a).TextAlign = align(a - inizio_a)
            Next
        End If
        If UBound(align) <> UBound(x) Then
            For a = inizio_a To fine_a
                l1_t(a).TextAlign = align(0)
            Next
        End If
        If UBound(bordo) = UBound(x) Then
            For a = inizio_a To fine_a
                l1_t(a).BorderStyle = bordo(a - inizio_a)
            Next
        End If
        If UBound(bordo) <> UBound(x) Then
            For a = inizio_a To fine_a
                l1_t(a).BorderStyle = bordo(0)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Same steps as p_l1_11 and the same parameter order (fore_c before back_color), applied to
    ''' the op_t array, which is counted over slots 1 to 40.
    ''' </summary>
    Sub p_op(ByVal alt, ByVal larg, ByVal dati, ByVal x, ByVal y, ByVal font, ByVal align, ByVal bordo, ByVal fore_c, ByVal back_color)
        Dim inizio_a, fine_a, conto
        conto = 0
        a = 1
        Do
            If op_t(a).visible = True Then
                conto = conto + 1
            End If
            a = a + 1
        Loop While a <= 40
        ' As elsewhere, for example 5 visible op_t controls and x indexed 0 to 3 give inizio_a = 6
        ' and fine_a = 9.
        inizio_a = LBound(x) + 1 + conto
        fine_a = inizio_a + UBound(x)
        If UBound(alt) = UBound(x) Then
            For a = inizio_a To fine_a
                op_t(a).Height = alt(a - inizio_a) * rsh
            Next
        End If
        If UBound(alt) <> UBound(x) Then
            For a = inizio_a To fine_a
                op_t(a).Height = alt(0) * rsh
            Next
        End If
        If UBound(larg) = UBound(x) Then
            For a = inizio_a To fine_a
                op_t(a).Width = larg(a - inizio_a) * rs
            Next
        End If
        If UBound(larg) <> UBound(x) Then
            For a = inizio_a To fine_a
                op_t(a).Width = larg(0) * rs
            Next
        End If
        For a = inizio_a To fine_a
            op_t(a).Left = x(a - inizio_a) * rs
        Next
        If UBound(y) = UBound(x) Then
            For a = inizio_a To fine_a
                op_t(a).Top = y(a - inizio_a) * rsh
            Next
        End If
        If UBound(y) <> UBound(x) Then
            For a = inizio_a To fine_a
                op_t(a).Top = y(0) * rsh
            Next
        End If
        If UBound(font) = UBound(x) Then
            For a = inizio_a To fine_a
                op_t(a).font = font(a - inizio_a)
            Next
        End If
        If UBound(font) <> UBound(x) Then
            For a = inizio_a To fine_a
                op_t(a).font = font(0)
            Next
        End If
        ' Only as many controls as dati has elements get text. The rest of the run keeps its
        ' earlier text.
        For a = LBound(dati) To UBound(dati)
            op_t(inizio_a + a).text = dati(a)
        Next
        For a = inizio_a To fine_a
            op_t(a).Visible = True
        Next
        ' Colour, alignment and border use the broadcast rule. They are set after the run has been
        ' made visible.
        If UBound(fore_c) = UBound(x) Then
            For a = inizio_a To fine_a
                op_t(a).ForeColor = fore_c(a - inizio_a)
            Next
        End If
        If UBound(fore_c) <> UBound(x) Then
            For a = inizio_a To fine_a
                op_t(a).ForeColor = fore_c(0)
            Next
        End If
        If UBound(back_color) = UBound(x) Then
            For a = inizio_a To fine_a
                op_t(a).BackColor = back_color(a - inizio_a)
            Next
        End If
        If UBound(back_color) <> UBound(x) Then
            For a = inizio_a To fine_a
                op_t(a).BackColor = back_color(0)
            Next
        End If
        If UBound(align) = UBound(x) Then
            For a = inizio_a To fine_a
                op_t(a).TextAlign = align(a - inizio_a)
            Next
        End If
        If UBound(align) <> UBound(x) Then
            For a = inizio_a To fine_a
                op_t(a).TextAlign = align(0)
            Next
        End If
        If UBound(bordo) = UBound(x) Then
            For a = inizio_a To fine_a
                op_t(a).BorderStyle = bordo(a - inizio_a)
            Next
        End If
        If UBound(bordo) <> UBound(x) Then
            For a = inizio_a To fine_a
                op_t(a).BorderStyle = bordo(0)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Convenience wrapper over p_l2 that fixes the style of a run: a bold Arial font sized from
    ''' car, centred text, a single-line border and black text. Only the size, position, text and
    ''' background vary from call to call.
    ''' </summary>
    Sub p_l2_7(ByVal alt, ByVal larg, ByVal x, ByVal y, ByVal dati, ByVal car, ByVal back_color)
        Dim align, bordo, fore_c
        Dim c(0) As Font
        ' The font size is scaled by rsh, the same vertical factor used for heights. For example,
        ' car = 10 with rsh = 1.5 gives a 15-point bold font.
        c(0) = New Font("arial", car * rsh, FontStyle.Bold)
        ' Each style array holds one element. Its upper bound of 0 differs from that of x whenever
        ' x has more than one element, so the value is broadcast to every control. When x has
        ' exactly one element, the bounds match and the same value is used anyway.
        align = {HorizontalAlignment.Center}
        bordo = {BorderStyle.FixedSingle}
        fore_c = {Color.Black}
        ' The arguments follow p_l2's order, with x before y. Font, align and bordo come before
        ' back_color, and fore_c comes last. This differs from this wrapper's own parameter order,
        ' where x and y come before dati.
        p_l2(alt, larg, dati, x, y, c, align, bordo, back_color, fore_c)
    End Sub
End Module
End Namespace
