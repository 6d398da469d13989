' Places and shows a batch of pat panels, one per entry of x, after those already visible among
' the first ten. Each other array either gives one value per panel, when its upper bound matches
' that of x, or has its first entry applied to all panels. Sizes and positions are scaled by rs
' horizontally and by rsh vertically.
Namespace mat3_1
Module prep_pan
    Public Sub p_pan(alt, larg, x, y, back_ground_image, back_ground_image_layout, bordo)

        Dim c As Object
        Dim v = 0

        For c = 1 To 10
            If pat(c).visible = True Then
                v = v + 1
            End If
        Next

        ' With three panels visible and x of two entries (UBound 1), da = 0+1+3 = 4 and a1 = 5, so
        ' pat(4) and pat(5) are set.
        Dim da = LBound(x) + 1 + v
        Dim a1 = da + UBound(x)

        ' Per-panel values are read at c - da, so pat(da) takes alt(0).
        If UBound(alt) = UBound(x) Then
            For c = da To a1
                pat(c).Height = alt(c - da) * rsh
            Next
        End If

        If UBound(alt) <> UBound(x) Then
            For c = da To a1
                pat(c).Height = alt(0) * rsh
            Next
        End If

        If UBound(larg) = UBound(x) Then
            For c = da To a1
                pat(c).Width = larg(c - da) * rs
            Next
        End If

        If UBound(larg) <> UBound(x) Then
            For c = da To a1
                pat(c).Width = larg(0) * rs
            Next
        End If

        For c = da To a1
            pat(c).Left = x(c - da) * rs
        Next

        If UBound(y) = UBound(x) Then
            For c = da To a1
                pat(c).Top = y(c - da) * rsh
            Next
        End If
        If UBound(y) <> UBound(x) Then
            For c = da To a1
                pat(c).Top = y(0) * rsh
            Next
        End If
        If UBound(bordo) = UBound(x) Then
            For c = da To a1
                pat(c).BorderStyle = bordo(c - da)
            Next
        End If
        If UBound(bordo) <> UBound(x) Then
            For c = da To a1
                pat(c).BorderStyle = bordo(0)
            Next
        End If
        If UBound(back_ground_image_layout) = UBound(x) Then
            For c = da To a1
                pat(c).backgroundimagelayout = back_ground_image_layout(c - da)
            Next
        End If
        If UBound(back_ground_image_layout) <> UBound(x) Then
            For c = da To a1
                pat(c).backgroundimagelayout = back_ground_image_layout(0)
            Next
        End If
        If UBound(back_ground_image) = UBound(x) Then
            For c = da To a1
                pat(c).backgroundimage = back_ground_image(c - da)
            Next
        End If
        If UBound(back_ground_image) <> UBound(x) Then
            For c = da To a1
                pat(c).backgroundimage = back_ground_image(0)
            Next
        End If


        ' Panels are made visible last, so the next call counts them and places its panels after
        ' them.
        For c = da To a1
            pat(c).Visible = True
        Next

        For c = da To a1
            pat(c).Enabled = True
        Next

    End Sub
End Module
End Namespace
