''' <summary>
''' Lessons 18, 19, 20, 22, 26, 27 and 28, from the first card to the grade.
''' </summary>
Public Class LezioniBTests
    <Fact>
    Sub Lezione_18_dall_inizio_al_voto()
        Tabellina(18)
    End Sub

    <Fact>
    Sub Lezione_28_dall_inizio_al_voto()
        Tabellina(28)
    End Sub

    <Fact>
    Sub Lezione_19_dall_inizio_al_voto()
        File.WriteAllLines("voti.txt", Enumerable.Repeat("50", 60))
        Sta(Sub()
                Dim fm = ApriLezione(19)
                Assert.StartsWith("Per misurare le lunghezze si usa il metro", fm.rtb.Text)
                ' Exercises 1 and 2: the words in the cards, one wrong key (-3).
                Scrivi(tt(1), "x")
                Assert.Equal("97", fm.punti.Text)
                For Each parole In {({"metro", "decimetro", "centimetro"}), ({"10", "10", "100", "meno", "più", "meno", "più"})}
                    For i = 0 To parole.Length - 1
                        Scrivi(tt(i + 1), parole(i))
                        fm.ok.PerformClick()
                    Next
                    Assert.Equal("Procedi", fm.inizio.Text)
                    fm.inizio.PerformClick()
                Next
                Assert.Equal("Per fare un metro ci vogliono 10 decimetri.(10 - 100)", tt(1).Text)
                ' Exercise 3: the true sentences; a false one costs 2.
                Clic(ct(2))
                Assert.Equal("95", fm.punti.Text)
                For Each n In {1, 3, 6}
                    Clic(ct(n))
                Next
                fm.inizio.PerformClick()
                ' Exercises 4 to 7: the ruler is dragged, each card takes its measure.
                Dim x = pt(1).Left
                Trascina(pt(1), pt(3))
                Assert.NotEqual(x, pt(1).Left)
                For Each misure In {"5632", "7542", "8356", "68574"}
                    For Each m In misure
                        Scrivi(tt(ne), m)
                        fm.ok.PerformClick()
                        fm.inizio.PerformClick()
                    Next
                Next
                Assert.Equal("Il liquido verde è alto 4 centimetri.", tt(5).Text)
                Lascia(fm)
            End Sub)
        Assert.Equal("95", File.ReadAllLines("voti.txt")(18))
    End Sub

    <Fact>
    Sub Lezione_20_dall_inizio_al_voto()
        File.Delete("voti.txt")
        Sta(Sub()
                Dim fm = ApriLezione(20)
                ' Exercise 1: each unit to its symbol, one wrong drop (-3).
                Trascina(l2_t(7), l2_t(4))
                Assert.Equal("97", fm.punti.Text)
                Dim r = {2, 3, 1}
                For i = 1 To 3
                    Trascina(l2_t(6 + i), l2_t(3 + r(i - 1)))
                Next
                fm.inizio.PerformClick()
                ' Exercises 2, 4, 6: eight cards measured on the picture (the metre is dragged
                ' once); exercises 3, 5, 7: seven equivalences, then which operation was made.
                Trascina(pt(1), pt(3))
                For Each es In {"1 10 2 20 3 30 4 40|30 80 100 110 120 170 250", "1 100 2 200 3 300 4 400|200 300 400 500 600 700 800", "1 10 2 20 3 30 4 40|30 80 110 270 360 400 650"}
                    Dim p = es.Split("|"c)
                    For Each v In p(0).Split(" "c)
                        Scrivi(tt(ne), v)
                        fm.ok.PerformClick()
                        fm.inizio.PerformClick()
                    Next
                    Dim eq = p(1).Split(" "c)
                    For i = 0 To 6
                        Scrivi(tt(i + 2), eq(i))
                        fm.ok.PerformClick()
                    Next
                    Assert.Equal(Color.GreenYellow, tt(8).BackColor)
                    fm.inizio.PerformClick()
                    Premi(ct(1))
                    fm.inizio.PerformClick()
                Next
                Lascia(fm)
            End Sub)
        Assert.Equal("97", File.ReadAllLines("voti.txt")(19))
    End Sub

    <Fact>
    Sub Lezione_22_dall_inizio_al_voto()
        File.Delete("voti.txt")
        Sta(Sub()
                Dim fm = ApriLezione(22)
                ' Exercises 1 (three cards), 2 and 3: the violet labels onto their grey spaces, one
                ' wrong drop (-3).
                Trascina(l2_t(7), l2_t(4))
                Assert.Equal("97", fm.punti.Text)
                For Each r In {({2, 1, 3}), ({2, 3, 1}), ({3, 1, 2}), ({6, 3, 5, 1, 2, 4}), ({2, 5, 3, 4, 6, 1})}
                    Dim n = r.Length
                    For i = 1 To n
                        Trascina(l2_t(2 * n + i), l2_t(n + r(i - 1)))
                    Next
                    fm.inizio.PerformClick()
                Next
                ' Exercise 4: the numbers in figures, row by row.
                Dim cifre = {"150", "105", "36", "360", "306", "420", "402"}
                For i = 0 To 6
                    Scrivi(tt(i + 2), cifre(i))
                    fm.ok.PerformClick()
                Next
                Assert.Equal("quattrocentodue=402", tt(8).Text)
                fm.inizio.PerformClick()
                ' Exercise 5 (the numbers in words, typed as in exercise 4) skipped: free on the last.
                Assert.Equal("122=", tt(2).Text)
                Evento(fm.conta_es, "OnClick", EventArgs.Empty)
                Lascia(fm)
            End Sub)
        Assert.Equal("97", File.ReadAllLines("voti.txt")(21))
    End Sub

    <Fact>
    Sub Lezione_26_dall_inizio_al_voto()
        File.Delete("voti.txt")
        Sta(Sub()
                Dim fm = ApriLezione(26)
                ' Exercises 1 to 4: the problem, the operation, its digits on the grid (units
                ' first), the operation with its result.
                For Each o In {"24+18|24|24 + 18 = 42", "12+18|03|12 + 18 = 30", "24+18+12|45|24 + 12 + 18 = 54", "18+12+24|45|12 + 18 + 24 = 54"}
                    Dim p = o.Split("|"c)
                    Assert.Contains(" 18 cm", fm.rtb.Text)
                    fm.inizio.PerformClick()
                    t2_t(1).Text = p(0)
                    fm.ok.PerformClick()
                    fm.inizio.PerformClick()
                    Tasti(fm, p(1))
                    fm.inizio.PerformClick()
                    Assert.Equal(p(2), t2_t(1).Text)
                    fm.inizio.PerformClick()
                Next
                ' Exercises 5 and 6: the equivalence and the answer; a wrong choice costs 3.
                Assert.StartsWith("L'astuccio di Giulia è lungo 2 dm.", fm.rtb.Text)
                Clic(ct(2))
                Assert.Equal("Sbagliato", fm.esatto.Text)
                Assert.Equal("97", fm.punti.Text)
                For Each giuste In {({1, 4}), ({2, 3})}
                    For Each n In giuste
                        Clic(ct(n))
                    Next
                    fm.inizio.PerformClick()
                Next
                ' Exercises 7 to 9: the equivalence, then the number in the answer.
                For Each eq In {"4m=40dm|40", "2 m = 200 cm|200", "8dm=80cm|80"}
                    Dim p = eq.Split("|"c)
                    fm.inizio.PerformClick()
                    t2_t(1).Text = p(0)
                    fm.ok.PerformClick()
                    fm.inizio.PerformClick()
                    Scrivi(tt(1), p(1))
                    fm.ok.PerformClick()
                    fm.inizio.PerformClick()
                    fm.inizio.PerformClick()
                Next
                Assert.Equal(" La scrivania di Mara è lunga 80 cm.", tt(1).Text)
                Lascia(fm)
            End Sub)
        Assert.Equal("97", File.ReadAllLines("voti.txt")(25))
    End Sub

    <Fact>
    Sub Lezione_27_dall_inizio_al_voto()
        File.Delete("voti.txt")
        Sta(Sub()
                Dim fm = ApriLezione(27)
                ' Four problems: the operations in the white cards (# the digits on the grid,
                ' units first), then the answers in the yellow ones; one wrong operation (-3).
                For Each problema In {"12+7=19|19-5=14|19 caramelle|14 caramelle", "27-7=20|10+20=30|20 figurine|30 figurine", "352+227|#975|579-165|#414|579 persone|414 persone", "98-32|#66|66-23|#34|66|43"}
                    fm.inizio.PerformClick()
                    Dim bianco = 1, giallo = 1
                    For Each passo In problema.Split("|"c)
                        If passo.StartsWith("#") Then
                            Tasti(fm, passo.Substring(1))
                        ElseIf passo Like "*[+=-]*" Then
                            If esercx = 1 And bianco = 1 Then t2_t(1).Text = "12+7=20" : fm.ok.PerformClick()
                            t2_t(bianco).Text = passo
                            fm.ok.PerformClick()
                            bianco += 1
                        Else
                            Scrivi(tt(giallo), passo)
                            fm.ok.PerformClick()
                            giallo += 1
                        End If
                        fm.inizio.PerformClick()
                    Next
                    Assert.Equal(Color.GreenYellow, tt(2).BackColor)
                    fm.inizio.PerformClick()
                Next
                Assert.Equal(" Alla fine gli rimangono 43 Euro.", tt(2).Text)
                Lascia(fm)
            End Sub)
        Assert.Equal("97", File.ReadAllLines("voti.txt")(26))
    End Sub
End Class
