' Lays out runs of existing control slots from parallel arrays. Each p_t* routine counts how many
' slots in its collection are already visible and takes the next run of slots after them. It then
' assigns height, width, position, colours, font and text, and finally makes those slots visible.
' The x array sets how many slots are filled. Every other property array is applied slot by slot
' when its upper bound equals x's; otherwise its element 0 is copied to all slots. Widths and Left
' are multiplied by rs, heights, Top and font sizes by rsh, and the *_7 wrappers build bold Arial
' fonts and a black foreground before delegating to p_t, p_t2 or p_t3_10.
Namespace mat3_1
Module prep_tx 


    ''' <summary>
    ''' Fills the next free run of tt slots, so repeated calls append new blocks after the ones
    ''' already shown. For example, if slots 1 and 2 are visible and x has three elements, slots 3
    ''' to 5 receive x(0) to x(2) and the matching entries of the other arrays. All arguments are
    ''' untyped and are read with UBound and an index, so each one must be an array.
    ''' </summary>
    Public Sub p_t(ByVal alt, ByVal larg, ByVal dati, ByVal x, ByVal y, ByVal back_c, ByVal fore_c, ByVal font)
        Dim inizio, fine, vis As Object
        vis = 0
        ' Only indices 1 to 10 are counted. The count becomes the offset of the new block, which
        ' assumes the visible slots are the lowest-numbered ones with no gaps; hidden slots
        ' between visible ones would be overwritten or skipped.
        For a = 1 To 10
            If tt(a).visible = True Then
                vis = vis + 1
            End If
        Next a
        ' With a zero-based x, inizio is 1 plus the visible count, and fine adds UBound(x). The
        ' run therefore holds exactly x's element count: three elements with two visible slots
        ' give inizio 3 and fine 5.
        inizio = LBound(x) + 1 + vis
        fine = inizio + UBound(x)
        ' An array is used per slot only when its upper bound equals x's. Any other length,
        ' shorter or longer, falls back to alt(0) for every slot, so a one-element array acts as a
        ' shared value.
        If UBound(alt) = UBound(x) Then
            For a = inizio To fine
                tt(a).Height = alt(a - inizio) * rsh
            Next a
        Else
            For a = inizio To fine
                tt(a).Height = alt(0) * rsh
            Next a
        End If
        If UBound(larg) = UBound(x) Then
            For a = inizio To fine
                tt(a).Width = larg(a - inizio) * rs
            Next a
        Else
            For a = inizio To fine
                tt(a).Width = larg(0) * rs
            Next a
        End If
        ' x has no single-value fallback: it is always indexed per slot, and its length alone
        ' decides how many slots are touched.
        For a = inizio To fine
            tt(a).Left = x(a - inizio) * rs
        Next a
        If UBound(y) = UBound(x) Then
            For a = inizio To fine
                tt(a).Top = y(a - inizio) * rsh
            Next a
        Else
            For a = inizio To fine
                tt(a).Top = y(0) * rsh
            Next a
        End If
        ' Colours, fonts and text below follow the same rule: a matching upper bound means
        ' per-slot values, anything else copies element 0.
        If UBound(back_c) = UBound(x) Then
            For a = inizio To fine
                tt(a).BackColor = back_c(a - inizio)
            Next a
        Else
            For a = inizio To fine
                tt(a).BackColor = back_c(0)
            Next a
        End If
        If UBound(fore_c) = UBound(x) Then
            For a = inizio To fine
                tt(a).ForeColor = fore_c(a - inizio)
            Next a
        Else
            For a = inizio To fine
                tt(a).ForeColor = fore_c(0)
            Next a
        End If
        If UBound(font) = UBound(x) Then
            For a = inizio To fine
                tt(a).Font = font(a - inizio)
            Next a
        Else
            For a = inizio To fine
                tt(a).Font = font(0)
            Next a
        End If
        If UBound(dati) = UBound(x) Then
            For a = inizio To fine
                tt(a).text = dati(a - inizio)
            Next a
        Else
            For a = inizio To fine
                tt(a).text = dati(0)
            Next a
        End If
        ' Slots are shown only after all properties are set, then enabled, then raised above
        ' overlapping controls in slot order, so later slots end up on top.
        For a = inizio To fine
            tt(a).Visible = True
        Next a
        For a = inizio To fine
            tt(a).Enabled = True
        Next a
        For a = inizio To fine
            tt(a).BringToFront()
        Next a
    End Sub
    ''' <summary>
    ''' Same block-append layout as p_t, applied to t5_t over indices 1 to 10. After showing the
    ''' slots it turns on multiline instead of enabling them, and it does not bring them to the
    ''' front.
    ''' </summary>
    Public Sub p_t5_10(ByVal alt, ByVal larg, ByVal dati, ByVal x, ByVal y, ByVal back_c, ByVal fore_c, ByVal font)
        Dim inizio, fine, vis As Object
        vis = 0
        For a = 1 To 10
            ' Free-slot detection again relies on the visible t5_t entries being a contiguous run
            ' starting at 1.
            If t5_t(a).visible = True Then
                vis = vis + 1
            End If
        Next a
        inizio = LBound(x) + 1 + vis
        fine = inizio + UBound(x)
        If UBound(alt) = UBound(x) Then
            For a = inizio To fine
                t5_t(a).Height = alt(a - inizio) * rsh
            Next a
        Else
            For a = inizio To fine
                t5_t(a).Height = alt(0) * rsh
            Next a
        End If
        If UBound(larg) = UBound(x) Then
            For a = inizio To fine
                t5_t(a).Width = larg(a - inizio) * rs
            Next a
        Else
            For a = inizio To fine
                t5_t(a).Width = larg(0) * rs
            Next a
        End If
        For a = inizio To fine
            t5_t(a).Left = x(a - inizio) * rs
        Next a
        If UBound(y) = UBound(x) Then
            For a = inizio To fine
                t5_t(a).Top = y(a - inizio) * rsh
            Next a
        Else
            For a = inizio To fine
                t5_t(a).Top = y(0) * rsh
            Next a
        End If
        If UBound(back_c) = UBound(x) Then
            For a = inizio To fine
                t5_t(a).BackColor = back_c(a - inizio)
            Next a
        Else
            For a = inizio To fine
                t5_t(a).BackColor = back_c(0)
            Next a
        End If
        If UBound(fore_c) = UBound(x) Then
            For a = inizio To fine
                t5_t(a).ForeColor = fore_c(a - inizio)
            Next a
        Else
            For a = inizio To fine
                t5_t(a).ForeColor = fore_c(0)
            Next a
        End If
        If UBound(font) = UBound(x) Then
            For a = inizio To fine
                t5_t(a).Font = font(a - inizio)
            Next a
        Else
            For a = inizio To fine
                t5_t(a).Font = font(0)
            Next a
        End If
        If UBound(dati) = UBound(x) Then
            For a = inizio To fine
                t5_t(a).text = dati(a - inizio)
            Next a
        Else
            For a = inizio To fine
                t5_t(a).text = dati(0)
            Next a
        End If
        For a = inizio To fine
            t5_t(a).Visible = True
        Next a

        ' Multiline is set last, after the text has already been assigned.
        For a = inizio To fine
            t5_t(a).multiline = True
        Next a

    End Sub
    ''' <summary>
    ''' Same block-append layout for t4_t, but the visible scan covers indices 1 to 40, so this
    ''' collection can hold larger blocks before offsets stop counting existing slots.
    ''' </summary>
    Public Sub p_t4(ByVal alt, ByVal larg, ByVal dati, ByVal x, ByVal y, ByVal back_c, ByVal fore_c, ByVal font)
        Dim inizio, fine, vis As Object
        vis = 0
        ' A block placed above index 40 would not be counted here, so the next call would reuse
        ' its slots.
        For a = 1 To 40
            If t4_t(a).visible = True Then
                vis = vis + 1
            End If
        Next a
        inizio = LBound(x) + 1 + vis
        fine = inizio + UBound(x)
        If UBound(alt) = UBound(x) Then
            For a = inizio To fine
                t4_t(a).Height = alt(a - inizio) * rsh
            Next a
        Else
            For a = inizio To fine
                t4_t(a).Height = alt(0) * rsh
            Next a
        End If
        If UBound(larg) = UBound(x) Then
            For a = inizio To fine
                t4_t(a).Width = larg(a - inizio) * rs
            Next a
        Else
            For a = inizio To fine
                t4_t(a).Width = larg(0) * rs
            Next a
        End If
        For a = inizio To fine
            t4_t(a).Left = x(a - inizio) * rs
        Next a
        If UBound(y) = UBound(x) Then
            For a = inizio To fine
                t4_t(a).Top = y(a - inizio) * rsh
            Next a
        Else
            For a = inizio To fine
                t4_t(a).Top = y(0) * rsh
            Next a
        End If
        If UBound(back_c) = UBound(x) Then
            For a = inizio To fine
                t4_t(a).BackColor = back_c(a - inizio)
            Next a
        Else
            For a = inizio To fine
                t4_t(a).BackColor = back_c(0)
            Next a
        End If
        If UBound(fore_c) = UBound(x) Then
            For a = inizio To fine
                t4_t(a).ForeColor = fore_c(a - inizio)
            Next a
        Else
            For a = inizio To fine
                t4_t(a).ForeColor = fore_c(0)
            Next a
        End If
        If UBound(font) = UBound(x) Then
            For a = inizio To fine
                t4_t(a).Font = font(a - inizio)
            Next a
        Else
            For a = inizio To fine
                t4_t(a).Font = font(0)
            Next a
        End If
        If UBound(dati) = UBound(x) Then
            For a = inizio To fine
                t4_t(a).text = dati(a - inizio)
            Next a
        Else
            For a = inizio To fine
                t4_t(a).text = dati(0)
            Next a
        End If
        For a = inizio To fine
            t4_t(a).Visible = True
        Next a

        For a = inizio To fine
            t4_t(a).Enabled = True
        Next a
        ' Autosize is switched off after the size and text are set, together with multiline below,
        ' so the assigned Height and Width stay as given.
        For a = inizio To fine
            t4_t(a).autosize = False
        Next a
        For a = inizio To fine
            t4_t(a).multiline = True
        Next a
    End Sub
    ''' <summary>
    ''' Block-append layout for t2_t with a visible scan over indices 1 to 20. It ends by making the
    ''' slots visible and enabled, with no front ordering and no multiline.
    ''' </summary>
    Public Sub p_t2(ByVal alt, ByVal larg, ByVal dati, ByVal x, ByVal y, ByVal back_c, ByVal fore_c, ByVal font)
        Dim inizio, fine, vis As Object
        vis = 0
        For a = 1 To 20
            If t2_t(a).visible = True Then
                vis = vis + 1
            End If
        Next a
        inizio = LBound(x) + 1 + vis
        fine = inizio + UBound(x)
        If UBound(alt) = UBound(x) Then
            For a = inizio To fine
                t2_t(a).Height = alt(a - inizio) * rsh
            Next a
        Else
            For a = inizio To fine
                t2_t(a).Height = alt(0) * rsh
            Next a
        End If
        If UBound(larg) = UBound(x) Then
            For a = inizio To fine
                t2_t(a).Width = larg(a - inizio) * rs
            Next a
        Else
            For a = inizio To fine
                t2_t(a).Width = larg(0) * rs
            Next a
        End If
        For a = inizio To fine
            t2_t(a).Left = x(a - inizio) * rs
        Next a
        If UBound(y) = UBound(x) Then
            For a = inizio To fine
                t2_t(a).Top = y(a - inizio) * rsh
            Next a
        Else
            For a = inizio To fine
                t2_t(a).Top = y(0) * rsh
            Next a
        End If
        If UBound(back_c) = UBound(x) Then
            For a = inizio To fine
                t2_t(a).BackColor = back_c(a - inizio)
            Next a
        Else
            For a = inizio To fine
                t2_t(a).BackColor = back_c(0)
            Next a
        End If
        If UBound(fore_c) = UBound(x) Then
            For a = inizio To fine
                t2_t(a).ForeColor = fore_c(a - inizio)
            Next a
        Else
            For a = inizio To fine
                t2_t(a).ForeColor = fore_c(0)
            Next a
        End If
        If UBound(font) = UBound(x) Then
            For a = inizio To fine
                t2_t(a).Font = font(a - inizio)
            Next a
        Else
            For a = inizio To fine
                t2_t(a).Font = font(0)
            Next a
        End If
        If UBound(dati) = UBound(x) Then
            For a = inizio To fine
                t2_t(a).text = dati(a - inizio)
            Next a
        Else
            For a = inizio To fine
                t2_t(a).text = dati(0)
            Next a
        End If
        For a = inizio To fine
            t2_t(a).Visible = True
        Next a
        For a = inizio To fine
            t2_t(a).Enabled = True
        Next a
    End Sub
    ''' <summary>
    ''' Convenience entry for p_t that takes a plain font size in car and a different argument
    ''' order: x and y come before dati, and back_c comes last. p_t_7 reorders them to match p_t.
    ''' </summary>
    Public Sub p_t_7(ByVal alt, ByVal larg, ByVal x, ByVal y, ByVal dati, ByVal car, ByVal back_c)
        Dim alt1(0), larg1(0), x1(0), y1(0), dati1(0), back_c1(0) As Object
        Dim car_1(0) As Font
        Dim fore_c(0) As System.Drawing.Color
        alt1(0) = alt
        larg1(0) = larg
        x1(0) = x
        y1(0) = y
        dati1(0) = dati
        back_c1(0) = back_c
        ' Font size is car scaled by rsh, so car 10 with rsh 1.5 gives a 15-point bold Arial font.
        ' Because it is a one-element array, p_t applies it to every slot unless x also has
        ' exactly one element, which gives the same result.
        car_1(0) = New System.Drawing.Font("arial", car * rsh, FontStyle.Bold)
        fore_c(0) = Drawing.Color.Black
        ' Only the font and the black foreground are wrapped here. alt, larg, dati, x, y and
        ' back_c go through as received, so the caller must already pass arrays that p_t can read
        ' with UBound.
        p_t(alt, larg, dati, x, y, back_c, fore_c, car_1)
    End Sub
    ''' <summary>
    ''' Like p_t_7, but car is an array of sizes, so different slots can get different font sizes.
    ''' </summary>
    Public Sub p_t_7_bis(ByVal alt, ByVal larg, ByVal x, ByVal y, ByVal dati, ByVal car, ByVal back_c)
        Dim alt1(0), larg1(0), x1(0), y1(0), dati1(0), back_c1(0) As Object
        Dim fore_c(0) As System.Drawing.Color
        ' car_1 takes car's upper bound. p_t uses the fonts per slot only when car has as many
        ' elements as x; otherwise every slot gets the font built from car(0).
        Dim car_1(UBound(car)) As Object

        For a = 0 To UBound(car)
            ' Each size is scaled by rsh, as in p_t_7. An array of sizes 8 and 12 with rsh 2
            ' yields 16- and 24-point bold Arial.
            car_1(a) = New System.Drawing.Font("arial", car(a) * rsh, FontStyle.Bold)
        Next a
        alt1(0) = alt
        larg1(0) = larg
        x1(0) = x
        y1(0) = y
        dati1(0) = dati
        back_c1(0) = back_c
        fore_c(0) = Drawing.Color.Black
        p_t(alt, larg, dati, x, y, back_c, fore_c, car_1)
    End Sub

    ''' <summary>
    ''' Same per-slot font building as p_t_7_bis, but it delegates to p_t3_10 and keeps that
    ''' routine's argument order. Only the foreground is fixed to black.
    ''' </summary>
    Public Sub p_t3_7(ByVal alt, ByVal larg, ByVal dati, ByVal x, ByVal y, ByVal back_c, ByVal car)
        Dim fore_c(0) As System.Drawing.Color
        Dim car_1(UBound(car)) As Object

        For a = 0 To UBound(car)
            car_1(a) = New System.Drawing.Font("arial", car(a) * rsh, FontStyle.Bold)
        Next a
        fore_c(0) = Drawing.Color.Black
        p_t3_10(alt, larg, dati, x, y, back_c, fore_c, car_1)
    End Sub
    ''' <summary>
    ''' The first two parameters are width then height, and back_c comes before dati. The call below
    ''' swaps them back into p_t2's order of height, width, dati, x, y and back_c.
    ''' </summary>
    Public Sub p_t2_7(ByVal larg, ByVal alt, ByVal x, ByVal y, ByVal back_c, ByVal dati, ByVal car)
        Dim car_1(0) As Font
        Dim fore_c(0) As System.Drawing.Color
        fore_c(0) = Drawing.Color.Black
        ' A single bold Arial font scaled by rsh is shared by all slots, unless x has one element,
        ' in which case it is used for that one slot anyway.
        car_1(0) = New System.Drawing.Font("arial", car * rsh, FontStyle.Bold)
        p_t2(alt, larg, dati, x, y, back_c, fore_c, car_1)
    End Sub
    ''' <summary>
    ''' Block-append layout for t1_t with a visible scan over indices 1 to 10. It finishes by
    ''' showing and enabling the slots, with no front ordering.
    ''' </summary>
    Public Sub p_t1_10(ByVal alt, ByVal larg, ByVal dati, ByVal x, ByVal y, ByVal back_c, ByVal fore_c, ByVal font)
        Dim inizio, fine, vis As Object
        vis = 0
        For a = 1 To 10
            ' As in the other routines, the count of visible slots becomes the offset of the new
            ' block. Hiding a slot in the middle of a shown run therefore shifts where the next
            ' block begins.
            If t1_t(a).visible = True Then
                vis = vis + 1
            End If
        Next a
        inizio = LBound(x) + 1 + vis
        fine = inizio + UBound(x)
        If UBound(alt) = UBound(x) Then
            For a = inizio To fine
                t1_t(a).Height = alt(a - inizio) * rsh
            Next a
        Else
            For a = inizio To fine
                t1_t(a).Height = alt(0) * rsh
            Next a
        End If
        If UBound(larg) = UBound(x) Then
            For a = inizio To fine
                t1_t(a).Width = larg(a - inizio) * rs
            Next a
        Else
            For a = inizio To fine
                t1_t(a).Width = larg(0) * rs
            Next a
        End If
        For a = inizio To fine
            t1_t(a).Left = x(a - inizio) * rs
        Next a
        If UBound(y) = UBound(x) Then
            For a = inizio To fine
                t1_t(a).Top = y(a - inizio) * rsh
            Next a
        Else
            For a = inizio To fine
                t1_t(a).Top = y(0) * rsh
            Next a
        End If
        If UBound(back_c) = UBound(x) Then
            For a = inizio To fine
                t1_t(a).BackColor = back_c(a - inizio)
            Next a
        Else
            For a = inizio To fine
                t1_t(a).BackColor = back_c(0)
            Next a
        End If
        If UBound(fore_c) = UBound(x) Then
            For a = inizio To fine
                t1_t(a).ForeColor = fore_c(a - inizio)
            Next a
        Else
            For a = inizio To fine
                t1_t(a).ForeColor = fore_c(0)
            Next a
        End If
        If UBound(font) = UBound(x) Then
            For a = inizio To fine
                t1_t(a).Font = font(a - inizio)
            Next a
        Else
            For a = inizio To fine
                t1_t(a).Font = font(0)
            Next a
        End If
        If UBound(dati) = UBound(x) Then
            For a = inizio To fine
                t1_t(a).text = dati(a - inizio)
            Next a
        Else
            For a = inizio To fine
                t1_t(a).text = dati(0)
            Next a
        End If
        For a = inizio To fine
            t1_t(a).Visible = True
        Next a
        For a = inizio To fine
            t1_t(a).Enabled = True
        Next a
    End Sub
    ''' <summary>
    ''' Block-append layout for t3_t with a visible scan over indices 1 to 20. It is also the target
    ''' of p_t3_7, which supplies fonts built from sizes and a black foreground.
    ''' </summary>
    Public Sub p_t3_10(ByVal alt, ByVal larg, ByVal dati, ByVal x, ByVal y, ByVal back_c, ByVal fore_c, ByVal font)
        Dim inizio, fine, vis As Object
        vis = 0
        For a = 1 To 20
            If t3_t(a).visible = True Then
                vis = vis + 1
            End If
        Next a
        inizio = LBound(x) + 1 + vis
        fine = inizio + UBound(x)
        If UBound(alt) = UBound(x) Then
            For a = inizio To fine
                t3_t(a).Height = alt(a - inizio) * rsh
            Next a
        Else
            For a = inizio To fine
                t3_t(a).Height = alt(0) * rsh
            Next a
        End If
        If UBound(larg) = UBound(x) Then
            For a = inizio To fine
                t3_t(a).Width = larg(a - inizio) * rs
            Next a
        Else
            For a = inizio To fine
                t3_t(a).Width = larg(0) * rs
            Next a
        End If
        For a = inizio To fine
            t3_t(a).Left = x(a - inizio) * rs
        Next a
        If UBound(y) = UBound(x) Then
            For a = inizio To fine
                t3_t(a).Top = y(a - inizio) * rsh
            Next a
        Else
            For a = inizio To fine
                t3_t(a).Top = y(0) * rsh
            Next a
        End If
        If UBound(back_c) = UBound(x) Then
            For a = inizio To fine
                t3_t(a).BackColor = back_c(a - inizio)
            Next a
        Else
            For a = inizio To fine
                t3_t(a).BackColor = back_c(0)
            Next a
        End If
        If UBound(fore_c) = UBound(x) Then
            For a = inizio To fine
                t3_t(a).ForeColor = fore_c(a - inizio)
            Next a
        Else
            For a = inizio To fine
                t3_t(a).ForeColor = fore_c(0)
            Next a
        End If
        If UBound(font) = UBound(x) Then
            For a = inizio To fine
                t3_t(a).Font = font(a - inizio)
            Next a
        Else
            For a = inizio To fine
                t3_t(a).Font = font(0)
            Next a
        End If
        ' Text follows the same length rule. A single string in dati labels every slot with the
        ' same text, while a full-length array gives each slot its own.
        If UBound(dati) = UBound(x) Then
            For a = inizio To fine
                t3_t(a).text = dati(a - inizio)
            Next a
        Else
            For a = inizio To fine
                t3_t(a).text = dati(0)
            Next a
        End If
        ' Making the slots visible here is what makes later calls start after this block, since
        ' the next scan counts them as occupied.
        For a = inizio To fine
            t3_t(a).Visible = True
        Next a
        For a = inizio To fine
            t3_t(a).Enabled = True
        Next a
    End Sub
End Module
End Namespace
