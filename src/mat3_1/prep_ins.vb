' Packs scalar positions and sizes into one- or two-element arrays and passes them to the drawing
' helpers p_sh, p_sh_bis, p_im2 and p_l2. Afterwards it adjusts the controls at indices 1 and 2 of
' lin_t, elliss_t or l2_t. p_blocc_log first shifts point coordinates by offsets.
Namespace mat3_1
Module prep_ins
    Sub p_2elliss(x1, x2, y1, y2, alt1, alt2, larg1, larg2, color1, color2, spess)
        Dim altezza, larghezza, x, y, lat, grand
        Dim spes As Object = New Integer(0) {}
        lat = {PictureBoxSizeMode.StretchImage}
        larghezza = {larg1, larg2}
        altezza = {alt1, alt2}
        x = {x1, x2}
        y = {y1, y2}
        ' Both ellipses take their images from slots 86 and 87 of mag_imm_picturebox.
        grand = {mag_imm_picturebox(86).Image, mag_imm_picturebox(87).Image}
        p_sh(altezza, larghezza, x, y, grand, lat, spes)
        ' Index 2 is brought to the front last, so the second ellipse sits over the first.
        lin_t(1).backcolor = Color.Transparent
        lin_t(2).backcolor = Color.Transparent
        lin_t(2).bringtofront()
    End Sub
    Sub p_2elliss_bis(x1, x2, y1, y2, alt1, alt2, larg1, larg2, color1, color2, spess)
        Dim altezza, larghezza, x, y, lat, grand
        Dim spes As Object = New Integer(0) {}
        lat = {PictureBoxSizeMode.StretchImage}
        larghezza = {larg1, larg2}
        altezza = {alt1, alt2}
        x = {x1, x2}
        y = {y1, y2}
        grand = {mag_imm_picturebox(86).Image, mag_imm_picturebox(87).Image}
        p_sh_bis(altezza, larghezza, x, y, grand, lat, spes)
        ' This is the same as p_elliss_2 except that it calls p_sh_bis and adjusts elliss_t
        ' instead of lin_t.
        elliss_t(1).backcolor = Color.Transparent
        elliss_t(2).backcolor = Color.Transparent
        elliss_t(2).bringtofront()
    End Sub
    Sub p_elliss(ByVal x, ByVal y, ByVal alt, ByVal larg, ByVal color, ByVal spess)
        Dim imm = Nothing, lat
        lat = {PictureBoxSizeMode.StretchImage}
        Dim spes As Object = New Integer(0) {}
        larg = {larg}
        alt = {alt}
        x = {x}
        y = {y}
        ' imm stays Nothing unless the color is red and spess exceeds 1; for example, red with
        ' spess 2 uses image 86.
        If color = color.red And spess > 1 Then imm = {mag_imm_picturebox(86).image}
        prep_sh.p_sh(alt, larg, x, y, imm, lat, spes)

    End Sub
    Sub p_blocc_log(ByVal dx, ByVal dy, ByVal x, ByVal y, ByVal grand, ByVal imm)
        Dim spess, x0, y0
        ' Arrays are reference types, so x0 and y0 share the caller's arrays and the shifted
        ' values are written back into them.
        x0 = x
        y0 = y

        ' A one-element dx shifts every point by dx(0), so x {10, 20} with dx {5} becomes {15,
        ' 25}; a dx whose length matches neither case leaves x unshifted.
        If UBound(dx, 1) = 0 Then
            For a = 0 To UBound(x, 1)
                x0(a) = x(a) + dx(0)
            Next
            ' One offset per point. With a one-point x, only the single-offset branch runs.
        ElseIf UBound(dx, 1) = UBound(x, 1) Then
            For a = 0 To UBound(x, 1)
                x0(a) = x(a) + dx(a)
            Next
        End If
        If UBound(dy, 1) = 0 Then
            ' The loop bound comes from x, so y must have at least as many elements as x.
            For a = 0 To UBound(x, 1)
                y0(a) = y(a) + dy(0)
            Next
        ElseIf UBound(dy, 1) = UBound(x, 1) Then
            For a = 0 To UBound(x, 1)
                y0(a) = y(a) + dy(a)
            Next
        End If
        spess = New Integer(0) {}

        p_im2(x0, y0, imm, grand, spess)

    End Sub
    Sub p_nome_ins(ByVal x1, ByVal y1, ByVal x2, ByVal y2, ByVal color)
        Dim alt, larg, x, y, nome, fon, bidim, colori, forma
        alt = {40, 40}
        larg = {40, 40}
        x = {x1, x2}
        y = {y1, y2}
        nome = {"A", "B"}
        ' The font size scales with rsh.
        fon = {New Font("arial", 18 * rsh, FontStyle.Bold)}
        bidim = {2}
        forma = {1}
        colori = {color}
        p_l2(alt, larg, nome, x, y, fon, bidim, forma, colori, {color.Black})

        ' Raises both labels so they stay above other controls.
        l2_t(1).bringtofront()
        l2_t(2).bringtofront()
    End Sub


End Module
End Namespace
