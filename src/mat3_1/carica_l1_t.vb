' Builds ten Label controls in turn through the single variable att_l1, adds each to the Controls
' collection of f, stores it in slots 1 to 10 of l1_t, then hides all ten.
Namespace mat3_1
Module carica_l1_t
    Sub carica_10label1()
        Dim att_l1 As Label
        att_l1 = New Label
        f.Controls.Add(att_l1)
        l1_t(1) = att_l1
        ' Reusing att_l1 for a new Label leaves the earlier one in place, since l1_t already holds
        ' its own reference to it.
        att_l1 = New Label
        f.Controls.Add(att_l1)
        l1_t(2) = att_l1
        att_l1 = New Label
        f.Controls.Add(att_l1)
        l1_t(3) = att_l1
        att_l1 = New Label
        f.Controls.Add(att_l1)
        l1_t(4) = att_l1
        att_l1 = New Label
        f.Controls.Add(att_l1)
        l1_t(5) = att_l1
        att_l1 = New Label
        f.Controls.Add(att_l1)
        l1_t(6) = att_l1
        att_l1 = New Label
        f.Controls.Add(att_l1)
        l1_t(7) = att_l1
        att_l1 = New Label
        f.Controls.Add(att_l1)
        l1_t(8) = att_l1
        att_l1 = New Label
        f.Controls.Add(att_l1)
        l1_t(9) = att_l1
        att_l1 = New Label
        f.Controls.Add(att_l1)
        l1_t(10) = att_l1
        ' Only indices 1 to 10 are used, so l1_t needs an upper bound of at least 10.
        For a = 1 To 10
            l1_t(a).visible = False
        Next
    End Sub
End Module
End Namespace
