' Places a batch of pt or p1_t entries from parallel arrays. Each sub counts how many entries in a
' fixed index range are already in use and takes the next run of slots after that count. It then
' sets position, size, border, sizing mode, image or back colour, and visibility on each slot.
' Left and Width are multiplied by rs and Top and Height by rsh. Every property array either
' matches x element for element or has its element 0 applied to the whole batch, and the p_im2
' subs size each slot from its image times coeff and treat y as the bottom edge.
Option Explicit On

Namespace mat3_1
Module prep_imm
    ''' <summary>
    ''' Uses explicit heights alt and widths larg and assigns the imm elements directly as images;
    ''' the in-use scan covers pt(1) to pt(50).
    ''' </summary>
    Public Sub p_im(alt, larg, x, y, imm, adatt, bordo)

        ' Parameters and these locals have no type, so they are Object and every property set and
        ' product below is late-bound.
        Dim a, b, c, vis

        ' Counts visible entries among pt(1) to pt(50) wherever they sit; the batch starts right
        ' after that count, so it lands on free slots only while the visible entries fill the
        ' lowest indices without gaps.
        vis = 0 : For c = 1 To 50 : If pt(c).visible = True Then vis += 1
        Next
        ' For a zero-based x the first slot is vis + 1; for example, with 3 visible entries a = 0
        ' + 1 + 3 = 4.
        a = LBound(x) + 1 + vis

        ' b is inclusive, so the batch has UBound(x) + 1 slots, one per element of x: with x of 4
        ' elements (UBound 3) and a = 4, slots 4 to 7 are used and x(c - a) runs from 0 to 3.
        b = a + UBound(x)

        ' Per-slot values apply only when alt has exactly as many elements as x; any other length,
        ' longer or shorter, falls back to alt(0) for every slot, so a one-element array gives a
        ' shared height and an empty one fails at alt(0).
        If UBound(alt) = UBound(x) Then
            For c = a To b
                pt(c).Height = alt(c - a) * rsh
            Next
        Else
            For c = a To b
                pt(c).Height = alt(0) * rsh
            Next
        End If

        If UBound(larg) = UBound(x) Then
            For c = a To b
                pt(c).Width = larg(c - a) * rs
            Next
        Else
            For c = a To b
                pt(c).Width = larg(0) * rs
            Next
        End If

        ' Left has no shared-value branch, so x is the array that defines the batch and must hold
        ' one value per slot.
        For c = a To b
            pt(c).Left = x(c - a) * rs
        Next

        If UBound(y) = UBound(x) Then
            For c = a To b
                pt(c).Top = y(c - a) * rsh
            Next
        Else
            For c = a To b
                pt(c).Top = y(0) * rsh
            Next
        End If

        If UBound(bordo) = UBound(x) Then
            For c = a To b
                pt(c).BorderStyle = bordo(c - a)
            Next
        Else
            For c = a To b
                pt(c).BorderStyle = bordo(0)
            Next
        End If

        If UBound(adatt) = UBound(x) Then
            For c = a To b
                pt(c).SizeMode = adatt(c - a)
            Next
        Else
            For c = a To b
                pt(c).SizeMode = adatt(0)
            Next
        End If

        ' imm elements are assigned as images as they are, unlike the later subs, which look each
        ' one up in mag_imm_picturebox.
        If UBound(imm) = UBound(x) Then
            For c = a To b
                pt(c).image = imm(c - a)
            Next
        Else
            For c = a To b
                pt(c).image = imm(0)
            Next
        End If

        ' Showing the slots makes the next call's scan count them, so that call starts after this
        ' batch.
        For c = a To b
            pt(c).Visible = True
        Next
        For c = a To b
            pt(c).Enabled = True
        Next
        ' Back colour is always transparent here, whereas p_im_bis and the p1_t subs take it from
        ' back_color.
        For c = a To b
            pt(c).backcolor = Color.Transparent
        Next

    End Sub

    ''' <summary>
    ''' Same placement as p_im without any image, with back colour per slot or shared from
    ''' back_color, and the scan limited to pt(1) to pt(40).
    ''' </summary>
    Public Sub p_im_bis(alt, larg, x, y, adatt, bordo, back_color)

        Dim a, b, c, vis

        ' The scan stops at 40, so visible entries above pt(40) do not move the batch start.
        vis = 0 : For c = 1 To 40 : If pt(c).visible = True Then vis += 1
        Next
        a = LBound(x) + 1 + vis

        b = a + UBound(x)

        If UBound(alt) = UBound(x) Then
            For c = a To b
                pt(c).Height = alt(c - a) * rsh
            Next
        Else
            For c = a To b
                pt(c).Height = alt(0) * rsh
            Next
        End If

        If UBound(larg) = UBound(x) Then
            For c = a To b
                pt(c).Width = larg(c - a) * rs
            Next
        Else
            For c = a To b
                pt(c).Width = larg(0) * rs
            Next
        End If

        For c = a To b
            pt(c).Left = x(c - a) * rs
        Next

        If UBound(y) = UBound(x) Then
            For c = a To b
                pt(c).Top = y(c - a) * rsh
            Next
        Else
            For c = a To b
                pt(c).Top = y(0) * rsh
            Next
        End If

        If UBound(bordo) = UBound(x) Then
            For c = a To b
                pt(c).BorderStyle = bordo(c - a)
            Next
        Else
            For c = a To b
                pt(c).BorderStyle = bordo(0)
            Next
        End If

        If UBound(adatt) = UBound(x) Then
            For c = a To b
                pt(c).SizeMode = adatt(c - a)
            Next
        Else
            For c = a To b
                pt(c).SizeMode = adatt(0)
            Next
        End If

        ' back_color follows the same rule as the other property arrays: per element when its
        ' UBound matches x, otherwise back_color(0) for all slots.
        If UBound(back_color) = UBound(x) Then
            For c = a To b
                pt(c).BackColor = back_color(c - a)
            Next
        Else
            For c = a To b
                pt(c).BackColor = back_color(0)
            Next
        End If

        For c = a To b
            pt(c).Visible = True
        Next
        For c = a To b
            pt(c).Enabled = True
        Next

    End Sub

    ''' <summary>
    ''' Same as p_im_bis but fills p1_t, counting visible entries among p1_t(1) to p1_t(10) to find
    ''' the start.
    ''' </summary>
    Public Sub p_p1_t(alt, larg, x, y, adatt, bordo, back_color)

        Dim a, b, c, vis

        vis = 0 : For c = 1 To 10 : If p1_t(c).visible = True Then vis += 1
        Next
        ' With 2 visible p1_t entries and x of 3 elements, a = 3 and b = 5.
        a = LBound(x) + 1 + vis

        b = a + UBound(x)

        If UBound(alt) = UBound(x) Then
            For c = a To b
                p1_t(c).Height = alt(c - a) * rsh
            Next
        Else
            For c = a To b
                p1_t(c).Height = alt(0) * rsh
            Next
        End If

        If UBound(larg) = UBound(x) Then
            For c = a To b
                p1_t(c).Width = larg(c - a) * rs
            Next
        Else
            For c = a To b
                p1_t(c).Width = larg(0) * rs
            Next
        End If

        For c = a To b
            p1_t(c).Left = x(c - a) * rs
        Next

        If UBound(y) = UBound(x) Then
            For c = a To b
                p1_t(c).Top = y(c - a) * rsh
            Next
        Else
            For c = a To b
                p1_t(c).Top = y(0) * rsh
            Next
        End If

        If UBound(bordo) = UBound(x) Then
            For c = a To b
                p1_t(c).BorderStyle = bordo(c - a)
            Next
        Else
            For c = a To b
                p1_t(c).BorderStyle = bordo(0)
            Next
        End If

        If UBound(adatt) = UBound(x) Then
            For c = a To b
                p1_t(c).SizeMode = adatt(c - a)
            Next
        Else
            For c = a To b
                p1_t(c).SizeMode = adatt(0)
            Next
        End If

        If UBound(back_color) = UBound(x) Then
            For c = a To b
                p1_t(c).BackColor = back_color(c - a)
            Next
        Else
            For c = a To b
                p1_t(c).BackColor = back_color(0)
            Next
        End If

        For c = a To b
            p1_t(c).Visible = True
        Next

        For c = a To b
            p1_t(c).Enabled = True
        Next

    End Sub

    ''' <summary>
    ''' Like p_p1_t plus an image per slot, taken from the mag_imm_picturebox entry that each imm
    ''' element selects; size_mode plays the role that adatt has elsewhere.
    ''' </summary>
    Public Sub p_p1_t_2(alt, larg, x, y, size_mode, bordo, back_color, imm)

        Dim a, b, c

        Dim vis As Object = 0 : For c = 1 To 10 : If p1_t(c).visible = True Then vis += 1
        Next
        a = LBound(x) + 1 + vis
        b = a + UBound(x)

        If UBound(alt) = UBound(x) Then
            For c = a To b
                p1_t(c).Height = alt(c - a) * rsh
            Next
        Else
            For c = a To b
                p1_t(c).Height = alt(0) * rsh
            Next
        End If

        If UBound(larg) = UBound(x) Then
            For c = a To b
                p1_t(c).Width = larg(c - a) * rs
            Next
        Else
            For c = a To b
                p1_t(c).Width = larg(0) * rs
            Next
        End If

        For c = a To b
            p1_t(c).Left = x(c - a) * rs
        Next

        If UBound(y) = UBound(x) Then
            For c = a To b
                p1_t(c).Top = y(c - a) * rsh
            Next
        Else
            For c = a To b
                p1_t(c).Top = y(0) * rsh
            Next
        End If

        If UBound(bordo) = UBound(x) Then
            For c = a To b
                p1_t(c).BorderStyle = bordo(c - a)
            Next
        Else
            For c = a To b
                p1_t(c).BorderStyle = bordo(0)
            Next
        End If

        If UBound(size_mode) = UBound(x) Then
            For c = a To b
                p1_t(c).SizeMode = size_mode(c - a)
            Next
        Else
            For c = a To b
                p1_t(c).SizeMode = size_mode(0)
            Next
        End If

        If UBound(back_color) = UBound(x) Then
            For c = a To b
                p1_t(c).BackColor = back_color(c - a)
            Next
        Else
            For c = a To b
                p1_t(c).BackColor = back_color(0)
            Next
        End If

        ' The image is read from mag_imm_picturebox at this moment, so the slot shows whatever
        ' that entry holds now; a single imm element gives every slot the same image.
        If UBound(imm) = UBound(x) Then
            For c = a To b
                p1_t(c).image = mag_imm_picturebox(imm(c - a)).image
            Next
        Else
            For c = a To b
                p1_t(c).image = mag_imm_picturebox(imm(0)).image
            Next
        End If

        For c = a To b
            p1_t(c).Visible = True
        Next
        For c = a To b
            p1_t(c).Enabled = True
        Next

    End Sub


    ' Ora può ridimensionare immagini

    Public Sub p_im2(x, y, imm, coeff, bordo)

        ' Needs no alt or larg: each slot's size comes from its image's own size times coeff, and
        ' y gives the bottom edge rather than the top.
        Dim a, b, c, vis

        vis = 0 : For c = 1 To 40 : If pt(c).visible = True Then vis += 1
        Next
        a = LBound(x) + 1 + vis
        b = a + UBound(x)

        ' Left is fixed before the size is known, so the later width change only moves the right
        ' edge.
        For c = a To b
            pt(c).Left = x(c - a) * rs
        Next

        ' Top is set from y here and moved up by the final height further down, which leaves y as
        ' the bottom edge.
        If UBound(y) = UBound(x) Then
            For c = a To b
                pt(c).Top = y(c - a) * rsh
            Next
        Else
            For c = a To b
                pt(c).Top = y(0) * rsh
            Next
        End If

        If UBound(bordo) = UBound(x) Then
            For c = a To b
                pt(c).BorderStyle = bordo(c - a)
            Next
        Else
            For c = a To b
                pt(c).BorderStyle = bordo(0)
            Next
        End If

        ' AutoSize, together with the image assigned below, gives the image's own size, which is
        ' read back next as PreferredSize: Mono resizes a hidden box only once it is shown, so its
        ' Width and Height would still be those of the slot's last use.
        For c = a To b
            pt(c).SizeMode = PictureBoxSizeMode.AutoSize
        Next

        If UBound(imm) = UBound(x) Then
            For c = a To b
                pt(c).image = mag_imm_picturebox(imm(c - a)).image
            Next
        Else
            For c = a To b
                pt(c).image = mag_imm_picturebox(imm(0)).image
            Next
        End If

        ' Sizes are gathered into arrays indexed from 0 like x, so coeff can scale them before any
        ' slot is resized.
        Dim widthPulsante(UBound(x)) As Object
        Dim heightPulsante(UBound(x)) As Object
        For c = 0 To UBound(x)
            ' Index a + c maps array position c to the pt slot placed for x(c).
            widthPulsante(c) = pt(a + c).PreferredSize.Width
        Next
        For c = 0 To UBound(x)
            heightPulsante(c) = pt(a + c).PreferredSize.Height
        Next

        ' The same coeff element scales both width and height, keeping the image's proportions
        ' before rs and rsh: a 40 by 20 image with coeff 1.5 becomes 60 by 30.
        If UBound(coeff) = UBound(x) Then
            For c = 0 To UBound(x)
                widthPulsante(c) = widthPulsante(c) * coeff(c)
            Next
        Else
            For c = 0 To UBound(x)
                widthPulsante(c) = widthPulsante(c) * coeff(0)
            Next
        End If

        If UBound(coeff) = UBound(x) Then
            For c = 0 To UBound(x)
                heightPulsante(c) = heightPulsante(c) * coeff(c)
            Next
        Else
            For c = 0 To UBound(x)
                heightPulsante(c) = heightPulsante(c) * coeff(0)
            Next
        End If

        ' Switching to StretchImage before setting Width and Height makes the image fill the new
        ' size instead of AutoSize resizing the box to the image again.
        For c = a To b
            pt(c).sizemode = PictureBoxSizeMode.StretchImage
        Next

        ' rs and rsh are applied separately, so the final proportions follow rs against rsh as
        ' well as coeff: 60 by 30 with rs 2 and rsh 1 gives 120 by 30.
        For c = a To b
            pt(c).Width = widthPulsante(c - a) * rs
        Next

        For c = a To b
            pt(c).Height = heightPulsante(c - a) * rsh
        Next

        ' Uses the same imm-to-slot mapping as the first assignment, so each slot shows the image
        ' its size was measured from.
        If UBound(imm) = UBound(x) Then
            For c = a To b
                pt(c).image = mag_imm_picturebox(imm(c - a)).image
            Next
        Else
            For c = a To b
                pt(c).image = mag_imm_picturebox(imm(0)).image
            Next
        End If

        ' With y = 100, rsh = 1.5 and a final height of 60, Top goes from 150 to 90 and the bottom
        ' edge stays at 150.
        For c = a To b
            pt(c).Top = pt(c).Top - pt(c).Height
        Next
        For c = a To b
            pt(c).Visible = True
        Next
        For c = a To b
            pt(c).Enabled = True
        Next
        ' Each call moves a slot above its siblings in drawing order, so the last slot of the
        ' batch ends up frontmost.
        For c = a To b
            pt(c).BringToFront()
        Next

        For c = a To b
            pt(c).backcolor = Color.Transparent
        Next

    End Sub

    ''' <summary>
    ''' Same as p_im2 except that the vis argument decides each slot's visibility; the count of
    ''' visible slots is therefore held in num_vis.
    ''' </summary>
    Public Sub p_im2_6(x, y, imm, coeff, bordo, vis)

        Dim a, b, c, num_vis

        num_vis = 0 : For c = 1 To 40 : If pt(c).visible = True Then num_vis += 1
        Next
        a = LBound(x) + 1 + num_vis
        b = a + UBound(x)

        For c = a To b
            pt(c).Left = x(c - a) * rs
        Next

        If UBound(y) = UBound(x) Then
            For c = a To b
                pt(c).Top = y(c - a) * rsh
            Next
        Else
            For c = a To b
                pt(c).Top = y(0) * rsh
            Next
        End If

        If UBound(bordo) = UBound(x) Then
            For c = a To b
                pt(c).BorderStyle = bordo(c - a)
            Next
        Else
            For c = a To b
                pt(c).BorderStyle = bordo(0)
            Next
        End If

        For c = a To b
            pt(c).SizeMode = PictureBoxSizeMode.AutoSize
        Next

        If UBound(imm) = UBound(x) Then
            For c = a To b
                pt(c).image = mag_imm_picturebox(imm(c - a)).image
            Next
        Else
            For c = a To b
                pt(c).image = mag_imm_picturebox(imm(0)).image
            Next
        End If

        Dim widthPulsante(UBound(x)) As Object
        Dim heightPulsante(UBound(x)) As Object
        For c = 0 To UBound(x)
            widthPulsante(c) = pt(a + c).PreferredSize.Width
        Next
        For c = 0 To UBound(x)
            heightPulsante(c) = pt(a + c).PreferredSize.Height
        Next

        If UBound(coeff) = UBound(x) Then
            For c = 0 To UBound(x)
                widthPulsante(c) = widthPulsante(c) * coeff(c)
            Next
        Else
            For c = 0 To UBound(x)
                widthPulsante(c) = widthPulsante(c) * coeff(0)
            Next
        End If

        If UBound(coeff) = UBound(x) Then
            For c = 0 To UBound(x)
                heightPulsante(c) = heightPulsante(c) * coeff(c)
            Next
        Else
            For c = 0 To UBound(x)
                heightPulsante(c) = heightPulsante(c) * coeff(0)
            Next
        End If

        For c = a To b
            pt(c).sizemode = PictureBoxSizeMode.StretchImage
        Next

        For c = a To b
            pt(c).Width = widthPulsante(c - a) * rs
        Next

        For c = a To b
            pt(c).Height = heightPulsante(c - a) * rsh
        Next

        If UBound(imm) = UBound(x) Then
            For c = a To b
                pt(c).image = mag_imm_picturebox(imm(c - a)).image
            Next
        Else
            For c = a To b
                pt(c).image = mag_imm_picturebox(imm(0)).image
            Next
        End If

        For c = a To b
            pt(c).Top = pt(c).Top - pt(c).Height
        Next
        ' A slot hidden here is not counted by the next call's Visible scan, so that call can
        ' place its own batch on it.
        If UBound(vis) = UBound(x) Then
            For c = a To b
                pt(c).Visible = vis(c - a)
            Next
        Else
            For c = a To b
                pt(c).Visible = vis(0)
            Next
        End If

        For c = a To b
            pt(c).Enabled = True
        Next
        For c = a To b
            pt(c).BringToFront()
        Next

        For c = a To b
            pt(c).backcolor = Color.Transparent
        Next

    End Sub

    ''' <summary>
    ''' Same as p_im2_6, but the batch start counts entries tagged "attiva" rather than visible
    ''' ones, so a slot hidden through vis still pushes the start forward if it carries that tag.
    ''' </summary>
    Public Sub p_im2_6_bis(x, y, imm, coeff, bordo, vis)

        Dim a, b, c, num_vis

        ' None of these subs set Tag, so this count depends only on tags assigned to pt entries
        ' before the call.
        num_vis = 0 : For c = 1 To 40 : If pt(c).tag = "attiva" Then num_vis += 1
        Next
        a = LBound(x) + 1 + num_vis
        b = a + UBound(x)

        For c = a To b
            pt(c).Left = x(c - a) * rs
        Next

        If UBound(y) = UBound(x) Then
            For c = a To b
                pt(c).Top = y(c - a) * rsh
            Next
        Else
            For c = a To b
                pt(c).Top = y(0) * rsh
            Next
        End If

        If UBound(bordo) = UBound(x) Then
            For c = a To b
                pt(c).BorderStyle = bordo(c - a)
            Next
        Else
            For c = a To b
                pt(c).BorderStyle = bordo(0)
            Next
        End If

        For c = a To b
            pt(c).SizeMode = PictureBoxSizeMode.AutoSize
        Next

        If UBound(imm) = UBound(x) Then
            For c = a To b
                pt(c).image = mag_imm_picturebox(imm(c - a)).image
            Next
        Else
            For c = a To b
                pt(c).image = mag_imm_picturebox(imm(0)).image
            Next
        End If

        Dim widthPulsante(UBound(x)) As Object
        Dim heightPulsante(UBound(x)) As Object
        For c = 0 To UBound(x)
            widthPulsante(c) = pt(a + c).PreferredSize.Width
        Next
        For c = 0 To UBound(x)
            heightPulsante(c) = pt(a + c).PreferredSize.Height
        Next

        If UBound(coeff) = UBound(x) Then
            For c = 0 To UBound(x)
                widthPulsante(c) = widthPulsante(c) * coeff(c)
            Next
        Else
            For c = 0 To UBound(x)
                widthPulsante(c) = widthPulsante(c) * coeff(0)
            Next
        End If

        If UBound(coeff) = UBound(x) Then
            For c = 0 To UBound(x)
                heightPulsante(c) = heightPulsante(c) * coeff(c)
            Next
        Else
            For c = 0 To UBound(x)
                heightPulsante(c) = heightPulsante(c) * coeff(0)
            Next
        End If

        For c = a To b
            pt(c).sizemode = PictureBoxSizeMode.StretchImage
        Next

        For c = a To b
            pt(c).Width = widthPulsante(c - a) * rs
        Next

        For c = a To b
            pt(c).Height = heightPulsante(c - a) * rsh
        Next

        If UBound(imm) = UBound(x) Then
            For c = a To b
                pt(c).image = mag_imm_picturebox(imm(c - a)).image
            Next
        Else
            For c = a To b
                pt(c).image = mag_imm_picturebox(imm(0)).image
            Next
        End If

        For c = a To b
            pt(c).Top = pt(c).Top - pt(c).Height
        Next

        If UBound(vis) = UBound(x) Then
            For c = a To b
                pt(c).Visible = vis(c - a)
            Next
        Else
            For c = a To b
                pt(c).Visible = vis(0)
            Next
        End If

        For c = a To b
            pt(c).Enabled = True
        Next
        For c = a To b
            pt(c).BringToFront()
        Next
        For c = a To b
            pt(c).backcolor = Color.Transparent
        Next

    End Sub

End Module
End Namespace
