''' <summary>
''' Lessons 48, 50, 53, 54, 55 and 58, from the first card to the grade.
''' </summary>
Public Class LezioniDTests
    <Fact>
    Sub Lezione_48_dall_inizio_al_voto()
        Tabellina(48)
    End Sub

    <Fact>
    Sub Lezione_58_dall_inizio_al_voto()
        Tabellina(58)
    End Sub

    <Fact>
    Sub Lezione_50_dall_inizio_al_voto()
        File.WriteAllLines("voti.txt", Enumerable.Repeat("50", 60))
        Sta(Sub()
                Dim fm = ApriLezione(50)
                ' Exercises 1 and 3: the numbers typed in the sentences tt(1..3), each closed by ok.
                Scrivi(tt(1), "2"c)
                Assert.Equal("Sbagliato", fm.esatto.Text)
                Assert.Equal("99", fm.punti.Text)
                For es = 1 To 3 Step 2
                    For k = 1 To 3
                        For Each ch In CStr(10 ^ k) : Scrivi(tt(k), ch) : Next
                        fm.ok.PerformClick()
                        Assert.Equal(Color.GreenYellow, tt(k).BackColor)
                        Assert.Contains(" " & 10 ^ k & " ", tt(k).Text)
                    Next
                    Assert.Equal("Procedi", fm.inizio.Text)
                    fm.inizio.PerformClick()
                    ' Exercise 2 skipped (-20), exercise 4 passed with the hint, free on the last.
                    Evento(If(es = 1, fm.conta_es, fm.esatto), "OnClick", EventArgs.Empty)
                Next
                Lascia(fm)
            End Sub)
        Assert.Equal("79", File.ReadAllLines("voti.txt")(49))
    End Sub

    <Fact>
    Sub Lezione_53_dall_inizio_al_voto()
        File.Delete("voti.txt")
        ' The cards of the 14 exercises, split by "|": "aRN" N right clicks on the label of rod R,
        ' each taking one bead off; "o" ok; "cN" the answer ct(N); "k" digits keyed into the column
        ' subtraction; "t" one digit in each of t5_t(1), t5_t(2)..., each closed by ok.
        Dim carte = {"a31 o|c2 c4 c5 c8", "a35 o|c2 c3 c6 c8", "t792", "t594", "a35 a24 o|a37 a23 a11 o",
            "a42 a35 a23 o|a43 a35 a23 a11 o", "|a34 o|k8|k9|k3|a23 o|k6|a11 o|k2|", "|a36 o|k8|k9|k4|a24 o|k5|k4|",
            "|a42 o|k4|a36 o|k8|k9|k2|a24 o|k5|k2|", "|a43 o|k4|a34 o|k9|k9|k4|a25 o|k4|a12 o|k2|",
            "|k89373", "|k893713", "|k289372", "|k379462"}
        Sta(Sub()
                Dim fm = ApriLezione(53)
                ' 400 left on the abacus instead of 399.
                fm.ok.PerformClick()
                Assert.Equal("Sbagliato", fm.esatto.Text)
                Assert.Equal("99", fm.punti.Text)
                For es = 1 To 14
                    For Each carta In carte(es - 1).Split("|"c)
                        For Each w In carta.Split(" "c)
                            Select Case Left(w, 1)
                                Case "a" : For i = 1 To Val(w(2)) : Rilascia(lt(Val(w(1))), MouseButtons.Right) : Next
                                Case "o" : fm.ok.PerformClick()
                                Case "c" : Rilascia(ct(Val(Mid(w, 2))))
                                Case "k" : For Each ch In Mid(w, 2) : Evento(fm.ok, "OnKeyDown", New KeyEventArgs(Keys.D0 + Val(ch))) : Next
                                Case "t" : For i = 1 To Len(w) - 1 : Scrivi(t5_t(i), w(i)) : fm.ok.PerformClick() : Next
                            End Select
                        Next
                        Assert.Equal(es & If(ne < eserc(es), "Continua", If(es < 14, "Procedi", "Fine")), es & fm.inizio.Text)
                        fm.inizio.PerformClick()
                    Next
                Next
                fm.rit.PerformClick()
                Assert.Equal(0, n_intervento)
                fm.Close()
            End Sub)
        Assert.Equal("99", File.ReadAllLines("voti.txt")(52))
    End Sub

    <Fact>
    Sub Lezione_54_dall_inizio_al_voto()
        File.Delete("voti.txt")
        Sta(Sub()
                Dim fm = ApriLezione(54)
                ' Each exercise: the column subtraction shown (Continua), then its digits typed
                ' on the keyboard in the order asked, exchanges included; "-" for a leading zero.
                Dim cifre = {"892711", "795433", "896423", "489362", "389462", "48925-", "8622", "7514", "5712", "6863", "2361", "685"}
                For es = 1 To 12
                    Assert.Equal(es, esercx)
                    fm.inizio.PerformClick()
                    If es = 1 Then
                        Evento(fm.ok, "OnKeyDown", New KeyEventArgs(Keys.D5))
                        Assert.Equal("Sbagliato", fm.esatto.Text)
                        Assert.Equal("99", fm.punti.Text)
                    End If
                    For Each ch In cifre(es - 1)
                        Evento(fm.ok, "OnKeyDown", New KeyEventArgs(If(ch = "-"c, Keys.OemMinus, Keys.D0 + Val(ch))))
                        Assert.Equal("Esatto", fm.esatto.Text)
                    Next
                    If es < 12 Then fm.inizio.PerformClick()
                Next
                ' The last dash left to the hint, free on the last exercise: the cursor goes too.
                Assert.True(fm.curs.Visible)
                Evento(fm.esatto, "OnClick", EventArgs.Empty)
                Assert.Equal("Fine", fm.inizio.Text)
                Assert.False(fm.curs.Visible)
                Assert.Equal("586", op_t(24).Text & op_t(25).Text & op_t(26).Text)
                fm.rit.PerformClick()
                Assert.Equal(0, n_intervento)
                fm.Close()
            End Sub)
        Assert.Equal("99", File.ReadAllLines("voti.txt")(53))
    End Sub

    <Fact>
    Sub Lezione_55_dall_inizio_al_voto()
        File.Delete("voti.txt")
        Sta(Sub()
                Dim fm = ApriLezione(55)
                ' Three pairs of texts with "e" and "o": Sì/No for each of the six questions.
                Rilascia(ct(1))
                Assert.Equal("Sbagliato", fm.esatto.Text)
                Assert.Equal("98", fm.punti.Text)
                For es = 1 To 3
                    Assert.Equal(es, esercx)
                    For Each n In {2, 4, 5, 7, 9, 11}
                        Rilascia(ct(n))
                        Assert.Equal("Esatto", fm.esatto.Text)
                    Next
                    fm.inizio.PerformClick()
                Next
                Lascia(fm)
            End Sub)
        Assert.Equal("98", File.ReadAllLines("voti.txt")(54))
    End Sub
End Class
