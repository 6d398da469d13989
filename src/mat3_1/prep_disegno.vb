Namespace mat3_1
Module prep_disegno
    Public Sub p_foglio_dis_6(ByVal alt, ByVal larg, ByVal x, ByVal y, ByVal back_c, ByVal bordo)
        p_p(alt, larg, x, y, back_c, bordo)
    End Sub
    Public Sub p_punti_5(ByVal x, ByVal y, ByVal spess, ByVal fore_c)
        Dim color_a = Color.Black
        ' b is typed Object, so Refresh and CreateGraphics on it are resolved late-bound at run
        ' time.
        Dim b As Object = f.p
        b.refresh()

        Dim g = b.CreateGraphics


        Dim color_b = New SolidBrush(fore_c)


        ' Each point is the top-left corner of a spess-sized dot, not its centre: with rsh 1 and
        ' spess 4, point (10,20) fills 10–14 by 20–24.
        For cont = 0 To UBound(x)
            g.FillEllipse(color_b, CInt(x(cont) * rsh), CInt(y(cont) * rsh), spess, spess)
        Next
        color_b.Dispose()
        g.Dispose()
    End Sub
    Public Sub p_sett_circ_pol(ByVal x, ByVal y, ByVal raggio, ByVal spess, ByVal color_a, ByVal color_b)
        ' Two extra slots repeat the first two vertices so that index cont+2 wraps around the
        ' closed polygon; x needs at least two elements and y at least as many as x.
        Dim x_f(UBound(x) + 2) As Object
        Dim y_f(UBound(y) + 2) As Object

        For cont = 0 To UBound(x)
            x_f(cont) = x(cont)
            y_f(cont) = y(cont)
        Next
        x_f(UBound(x) + 1) = x(0)
        x_f(UBound(x) + 2) = x(1)
        y_f(UBound(y) + 1) = y(0)
        y_f(UBound(y) + 2) = y(1)
        ' Iteration cont draws a sector centred on vertex cont+1 between its neighbours; scaling
        ' by rs happens here, while raggio is passed unscaled.
        For cont = 0 To UBound(x)
            Dim x1, x2, x3, y1, y2, y3
            x1 = x_f(cont) * rs
            x2 = x_f(cont + 1) * rs
            x3 = x_f(cont + 2) * rs
            y1 = y_f(cont) * rs
            y2 = y_f(cont + 1) * rs
            y3 = y_f(cont + 2) * rs
            p_sett_circ2(x1, x2, x3, y1, y2, y3, raggio, spess, color_a, color_b)
        Next
    End Sub
    Public Sub p_testo_7(ByVal x, ByVal y, ByVal dati, ByVal car, ByVal colore)

    End Sub
    Public Sub p_testo_1(ByVal x, ByVal y, ByVal testo, ByVal font, ByVal car, ByVal Brushes_c)
        Dim nome_font As String = "arial"
        ' Any font code other than 1 or 2 keeps the lowercase "arial" default.
        If font = 1 Then nome_font = "Arial"
        If font = 2 Then nome_font = "Times New Roman"
        ' Bold font sized car times rsh; Brushes_c belongs to the caller and is not disposed here.
        Dim ft = New Font(nome_font, car * rsh, FontStyle.Bold)
        Dim g = f.p.CreateGraphics
        ' CInt rounds the scaled position to a whole pixel before it is stored as Single.
        Dim xf As Single = CInt(x * rsh)
        Dim yf As Single = CInt(y * rsh)
        g.DrawString(testo, ft, Brushes_c, xf, yf)
        ft.Dispose()
        g.Dispose()
    End Sub
    Public Sub p_sett_circ(ByVal centrox, ByVal centroy, ByVal raggio, ByVal spess, ByVal color_a, ByVal color_b, ByVal iniz_ang, ByVal amp)
        Dim g = f.p.CreateGraphics
        Dim cx = centrox
        Dim cy = centroy
        Dim r = raggio
        Dim b = New SolidBrush(color_a)
        Dim ia As Single = iniz_ang
        Dim ea As Single = amp
        ' Centre and radius are used as given, with no scaling; the angles follow the GDI+
        ' clockwise convention.
        g.FillPie(b, cx - r, cy - r, r * 2, r * 2, ia, ea)
        b.Dispose()
        g.Dispose()
    End Sub
    Public Sub p_sett_circ2(ByVal x1, ByVal x2, ByVal x3, ByVal y1, ByVal y2, ByVal y3, ByVal raggio, ByVal spess, ByVal color_a, ByVal color_b)
        Dim iniz_ang, amp_ang, fin_ang
        ' Atan2-based angles suit FillPie directly, since both measure clockwise on screen.
        fin_ang = calc_ang_ass_nuova(x1, x2, y1, y2)
        amp_ang = calc_ang_ass_nuova(x3, x2, y3, y2)
        iniz_ang = amp_ang
        ' Sweep runs from the ray to p3 round to the ray to p1: with p1 at 0° and p3 at 90°, start
        ' 90 and sweep −90 becomes 270.
        amp_ang = fin_ang - iniz_ang
        ' A zero sweep, when p1 and p3 lie in the same direction, becomes 360, which is a full
        ' disk.
        If amp_ang <= 0 Then amp_ang = 360 + amp_ang
        If iniz_ang <= 0 Then iniz_ang = 360 + iniz_ang
        If fin_ang <= 0 Then fin_ang = 360 + fin_ang
        p_sett_circ(x2, y2, raggio, spess, color_a, color_b, iniz_ang, amp_ang)
    End Sub
    Public Sub p_pol(ByVal x, ByVal y, ByVal color_a, ByVal color_b, ByVal spess)
        Dim g = f.p.CreateGraphics
        ' All four variables are Integer, so each Ceiling result is converted on assignment.
        Dim a, b, c, d As Integer
        Dim color As Color
        color = New Color
        color = color_b
        Dim penna = New Pen(color, spess)
        ' Draws the open edges; the segment after the loop closes the polygon from the last vertex
        ' back to the first, which has zero length for a single vertex.
        For cont = 0 To UBound(x) - 1
            a = Math.Ceiling(x(cont) * rs)
            b = Math.Ceiling(y(cont) * rs)
            c = Math.Ceiling(x(cont + 1) * rs)
            d = Math.Ceiling(y(cont + 1) * rs)
            g.DrawLine(penna, a, b, c, d)
        Next
        a = Math.Ceiling(x(UBound(x)) * rs)
        b = Math.Ceiling(y(UBound(y)) * rs)
        c = Math.Ceiling(x(0) * rs)
        d = Math.Ceiling(y(0) * rs)
        g.DrawLine(penna, a, b, c, d)
        penna.Dispose()
        g.Dispose()
    End Sub
    Public Sub p_linea_spezz(ByVal x, ByVal y, ByVal colore, ByVal spess)
        Dim a, b, c, d As Integer
        Dim g = f.p.CreateGraphics
        Dim color As Color
        color = New Color
        color = colore
        Dim penna = New Pen(color, spess)
        ' Unlike p_pol, no closing segment is drawn; fewer than two points draw nothing.
        For cont = 0 To UBound(x) - 1
            a = Math.Ceiling(x(cont) * rs)
            b = Math.Ceiling(y(cont) * rs)
            c = Math.Ceiling(x(cont + 1) * rs)
            d = Math.Ceiling(y(cont + 1) * rs)
            g.DrawLine(penna, a, b, c, d)
        Next
        penna.Dispose()
        g.Dispose()
    End Sub

    Public Function val_p_int_ang(ByVal x1, ByVal x2, ByVal x3, ByVal y1, ByVal y2, ByVal y3, ByVal x, ByVal y)
        Dim pigreco = 3.14159265358979
        Dim ua, ub, uc
        Dim fin_ang = calc_ang_ass(x1, x2, y1, y2)
        Dim iniz_ang = calc_ang_ass(x3, x2, y3, y2)
        Dim x0 = calc_ang_ass(x, x2, y, y2)
        fin_ang = (fin_ang * pigreco) / 180
        iniz_ang = (iniz_ang * pigreco) / 180
        x0 = (x0 * pigreco) / 180
        uc = 0
        ' ua is the counterclockwise gap from ray p2→p1 to ray p2→p3, and ub is the gap from ray
        ' p2→p1 to the test point, both wrapped into 0 to 2π.
        ua = iniz_ang - fin_ang
        ub = x0 - fin_ang
        If ua < 0 Then ua = ua + 2 * pigreco
        If ub < 0 Then ub = ub + 2 * pigreco
        ' When the wedge is under π the point is inside if ub < ua; otherwise the reflex case
        ' flips the test, so the smaller wedge between the two rays is always the one tested.
        ' Example: with p1 at 0° and p3 at 270°, ua = 3π/2, and a point at 300° gives ub ≥ ua, so
        ' the result is True.
        If ua < pigreco Then
            If ub < ua Then val_p_int_ang = True
            If ub >= ua Then val_p_int_ang = False
        End If
        If ua >= pigreco Then
            If ub < ua Then val_p_int_ang = False
            If ub >= ua Then val_p_int_ang = True
        End If
        Return val_p_int_ang
    End Function
    Public Function val_p_int_ang3(ByVal x1, ByVal x2, ByVal x3, ByVal y1, ByVal y2, ByVal y3, ByVal x, ByVal y, ByVal dist) 'verifica k sia appartenente alla piccola fetta determinata da 3 punti X e Y e dist massima
        Dim val_p_int_ang
        Dim pigreco = 3.14159265358979
        Dim ua, ub, uc
        Dim fin_ang = calc_ang_ass(x1, x2, y1, y2)
        Dim iniz_ang = calc_ang_ass(x3, x2, y3, y2)
        Dim x0 = calc_ang_ass(x, x2, y, y2)

        fin_ang = (fin_ang * pigreco) / 180
        iniz_ang = (iniz_ang * pigreco) / 180
        x0 = (x0 * pigreco) / 180
        uc = 0
        ua = iniz_ang - fin_ang
        ub = x0 - fin_ang
        If ua < 0 Then ua = ua + 2 * pigreco
        If ub < 0 Then ub = ub + 2 * pigreco
        ' There is no smaller-wedge switch here: the wedge is always the one from ray p1
        ' counterclockwise to ray p3, then trimmed to points within dist of p2.
        If ub < ua Then val_p_int_ang = True
        If ub >= ua Then val_p_int_ang = False
        Dim distanza
        Dim diff_x = x - x2
        Dim diff_y = y - y2
        distanza = Math.Sqrt(diff_x ^ 2 + diff_y ^ 2)
        If distanza > dist Then val_p_int_ang = False
        Return val_p_int_ang
    End Function

    Public Function val_p_int_ang2(ByVal centrox, ByVal centroy, ByVal iniz_ang, ByVal fin_ang, ByVal x, ByVal y, ByVal dist)
        Dim f_s = f.p
        pigreco = 3.14159265358979
        Dim ua, ub, uc, ud
        Dim x0 = centrox
        Dim y0 = centroy
        Dim x_t = x
        Dim y_t = y
        Dim ang = calc_ang_ass(x_t, x0, y_t, y0)
        iniz_ang = (iniz_ang * pigreco) / 180
        fin_ang = (fin_ang * pigreco) / 180
        ang = (ang * pigreco) / 180
        uc = 0
        ' Same rule as val_p_int_ang, but with the start and end rays given directly in
        ' calc_ang_ass degrees around the centre.
        ua = fin_ang - iniz_ang
        ub = ang - iniz_ang
        If ua < 0 Then ua = ua + 2 * pigreco
        If ub < 0 Then ub = ub + 2 * pigreco
        If ua < pigreco Then
            If ub < ua Then val_p_int_ang2 = True
            If ub >= ua Then val_p_int_ang2 = False
        End If
        If ua >= pigreco Then
            If ub < ua Then val_p_int_ang2 = False
            If ub >= ua Then val_p_int_ang2 = True
        End If
        Dim distanza
        Dim diff_x = x - centrox
        Dim diff_y = y - centroy
        distanza = Math.Sqrt(diff_x ^ 2 + diff_y ^ 2)
        ' A point beyond dist from the centre is rejected whatever its angle.
        If distanza > dist Then val_p_int_ang2 = False
        Return val_p_int_ang2
    End Function

    Public Function val_p_int_ang2_nuova(ByVal centrox, ByVal centroy, ByVal iniz_ang, ByVal amp, ByVal x, ByVal y, ByVal dist)
        Dim f_s = f.p
        pigreco = 3.14159265358979
        Dim ua, ub, uc, ud
        Dim x_t = x
        Dim y_t = y
        Dim ang = calc_ang_ass_nuova(x_t, centrox, y_t, centroy)
        Dim iniz_ang1 = iniz_ang
        Dim amp_ang1 = iniz_ang + amp
        ' ang is first brought into 0–360, then shifted up by 360 if it falls below the start, so
        ' a wedge crossing 0° works. Example: start 350, amp 20, point at 5° gives 365, which lies
        ' between 350 and 370. This assumes iniz_ang is in 0–360, as p_sett_circ2 produces.
        If ang < 0 Then ang = ang + 360
        If ang < iniz_ang1 Then ang = ang + 360
        ua = iniz_ang1
        ub = amp_ang1
        Dim control_punto As Single
        ' Both boundaries are excluded; outside the wedge the result is never assigned and stays
        ' Nothing.
        If ang < ub And ang > ua Then control_punto = 1
        If control_punto = 1 Then val_p_int_ang2_nuova = True

        Dim distanza
        Dim diff_x = x - centrox
        Dim diff_y = y - centroy
        distanza = Math.Sqrt(diff_x ^ 2 + diff_y ^ 2)
        If distanza > dist And control_punto = 1 Then val_p_int_ang2_nuova = False
        Return val_p_int_ang2_nuova
    End Function
    Public Function calcola_ang(ByVal x1, ByVal x2, ByVal x3, ByVal y1, ByVal y2, ByVal y3)
        Dim fin_ang, iniz_ang
        Dim pigreco = 3.14159265358979
        Dim ua, ub
        fin_ang = calc_ang_ass(x1, x2, y1, y2)
        iniz_ang = calc_ang_ass(x3, x2, y3, y2)
        'calcola angolo 2
        If iniz_ang < fin_ang Then iniz_ang = iniz_ang + 360
        calcola_ang = iniz_ang - fin_ang
    End Function
    Public Function calc_ang_ass(ByVal p1x, ByVal p2x, ByVal p1y, ByVal p2y)
        Dim a
        Dim pigreco = 3.14159265358979
        ' A zero horizontal difference uses a tiny divisor instead, so vertical directions give
        ' nearly π/2; coincident points give an angle of 0.
        If p1x - p2x <> 0 Then a = Math.Atan(Math.Abs(p1y - p2y) / Math.Abs(p1x - p2x)) Else a = Math.Atan(Math.Abs(p1y - p2y) / 0.000000001)   'a è in radianti da 0 a 1.5708 (formula per calcolare tangente avendo cateto opposto e adiacente immessi) 

        ' Quadrant selection with y pointing down: relative to p2, (1,−1) gives 45°, (−1,−1) 135°,
        ' (−1,1) 225° and (1,1) 315°.
        If p1x - p2x >= 0 And p1y - p2y <= 0 Then calc_ang_ass = a
        If p1x - p2x < 0 And p1y - p2y <= 0 Then calc_ang_ass = pigreco / 2 + (pigreco / 2 - a)
        If p1x - p2x < 0 And p1y - p2y > 0 Then calc_ang_ass = pigreco + a
        If p1x - p2x >= 0 And p1y - p2y > 0 Then calc_ang_ass = pigreco / 2 * 3 + (pigreco / 2 - a)
        calc_ang_ass = (calc_ang_ass * 180) / pigreco
        Return calc_ang_ass
    End Function
    Public Function calc_ang_ass_nuova(ByVal p1x, ByVal p2x, ByVal p1y, ByVal p2y)
        Dim x2 As Double = p2x
        Dim y2 As Double = p2y
        Dim x1 As Double = p1x
        Dim y1 As Double = p1y
        Dim deltay As Double
        Dim deltax As Double
        Dim angle As Double
        deltax = x1 - x2
        deltay = y1 - y2
        angle = Math.Atan2(deltay, deltax) * (180 / Math.PI)
        calc_ang_ass_nuova = angle

        Return calc_ang_ass_nuova
    End Function
    Public Function p_ang_gr(ByVal x, ByVal y, ByVal raggio, ByVal lung_ang, ByVal spess, ByVal color_a, ByVal color_b, ByVal iniz_ang, ByVal ampiezza) 'grafico
        Dim g = f.p.CreateGraphics
        Dim cent_x = x * rsh
        Dim cent_y = y * rsh
        Dim r = raggio * rsh
        Dim new_color = New SolidBrush(color_a)

        Dim ia As Single = iniz_ang
        Dim ea As Single = ampiezza
        ' The filled pie uses radius raggio, while the outline below uses lung_ang.
        g.FillPie(new_color, cent_x - r, cent_y - r, r * 2, r * 2, ia, ea)
        Dim color As Color
        color = New Color
        color = color_b
        Dim penna = New Pen(color, spess)
        cent_x = x * rsh
        cent_y = y * rsh
        r = lung_ang * rsh
        ia = iniz_ang
        ea = ampiezza
        g.DrawPie(penna, cent_x - r, cent_y - r, r * 2, r * 2, ia, ea)
        Dim penna1 = New Pen(f.p.BackColor, spess)
        cent_x = x * rsh
        cent_y = y * rsh
        r = lung_ang * rsh
        ia = iniz_ang
        ea = ampiezza
        ' Redrawing the outline's arc in f.p.BackColor covers its curved edge, leaving only the
        ' two radial lines visible over the fill.
        g.DrawArc(penna1, cent_x - r, cent_y - r, r * 2, r * 2, ia, ea)
        penna1.Dispose()
        penna.Dispose()
        new_color.Dispose()
        g.Dispose()
    End Function
End Module
End Namespace
