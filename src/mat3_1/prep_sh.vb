' Places batches of picture controls from shared control arrays in variabili_public, with one
' procedure per array, using parallel arrays of sizes, positions and display settings. Each
' procedure counts how many of slots 1 to 10 are already in use, starts the new batch just after
' that count, and fills one control per element of x. Each property array either has the same
' upper bound as x and gives one value per control, or supplies its element 0 to every control.
' Heights and tops are scaled by rsh, widths and lefts by rs, and the placed controls are then
' shown and enabled.
Namespace mat3_1
Module prep_sh

    ''' <summary>
    ''' Parameters are untyped, so every argument and property access is late-bound at run time.
    ''' Indexing uses c - a, which runs from 0, so each array is expected to start at index 0 like
    ''' x.
    ''' </summary>
    Public Sub p_sh(ByVal alt, ByVal larg, ByVal x, ByVal y, ByVal imm, ByVal adatt, ByVal bordo)
        Dim a, b, c
        Dim crel = 0
        For c = 1 To 10
            ' Only the first ten slots are checked, and here a slot counts as used when its tag is
            ' "attiva", which this procedure sets on the slots it fills.
            If variabili_public.lin_t(c).tag = "attiva" Then crel = crel + 1
        Next
        ' With x holding three values (bounds 0 to 2) and two active slots, a = 0 + 1 + 2 = 3 and
        ' b = 3 + 2 = 5, so slots 3, 4 and 5 receive x(0), x(1) and x(2). This assumes the used
        ' slots are exactly 1 to crel.
        a = LBound(x) + 1 + crel
        b = a + UBound(x)
        ' A property array with the same upper bound as x gives each control its own value. Any
        ' other length, shorter or longer, falls back to its first element for the whole batch.
        If UBound(alt) = UBound(x) Then
            For c = a To b
                ' Vertical sizes are scaled by rsh. For example, alt(1) = 20 with rsh = 1.5 gives
                ' the second control a Height of 30.
                variabili_public.lin_t(c).Height = alt(c - a) * variabili_public.rsh
            Next
        Else
            For c = a To b
                variabili_public.lin_t(c).Height = alt(0) * variabili_public.rsh
            Next
        End If
        If UBound(larg) = UBound(x) Then
            For c = a To b
                variabili_public.lin_t(c).Width = larg(c - a) * variabili_public.rs
            Next
        Else
            For c = a To b
                variabili_public.lin_t(c).Width = larg(0) * variabili_public.rs
            Next
        End If
        ' Left has no fallback branch, so x always supplies one position per control.
        For c = a To b
            variabili_public.lin_t(c).Left = x(c - a) * variabili_public.rs
        Next
        If UBound(y) = UBound(x) Then
            For c = a To b
                variabili_public.lin_t(c).Top = y(c - a) * variabili_public.rsh
            Next
        Else
            For c = a To b
                variabili_public.lin_t(c).Top = y(0) * variabili_public.rsh
            Next
        End If
        If UBound(bordo) = UBound(x) Then
            For c = a To b
                variabili_public.lin_t(c).BorderStyle = bordo(c - a)
            Next
        Else
            For c = a To b
                variabili_public.lin_t(c).BorderStyle = bordo(0)
            Next
        End If
        If UBound(adatt) = UBound(x) Then
            For c = a To b
                variabili_public.lin_t(c).SizeMode = adatt(c - a)
            Next
        Else
            For c = a To b
                variabili_public.lin_t(c).SizeMode = adatt(0)
            Next
        End If
        If UBound(imm) = UBound(x) Then
            For c = a To b
                variabili_public.lin_t(c).image = imm(c - a)
            Next
        Else
            For c = a To b
                variabili_public.lin_t(c).image = imm(0)
            Next
        End If
        For c = a To b
            variabili_public.lin_t(c).Visible = True
        Next
        For c = a To b
            variabili_public.lin_t(c).Enabled = True
        Next
        For c = a To b
            ' Tagging the slots "attiva" is what makes the next call to p_sh start after them.
            variabili_public.lin_t(c).tag = "attiva"
        Next

    End Sub
    ''' <summary>
    ''' Follows the same placement as p_sh but works on elliss_t. Used slots are counted by Visible
    ''' instead of by tag, and the tag is left unchanged.
    ''' </summary>
    Public Sub p_sh_bis(ByVal alt, ByVal larg, ByVal x, ByVal y, ByVal imm, ByVal adatt, ByVal bordo)
        Dim a, b, c
        Dim crel = 0
        For c = 1 To 10
            ' Because Visible is set True at the end, a later call continues after these controls.
            ' Any slot hidden elsewhere lowers this count.
            If variabili_public.elliss_t(c).visible = True Then crel = crel + 1
        Next
        a = LBound(x) + 1 + crel
        b = a + UBound(x)
        If UBound(alt) = UBound(x) Then
            For c = a To b
                variabili_public.elliss_t(c).Height = alt(c - a) * variabili_public.rsh
            Next
        Else
            For c = a To b
                variabili_public.elliss_t(c).Height = alt(0) * variabili_public.rsh
            Next
        End If
        If UBound(larg) = UBound(x) Then
            For c = a To b
                variabili_public.elliss_t(c).Width = larg(c - a) * variabili_public.rs
            Next
        Else
            For c = a To b
                variabili_public.elliss_t(c).Width = larg(0) * variabili_public.rs
            Next
        End If
        For c = a To b
            variabili_public.elliss_t(c).Left = x(c - a) * variabili_public.rs
        Next
        If UBound(y) = UBound(x) Then
            For c = a To b
                variabili_public.elliss_t(c).Top = y(c - a) * variabili_public.rsh
            Next
        Else
            For c = a To b
                variabili_public.elliss_t(c).Top = y(0) * variabili_public.rsh
            Next
        End If
        If UBound(bordo) = UBound(x) Then
            For c = a To b
                variabili_public.elliss_t(c).BorderStyle = bordo(c - a)
            Next
        Else
            For c = a To b
                variabili_public.elliss_t(c).BorderStyle = bordo(0)
            Next
        End If
        If UBound(adatt) = UBound(x) Then
            For c = a To b
                variabili_public.elliss_t(c).SizeMode = adatt(c - a)
            Next
        Else
            For c = a To b
                variabili_public.elliss_t(c).SizeMode = adatt(0)
            Next
        End If
        If UBound(imm) = UBound(x) Then
            For c = a To b
                variabili_public.elliss_t(c).image = imm(c - a)
            Next
        Else
            For c = a To b
                variabili_public.elliss_t(c).image = imm(0)
            Next
        End If
        For c = a To b
            variabili_public.elliss_t(c).Visible = True
        Next
        For c = a To b
            variabili_public.elliss_t(c).Enabled = True
        Next
    End Sub
    ''' <summary>
    ''' Places s1_t controls the same way as the others, but it takes no image, border or size-mode
    ''' arrays. The border is always none, images are stretched, and one image for the whole batch
    ''' is chosen from forma, spess and border_c.
    ''' </summary>
    Public Sub p_s1(ByVal alt, ByVal larg, ByVal x, ByVal y, ByVal forma, ByVal spess, ByVal border_c)
        Dim a, b, c
        Dim crel = 0
        Dim w
        For c = 1 To 10
            If variabili_public.s1_t(c).visible = True Then crel = crel + 1
        Next
        a = LBound(x) + 1 + crel
        b = a + UBound(x)
        If UBound(alt) = UBound(x) Then
            For c = a To b
                variabili_public.s1_t(c).Height = alt(c - a) * variabili_public.rsh
            Next
        Else
            For c = a To b
                variabili_public.s1_t(c).Height = alt(0) * variabili_public.rsh
            Next
        End If
        If UBound(larg) = UBound(x) Then
            For c = a To b
                variabili_public.s1_t(c).Width = larg(c - a) * variabili_public.rs
            Next
        Else
            For c = a To b
                variabili_public.s1_t(c).Width = larg(0) * variabili_public.rs
            Next
        End If
        For c = a To b
            variabili_public.s1_t(c).Left = x(c - a) * variabili_public.rs
        Next
        If UBound(y) = UBound(x) Then
            For c = a To b
                variabili_public.s1_t(c).Top = y(c - a) * variabili_public.rsh
            Next
        Else
            For c = a To b
                variabili_public.s1_t(c).Top = y(0) * variabili_public.rsh
            Next
        End If
        For c = a To b
            variabili_public.s1_t(c).BorderStyle = BorderStyle.None
        Next
        For c = a To b
            variabili_public.s1_t(c).SizeMode = PictureBoxSizeMode.StretchImage
        Next

        ' w starts as Nothing, so any combination other than the four tested leaves every placed
        ' control without an image. border_c is converted to a Color in each test, so it must hold
        ' a Color value. The four combinations differ, so at most one of them matches.
        w = Nothing
        If forma = 1 And spess = 1 And CType(border_c, Drawing.Color) = Drawing.Color.Red Then w = variabili_public.mag_imm_picturebox(86).image
        If forma = 1 And spess = 1 And CType(border_c, Drawing.Color) = Drawing.Color.Black Then w = variabili_public.mag_imm_picturebox(87).image
        If forma = 2 And spess = 1 And CType(border_c, Drawing.Color) = Drawing.Color.Black Then w = variabili_public.mag_imm_picturebox(88).image
        If forma = 3 And spess = 1 And CType(border_c, Drawing.Color) = Drawing.Color.Black Then w = variabili_public.mag_imm_picturebox(89).image

        ' All controls in the batch share the same image object rather than each getting its own.
        For c = a To b
            variabili_public.s1_t(c).image = w
        Next
        For c = a To b
            variabili_public.s1_t(c).Visible = True
        Next
        For c = a To b
            variabili_public.s1_t(c).Enabled = True
        Next
        For c = a To b
            ' A transparent back color lets whatever lies behind the control show through the
            ' parts the image does not cover.
            variabili_public.s1_t(c).backcolor = Color.Transparent
        Next
    End Sub
    ''' <summary>
    ''' Applies the same steps as p_sh_bis to p2_t, counting used slots by Visible among the first
    ''' ten.
    ''' </summary>
    Public Sub p_lin(ByVal alt, ByVal larg, ByVal x, ByVal y, ByVal imm, ByVal adatt, ByVal bordo)
        Dim a, b, c
        Dim crel = 0
        For c = 1 To 10
            If variabili_public.p2_t(c).visible = True Then crel = crel + 1
        Next
        ' The start slot comes from the same formula as in the other procedures: one past the
        ' count of visible slots, shifted by LBound(x).
        a = LBound(x) + 1 + crel
        b = a + UBound(x)
        If UBound(alt) = UBound(x) Then
            For c = a To b
                variabili_public.p2_t(c).Height = alt(c - a) * variabili_public.rsh
            Next
        Else
            For c = a To b
                variabili_public.p2_t(c).Height = alt(0) * variabili_public.rsh
            Next
        End If
        If UBound(larg) = UBound(x) Then
            For c = a To b
                variabili_public.p2_t(c).Width = larg(c - a) * variabili_public.rs
            Next
        Else
            For c = a To b
                variabili_public.p2_t(c).Width = larg(0) * variabili_public.rs
            Next
        End If
        For c = a To b
            variabili_public.p2_t(c).Left = x(c - a) * variabili_public.rs
        Next
        If UBound(y) = UBound(x) Then
            For c = a To b
                variabili_public.p2_t(c).Top = y(c - a) * variabili_public.rsh
            Next
        Else
            For c = a To b
                variabili_public.p2_t(c).Top = y(0) * variabili_public.rsh
            Next
        End If
        If UBound(bordo) = UBound(x) Then
            For c = a To b
                variabili_public.p2_t(c).BorderStyle = bordo(c - a)
            Next
        Else
            For c = a To b
                variabili_public.p2_t(c).BorderStyle = bordo(0)
            Next
        End If
        If UBound(adatt) = UBound(x) Then
            For c = a To b
                variabili_public.p2_t(c).SizeMode = adatt(c - a)
            Next
        Else
            For c = a To b
                variabili_public.p2_t(c).SizeMode = adatt(0)
            Next
        End If
        If UBound(imm) = UBound(x) Then
            For c = a To b
                variabili_public.p2_t(c).image = imm(c - a)
            Next
        Else
            For c = a To b
                variabili_public.p2_t(c).image = imm(0)
            Next
        End If
        ' Making these controls visible is what the next p_lin call counts, so its batch is placed
        ' after this one.
        For c = a To b
            variabili_public.p2_t(c).Visible = True
        Next
        For c = a To b
            variabili_public.p2_t(c).Enabled = True
        Next
    End Sub

End Module
End Namespace
