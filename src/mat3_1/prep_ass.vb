' Builds association layouts from vertical columns, each drawn by one call to p_l2 or p_im2 with
' one-element arrays of size, font, border, fill and colour. Both subs draw the first column from
' dati1 at x, then empty dati1 and draw a blank dark-gray column at x + larg1, then draw the
' second column at x + dist_or from dati2 text or the images in imm. Each sub ends by setting Tag
' to "no" on a range of elements.
Namespace mat3_1
Module prep_ass
    'allestimento associazioni

    Public Sub p_ass_vert_l2_12(ByVal x, ByVal y, ByVal larg1, ByVal larg2, ByVal alt, ByVal dist_or, ByVal dist_vert, ByVal car, ByVal dati1, ByVal dati2, ByVal sf1, ByVal sf2)

        'associazione 1VS2 (banda a due dimensioni)


        'disegno a rombo verticale (primo rifer)
        Dim dx As Object
        Dim dy As Object
        Dim l_ris As Object
        Dim s_cap As Object
        Dim sf_im As Object
        Dim f_rif As Object
        Dim col_rif As Object
        Dim dim_rif As Object
        Dim bordo_rif As Object
        Dim u_cap As Object
        Dim sf1_rif As Object

        sf_im = sf1

        l_ris = {alt}
        s_cap = {larg1}
        ' The row count comes from dati2 even for the dati1 column, so all three columns are laid
        ' out for the same number of rows.
        dx = calc_posx(x, dist_vert, UBound(dati2) + 1, 1)
        dy = calc_posy(y, dist_vert, UBound(dati2) + 1, 1)
        u_cap = dati1
        f_rif = {New Font("arial", car * rsh, FontStyle.Bold)}
        dim_rif = {2}
        bordo_rif = {1}
        sf1_rif = sf_im
        col_rif = {Color.Black}
        Call p_l2(l_ris, s_cap, u_cap, dx, dy, f_rif, dim_rif, bordo_rif, sf1_rif, col_rif)

        'pulisco campo testo
        For a = 0 To UBound(dati2)
            ' The caller's dati1 array is the same object, so it comes back empty too; dati1 needs
            ' at least as many elements as dati2 or this loop runs past its end.
            dati1(a) = ""
        Next

        'disegno a rombo verticale (parte prevalente)
        l_ris = {alt}
        s_cap = {larg2}
        dx = calc_posx(x + larg1, dist_vert, UBound(dati2) + 1, 1)
        dy = calc_posy(y, dist_vert, UBound(dati2) + 1, 1)
        u_cap = dati1
        f_rif = {New Font("arial", car * rsh, FontStyle.Bold)}
        dim_rif = {2}
        bordo_rif = {1}
        sf1_rif = {Color.DarkGray}
        col_rif = {Color.Black}
        Call p_l2(l_ris, s_cap, u_cap, dx, dy, f_rif, dim_rif, bordo_rif, sf1_rif, col_rif)


        'disegno a rombo verticale (secondo rifer)
        l_ris = {alt}
        s_cap = {larg2}
        ' The offset dist_or is measured from x, the left edge of the whole association, not from
        ' the end of the middle column.
        dx = calc_posx(x + dist_or, dist_vert, UBound(dati2) + 1, 1)
        dy = calc_posy(y, dist_vert, UBound(dati2) + 1, 1)
        u_cap = dati2
        f_rif = {New Font("arial", car * rsh, FontStyle.Bold)}
        dim_rif = {2}
        bordo_rif = {1}
        sf1_rif = sf2
        col_rif = {Color.Black}
        Call p_l2(l_ris, s_cap, u_cap, dx, dy, f_rif, dim_rif, bordo_rif, sf1_rif, col_rif)


        'pulisco elementi
        For a = 1 To UBound(dati2) + 1
            ' With 3 items the index runs from 3*2+1 to 3*2+3, so l2_t(7) to l2_t(9) are tagged
            ' and the first six entries are left unchanged.
            l2_t((UBound(dati2) + 1) * 2 + a).Tag = "no"
        Next

    End Sub


    Public Sub p_ass_vert_im_11(ByVal x, ByVal y, ByVal larg1, ByVal larg2, ByVal alt, ByVal dist_or, ByVal dist_vert, ByVal coeff, ByVal car, ByVal dati1, ByVal imm, ByVal sf1)

        'associazione 11:1 immagine

        Dim l_ris As Object
        Dim s_cap As Object
        Dim u_cap As Object
        Dim f_rif As Object
        Dim dim_rif As Object
        Dim col_rif As Object
        Dim bordo_rif As Object
        Dim sf1_rif As Object
        Dim dx As Object
        Dim dy As Object


        l_ris = {alt}
        s_cap = {larg1}
        dx = calc_posx(x, dist_vert, UBound(dati1) + 1, 1)
        dy = calc_posy(y, dist_vert, UBound(dati1) + 1, 1)

        u_cap = dati1
        f_rif = {New Font("arial", car * rsh, FontStyle.Bold)}
        dim_rif = {2}
        bordo_rif = {1}
        sf1_rif = sf1
        col_rif = {Color.Black}
        Call p_l2(l_ris, s_cap, u_cap, dx, dy, f_rif, dim_rif, bordo_rif, sf1_rif, col_rif)


        For a = 0 To UBound(dati1)
            dati1(a) = ""
        Next

        l_ris = {alt}
        s_cap = {larg2}
        dx = calc_posx(x + larg1, dist_vert, UBound(dati1) + 1, 1)
        dy = calc_posy(y, dist_vert, UBound(dati1) + 1, 1)
        u_cap = dati1
        f_rif = {New Font("arial", car * rsh, FontStyle.Bold)}
        dim_rif = {2}
        bordo_rif = {1}
        sf1_rif = {Color.DarkGray}
        col_rif = {Color.Black}
        Call p_l2(l_ris, s_cap, u_cap, dx, dy, f_rif, dim_rif, bordo_rif, sf1_rif, col_rif)

        'disegno immagine
        bordo_rif = New Integer(0) {}
        ' The row count here comes from imm, so the picture column can hold a different number of
        ' rows than the text.
        dx = calc_posx(x + (dist_or), dist_vert, UBound(imm) + 1, 1)
        ' The pictures start at y, level with the reference rows.
        dy = calc_posy(y, dist_vert, UBound(imm) + 1, 1)

        Call p_im2(dx, dy, imm, {coeff}, bordo_rif)

        For a = 1 To UBound(dati1) + 1
            ' Only pt(1) to pt(n) are tagged, where n is the item count of dati1; with 4 items
            ' that is pt(1) to pt(4).
            pt(a).tag = "no"
        Next


    End Sub


End Module
End Namespace
