Namespace mat3_1
Module carica_l2_t
    ''' <summary>
    ''' Like carica_10label1, for the thirty labels l2_t(1) to l2_t(30), added to f and hidden.
    ''' </summary>
    Sub carica_30label2()
        For a = 1 To 30
            l2_t(a) = New Label
            f.Controls.Add(l2_t(a))
            l2_t(a).visible = False
        Next
    End Sub
End Module
End Namespace
