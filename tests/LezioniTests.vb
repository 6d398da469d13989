''' <summary>
''' The lessons of mat3_1, int60 and int44, from the first card to the grade.
''' </summary>
Public Class LezioniTests
    <Fact>
    Sub Lezione_60_dall_inizio_al_voto()
        ' The grades of the other lessons stay as they are.
        File.WriteAllLines("voti.txt", Enumerable.Repeat("50", 60))
        Sta(Sub()
                Dim fm = ApriLezione(60)
                ' Exercise 1: the seven names go into the grey spaces of their ranks.
                Dim ordine = {4, 1, 2, 7, 3, 5, 6}
                Trascina(l2_t(15), l2_t(8))
                Assert.Equal("Sbagliato", fm.esatto.Text)
                Assert.Equal("98", fm.punti.Text)
                For i = 1 To 7
                    Trascina(l2_t(14 + i), l2_t(7 + ordine(i - 1)))
                Next
                Assert.Equal("Procedi", fm.inizio.Text)
                fm.inizio.PerformClick()
                Assert.Equal(2, esercx)
                Assert.Equal("hm", l2_t(15).Text)
                ' Exercise 2 skipped (-20), exercise 3 passed with the hint (-5).
                Evento(fm.conta_es, "OnClick", EventArgs.Empty)
                Assert.Equal(3, esercx)
                Assert.Equal("78", fm.punti.Text)
                Evento(fm.esatto, "OnClick", EventArgs.Empty)
                Assert.Equal(4, esercx)
                Assert.Equal("73", fm.punti.Text)
                ' Exercise 4: the largest measure of each row.
                Clic(ct(1))
                Assert.Equal("71", fm.punti.Text)
                For Each n In {3, 5, 7, 12, 14, 18}
                    Clic(ct(n))
                Next
                Lascia(fm)
            End Sub)
        Dim voti = File.ReadAllLines("voti.txt")
        Assert.Equal(60, voti.Length)
        Assert.Equal("71", voti(59))
        Assert.Equal("50", voti(58))
    End Sub

    <Fact>
    Sub Lezione_44_dall_inizio_al_voto()
        File.Delete("voti.txt")
        Sta(Sub()
                Dim fm = ApriLezione(44)
                ' Exercise 1: what a ten, a hundred, a thousand are made of; one wrong answer.
                Premi(ct(2))
                Assert.Equal("Sbagliato", fm.esatto.Text)
                Assert.Equal("97", fm.punti.Text)
                For n = 1 To 3
                    Premi(ct(n))
                    Assert.Equal("Esatto", fm.esatto.Text)
                    fm.inizio.PerformClick()
                Next
                ' Exercise 2: one bead on the units, tens, hundreds, thousands rod.
                For n = 1 To 4
                    Assert.Equal(2, esercx)
                    Rilascia(lt(5 - n))
                    fm.ok.PerformClick()
                    Assert.Equal("Esatto", fm.esatto.Text)
                    fm.inizio.PerformClick()
                Next
                ' Exercise 3: the number on the abacus written in figures.
                For Each n In {27, 20, 200, 210, 2000, 2100, 2010, 2001}
                    Assert.Equal(n, abaco_calc_num(pt, 4, 0))
                    t1_t(1).Text = n
                    fm.ok.PerformClick()
                    Assert.Equal("Esatto", fm.esatto.Text)
                    fm.inizio.PerformClick()
                Next
                ' Exercise 4: how the number on the abacus is read.
                For Each n In {1, 3, 2, 2, 1, 3, 2, 1}
                    Premi(ct(n))
                    fm.inizio.PerformClick()
                Next
                ' Exercise 5: 46 on the abacus, then the rest skipped (-20).
                Assert.Equal(5, esercx)
                For n = 1 To 4 : Rilascia(lt(3)) : Next
                For n = 1 To 6 : Rilascia(lt(4)) : Next
                fm.ok.PerformClick()
                Assert.Equal("Esatto", fm.esatto.Text)
                Evento(fm.conta_es, "OnClick", EventArgs.Empty)
                Assert.Equal(6, esercx)
                Assert.Equal("77", fm.punti.Text)
                ' Exercise 6: the numbers in words, one wrong key (-1).
                Evento(tt(2), "OnKeyPress", New KeyPressEventArgs("x"c))
                Assert.Equal("76", fm.punti.Text)
                Dim parole = {"centotrentadue", "trecento", "quattrocentodieci", "settemila", "millequattrocentoquindici", "duemiladuecento", "seimiladieci", "tremilasette", "seimilacinquecentouno"}
                For i = 0 To 8
                    For Each ch In parole(i)
                        Evento(tt(i + 2), "OnKeyPress", New KeyPressEventArgs(ch))
                    Next
                    fm.ok.PerformClick()
                    Assert.Equal(Color.GreenYellow, tt(i + 2).BackColor)
                Next
                Assert.Equal("Procedi", fm.inizio.Text)
                fm.inizio.PerformClick()
                ' Exercise 7 passed with the hint, free on the last exercise: the lesson ends.
                Assert.Equal(7, esercx)
                Evento(fm.esatto, "OnClick", EventArgs.Empty)
                Assert.Equal("Fine", fm.inizio.Text)
                fm.Close()
            End Sub)
        Assert.Equal("76", File.ReadAllLines("voti.txt")(43))
    End Sub

    <Fact>
    Sub Saltare_l_ultimo_esercizio_chiude_la_lezione_senza_penalita()
        File.Delete("voti.txt")
        Sta(Sub()
                Dim fm = ApriLezione(60)
                For es = 1 To 3
                    Evento(fm.conta_es, "OnClick", EventArgs.Empty)
                    Assert.Equal(es + 1, esercx)
                Next
                Assert.Equal("0", fm.conta_es.Text)
                Evento(fm.conta_es, "OnClick", EventArgs.Empty)
                Assert.Equal("Fine", fm.inizio.Text)
                Assert.Equal("40", fm.punti.Text)
                fm.Close()
            End Sub)
        Assert.Equal("40", File.ReadAllLines("voti.txt")(59))
    End Sub
End Class
