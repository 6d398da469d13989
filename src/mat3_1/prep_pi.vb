' Sizes, positions, colours and shows the single panel f.p, scaling horizontal values by rs and
' vertical ones by rsh.
Namespace mat3_1
Module prep_pi
    Public Sub p_p(alt, larg, x, y, back_c, bordo)

        With f.p

            .Height = alt * rsh
            .Width = larg * rs
            .Left = x * rs
            .Top = y * rsh
            .BackColor = back_c
            Dim v

            ' True gives border style 1 and False gives 0.
            If bordo = True Then
                v = 1
            End If

            If bordo = False Then
                v = 0
            End If

            .BorderStyle = v
            .Visible = True
            .Enabled = True

        End With

    End Sub
End Module
End Namespace
