' Checks an answer given by key release or mouse release against an expected value, and acts only
' when the string read from gen.memorizza names the handler's mode ("ok", "im", "c" or "inizio").
' A right answer stores the handler's es argument in the shared sotto_es and then calls ritorno. A
' wrong one beeps, writes "Sbagliato" and subtracts f.val from the score in f.punti. The handlers
' share the form f and the variables and arrays of variabili_public.
Namespace mat3_1
Module v
Public Sub v_key_up_t(ByVal dato, ByVal Contr, ByVal es)

    ' Only a co of "ok" lets the typed text be checked; the result of the call on the next line is
    ' not used.
    Dim co = gen.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
    gen.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True)
    If co = "ok" Then
        If Contr.Text <> CStr(dato) Then
            Beep()
            f.esatto.Text = "Sbagliato"
            f.esatto.Visible = True
            f.temporizz2.Enabled = True
            ' Late binding does the arithmetic on the two texts: with punti "10" and val "2" the
            ' score becomes 8.
            f.punti.Text = f.punti.Text - f.val.Text
        End If
        ' Both sides are compared as strings, so exactly one of the two branches runs on each
        ' check.
        If CStr(Contr.Text) = CStr(dato) Then
            f.esatto.Text = "Esatto"
            f.inizio.Enabled = True
            Contr.BackColor = Color.GreenYellow
            f.temporizz2.Enabled = True
            sotto_es = es
            ritorno()
        End If
    End If
End Sub
Public Sub v_mouse_up_im(ByVal g, ByVal es)
    Dim co = gen.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
    Dim num1 = gen.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
    Dim s_cond = gen.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
    ' The two tests differ only in num1 = g against num1 <> g, so when co is "im" and s_cond is
    ' "mouseup" exactly one of them runs.
    If co = "im" And s_cond = "mouseup" And num1 = g Then
        sotto_es = es
        ritorno()
    End If
    If co = "im" And s_cond = "mouseup" And num1 <> g Then
        Beep()
        f.esatto.Text = "Sbagliato"
        f.punti.Text = f.punti.Text - f.val.Text
    End If

End Sub

''' <summary>
''' Returns num1 when it equals any element of g, False when none does, and -1 when co is not "im"
''' or s_cond is not "mouseup". With g = {3, 5}, num1 5 gives 5 and num1 4 gives False. An empty
''' array has UBound -1, so the loop does not run and the result is False.
''' </summary>
Public Function v_mouse_up_mult_im(ByVal g)
    Dim r As Object = -1
    Dim co = gen.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
    Dim num1 = gen.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
    Dim s_cond = gen.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
    Dim j As Integer = 0
    If co = "im" Then
        If s_cond = "mouseup" Then
            For a = 0 To UBound(g)
                If num1 = g(a) Then j = -1
            Next a
            If j = -1 Then r = num1
            If j <> -1 Then r = False

        End If
    End If
    Return r
End Function
Public Sub v_mouse_up_c(ByVal g, ByVal es)
    Dim co = gen.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
    Dim num1 = gen.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

    ' This test runs first and enables inizio on a right click, so the wrong-click test below,
    ' which needs inizio disabled, is skipped in the same call.
    If co = "c" And num1 = g And f.inizio.Enabled = False Then
        f.esatto.Text = "Esatto"
        f.inizio.Enabled = True
        ' num1 indexes ct directly, so it must lie from 0 to 80, the bounds of ct.
        ct(num1).BackColor = Color.GreenYellow
        sotto_es = es
        ritorno()


    End If
    ' Under Mono the button disabled below still gets the release of the same click: a disabled
    ' button counts no more, as on Windows, where it gets no events. AndAlso: a click on the form
    ' has no button to read.
    If co = "c" AndAlso f.inizio.Enabled = False AndAlso num1 <> g AndAlso ct(num1).Enabled Then
        Beep()
        f.esatto.Text = "Sbagliato"
        f.esatto.Visible = True
        ct(num1).Enabled = False
        ct(num1).BackColor = Color.Red
        f.temporizz2.Enabled = True
        f.punti.Text = f.punti.Text - f.val.Text

    End If

End Sub
''' <summary>
''' Only a co of "inizio" passes es on to sotto_es and calls ritorno; any other mode leaves both
''' untouched.
''' </summary>
Public Sub v_mouse_up_inizio(ByVal es)
    Dim co = gen.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
    If co = "inizio" Then
        sotto_es = es
        ritorno()

    End If


End Sub


End Module
End Namespace
