''' <summary>
''' Lessons 5, 9, 10, 11, 13, 14 and 15, from the first card to the grade. Where an
''' exercise asks again for an input already tried, it is passed with the hint or skipped.
''' </summary>
Public Class LezioniATests
    ' The hint (-5 while exercises remain) and the skip (-20).
    Private Shared Sub Aiuto(fm As f)
        Evento(fm.esatto, "OnClick", EventArgs.Empty)
    End Sub

    Private Shared Sub Salta(fm As f)
        Evento(fm.conta_es, "OnClick", EventArgs.Empty)
    End Sub

    ' Fills the boxes one after the other, each closed by ok, then presses Continua or Procedi.
    Private Shared Sub Riempi(fm As f, caselle As Object(), n As Integer(), testi As String())
        For i = 0 To n.Length - 1
            Scrivi(caselle(n(i)), testi(i))
            fm.ok.PerformClick()
        Next
        fm.inizio.PerformClick()
    End Sub

    Private Shared Function Voto(n As Integer) As String
        Return File.ReadAllLines("voti.txt")(n - 1)
    End Function

    <Fact>
    Sub Lezione_05_dall_inizio_al_voto()
        File.Delete("voti.txt")
        Sta(Sub()
                Dim fm = ApriLezione(5)
                ' Exercise 1: the label of subset B, one letter at a time; one wrong letter (-3).
                Scrivi(tt(1), "x")
                Assert.Equal("Sbagliato", fm.esatto.Text)
                Assert.Equal("97", fm.punti.Text)
                ' The blocks keep their size from card to card.
                Dim blocco = pt(1).Size
                For Each parola In {"piccoli", "rossi", "sottili", "quadrati"}
                    Assert.Equal(blocco, pt(1).Size)
                    Riempi(fm, tt, {1}, {parola})
                Next
                ' Exercise 2: ok with no block in the subset (-3), then the small blocks dragged in;
                ' the other cards passed with the hint, free on the last exercise.
                Assert.Equal(2, esercx)
                fm.ok.PerformClick()
                Assert.Equal("94", fm.punti.Text)
                For i = 13 To 24
                    Trascina(pt(i), lin_t(2))
                Next
                fm.ok.PerformClick()
                Assert.Equal("Continua", fm.inizio.Text)
                fm.inizio.PerformClick()
                For k = 2 To 4 : Aiuto(fm) : Next
                Lascia(fm)
            End Sub)
        Assert.Equal("94", Voto(5))
    End Sub

    <Fact>
    Sub Dopo_Invio_su_una_risposta_incompleta_i_tasti_vanno_nella_casella()
        Sta(Sub()
                Dim fm = ApriLezione(5)
                Scrivi(tt(1), "piccol")
                Tasto(fm, vbCr)
                Assert.Equal("Sbagliato", fm.esatto.Text)
                Assert.Equal("97", fm.punti.Text)
                Tasto(fm, "i"c)
                Assert.Equal("97", fm.punti.Text)
                Assert.Same(tt(1), fm.ActiveControl)
                Tasto(fm, vbCr)
                Assert.Equal("Continua", fm.inizio.Text)
                fm.Close()
            End Sub)
    End Sub

    <Fact>
    Sub Lezione_09_dall_inizio_al_voto()
        File.WriteAllLines("voti.txt", Enumerable.Repeat("50", 60))
        Sta(Sub()
                Dim fm = ApriLezione(9)
                ' Exercise 1: the pencils into the grey spaces of their ranks; one wrong space (-3).
                Trascina(pt(1), l2_t(6))
                Assert.Equal("97", fm.punti.Text)
                Dim r = {4, 1, 5, 3, 2}
                For i = 1 To 5 : Trascina(pt(i), l2_t(5 + r(i - 1))) : Next
                Assert.Equal("Procedi", fm.inizio.Text)
                fm.inizio.PerformClick()
                ' Exercise 2: the first sentence completed, the rest skipped (-20).
                Riempi(fm, tt, {1}, {"lunga"})
                Assert.Equal("la matita verde è più lunga di quella rossa.", tt(1).Text)
                Salta(fm)
                ' Exercise 3: the right statement, on both cards.
                For Each n In {2, 1}
                    Premi(ct(n))
                    fm.inizio.PerformClick()
                Next
                ' Exercise 4: the true statements, then the rest with the hint (free on the last).
                For Each n In {2, 3, 4, 5} : Clic(ct(n)) : Next
                fm.inizio.PerformClick()
                Aiuto(fm) : Aiuto(fm)
                Assert.Equal("Fine", fm.inizio.Text)
                fm.Close()
            End Sub)
        Assert.Equal("77", Voto(9))
        Assert.Equal("50", Voto(10))
    End Sub

    <Fact>
    Sub Lezione_10_dall_inizio_al_voto()
        File.Delete("voti.txt")
        Sta(Sub()
                Dim fm = ApriLezione(10)
                ' Exercise 1: the desk is 7 pencils long; one wrong click (-2, once).
                Clic(ct(2))
                Assert.Equal("98", fm.punti.Text)
                ' A click on the card's background, and one more on the red button, which Mono
                ' also gives to the form: nothing changes.
                Clic(fm)
                Clic(ct(2))
                Assert.Equal("98", fm.punti.Text)
                Assert.Equal(1, esercx)
                Clic(ct(1))
                fm.inizio.PerformClick()
                ' Exercise 2: the red pencil moved after the blue one, ok before the number (-2),
                ' then 5 in the label.
                Dim prima = pt(2).Location
                Trascina(pt(2), pt(3))
                Assert.NotEqual(prima, pt(2).Location)
                fm.ok.PerformClick()
                Assert.Equal("96", fm.punti.Text)
                Scrivi(tt(1), "5")
                fm.ok.PerformClick()
                Assert.Equal("La scrivania è larga 5 matite.", tt(1).Text)
                fm.inizio.PerformClick()
                Assert.Equal(3, esercx)
                ' Exercises 3 to 6 with the hint (-5 each), 7 skipped (-20), 8 skipped to the end.
                For k = 3 To 6 : Aiuto(fm) : Next
                Salta(fm) : Salta(fm)
                Assert.Equal("Fine", fm.inizio.Text)
                fm.Close()
            End Sub)
        Assert.Equal("56", Voto(10))
    End Sub

    <Fact>
    Sub Lezione_11_dall_inizio_al_voto()
        File.Delete("voti.txt")
        Sta(Sub()
                Dim fm = ApriLezione(11)
                ' Exercise 1: how many leaves (one wrong count, -3), then the addition.
                t3_t(1).Text = "12"
                fm.ok.PerformClick()
                Assert.Equal("97", fm.punti.Text)
                t3_t(1).Text = "13"
                fm.ok.PerformClick()
                fm.inizio.PerformClick()
                t3_t(2).Text = "6+7=13"
                fm.ok.PerformClick()
                fm.inizio.PerformClick()
                ' Exercises 2 to 4 skipped (-20 each).
                For k = 2 To 4 : Salta(fm) : Next
                ' Exercise 5: the problem, the diagram that tells it, the addition by the hint (-5).
                Assert.StartsWith("Nel cortile 12 bambini", fm.rtb.Text)
                Clic(pt(1))
                Assert.Equal("Continua", fm.inizio.Text)
                fm.inizio.PerformClick()
                Aiuto(fm)
                ' Exercise 6 skipped, exercise 7 skipped to the end.
                Salta(fm) : Salta(fm)
                Assert.Equal("Fine", fm.inizio.Text)
                fm.Close()
            End Sub)
        Assert.Equal("12", Voto(11))
    End Sub

    <Fact>
    Sub Lezione_13_dall_inizio_al_voto()
        File.Delete("voti.txt")
        Sta(Sub()
                Dim fm = ApriLezione(13)
                ' Exercise 1: results and rewritten sums, one wrong digit (-1); then "No".
                Scrivi(tt(3), "2")
                Assert.Equal("99", fm.punti.Text)
                Riempi(fm, tt, {3, 4, 5, 6, 7, 8, 9, 10}, {"14", "14", "13", "10+3=13", "19", "15+4=19", "20", "17+3=20"})
                Premi(ct(2))
                fm.inizio.PerformClick()
                ' Exercise 2 skipped (-20); exercise 3: the sums by the hint (-5), then the right
                ' statements: one of them clicked three times counts once.
                Salta(fm)
                Aiuto(fm)
                For k = 1 To 3 : Clic(ct(3)) : Next
                Assert.Equal("", fm.inizio.Text)
                For Each n In {4, 5} : Clic(ct(n)) : Next
                Assert.Equal("Procedi", fm.inizio.Text)
                fm.inizio.PerformClick()
                ' Exercises 4 and 5 skipped (-20 each), 6 skipped to the end.
                Salta(fm) : Salta(fm) : Salta(fm)
                Assert.Equal("Fine", fm.inizio.Text)
                fm.Close()
            End Sub)
        Assert.Equal("34", Voto(13))
    End Sub

    <Fact>
    Sub Lezione_14_dall_inizio_al_voto()
        File.Delete("voti.txt")
        Sta(Sub()
                Dim fm = ApriLezione(14)
                ' Exercises 1 to 6: the addend added with the blocks (units, tens, hundreds), then
                ' the result in the label; ok before adding is wrong (-1).
                fm.ok.PerformClick()
                Assert.Equal("99", fm.punti.Text)
                Dim somme = {23, 23, 43, 45, 45, 245}, risultati = {62, 151, 225, 233, 424, 733}
                For i = 0 To 5
                    For k = 0 To 2
                        For j = 1 To somme(i) \ 10 ^ k Mod 10 : Rilascia(pt(30 - k)) : Next
                    Next
                    fm.ok.PerformClick()
                    fm.inizio.PerformClick()
                    Riempi(fm, tt, {1}, {risultati(i)})
                Next
                ' Exercises 7 to 12: the same results in column, digit by digit from the units.
                For Each n In risultati
                    For Each cifra In StrReverse(n)
                        Evento(fm.ok, "OnKeyDown", New KeyEventArgs(AscW(cifra)))
                    Next
                    fm.inizio.PerformClick()
                Next
                Assert.Equal("Fine", fm.inizio.Text)
                fm.Close()
            End Sub)
        Assert.Equal("99", Voto(14))
    End Sub

    <Fact>
    Sub Lezione_15_dall_inizio_al_voto()
        File.Delete("voti.txt")
        Sta(Sub()
                Dim fm = ApriLezione(15)
                ' Exercise 1: the answers read in the table, one wrong key (-1).
                Scrivi(tt(1), "7")
                Assert.Equal("99", fm.punti.Text)
                Riempi(fm, tt, {1, 2, 3, 4}, {"8", "5", "Fiat", "Alfa Romeo"})
                ' Exercise 2 with the hint (-5); exercise 3, the classes of the text, too (-5).
                Aiuto(fm)
                Assert.StartsWith("Ecco quanti alunni", fm.rtb.Text)
                Aiuto(fm)
                ' Exercise 4: the two tables joined in one.
                Riempi(fm, t4_t, {10, 13, 16, 8, 11, 14, 17, 9, 12, 15, 18}, {"Fiat", "Renault", "Alfa Romeo", "5", "8", "3", "1", "4", "7", "2", "3"})
                Assert.Equal("Fine", fm.inizio.Text)
                fm.Close()
            End Sub)
        Assert.Equal("89", Voto(15))
    End Sub
End Class
