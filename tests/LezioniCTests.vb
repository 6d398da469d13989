''' <summary>
''' Lessons 29, 30, 33, 36, 40, 41 and 45, from the first card to the grade.
''' </summary>
Public Class LezioniCTests
    ' Takes n off the abacus of three rods with right clicks on the labels of its rods.
    Private Shared Sub Togli(n As Integer)
        For i = 1 To 3
            For j = 1 To (n \ 10 ^ (i - 1)) Mod 10 : Rilascia(lt(4 - i), MouseButtons.Right) : Next
        Next
    End Sub

    <Fact>
    Sub Lezione_29_dall_inizio_al_voto()
        File.Delete("voti.txt")
        Sta(Sub()
                Dim fm = ApriLezione(29)
                ' Exercise 1: the colour of the boundary, of the inner and the outer region.
                Premi(ct(2))
                Assert.Equal("Sbagliato", fm.esatto.Text)
                Assert.Equal("97", fm.punti.Text)
                For n = 1 To 3
                    Premi(ct(n))
                    Assert.Equal("Esatto", fm.esatto.Text)
                    fm.inizio.PerformClick()
                Next
                ' Exercise 2: the names with their meanings, one wrong drop.
                Assert.Equal(2, esercx)
                Trascina(l2_t(7), l2_t(4))
                Assert.Equal("94", fm.punti.Text)
                Dim r = {2, 3, 1}
                For i = 1 To 3 : Trascina(l2_t(6 + i), l2_t(3 + r(i - 1))) : Next
                Assert.Equal("Procedi", fm.inizio.Text)
                fm.inizio.PerformClick()
                ' Exercise 3: three numbers typed, one wrong key.
                Scrivi(tt(1), "2")
                Assert.Equal("91", fm.punti.Text)
                For i = 1 To 3
                    Scrivi(tt(i), {"3", "1", "1"}(i - 1))
                    fm.ok.PerformClick()
                Next
                Assert.Equal("Procedi", fm.inizio.Text)
                fm.inizio.PerformClick()
                ' Exercise 4 skipped (-20).
                Evento(fm.conta_es, "OnClick", EventArgs.Empty)
                ' Exercise 5: the words typed after the sentences.
                Assert.Equal(5, esercx)
                Dim p = {"regione esterna", "regione interna", "confine", "regione esterna"}
                For i = 1 To 4
                    Scrivi(tt(i), p(i - 1))
                    fm.ok.PerformClick()
                Next
                Assert.Equal("Il punto A si trova nella regione esterna.", tt(1).Text)
                Assert.Equal("Procedi", fm.inizio.Text)
                fm.inizio.PerformClick()
                ' Exercise 6 passed with the hint, free on the last exercise.
                Assert.Equal(6, esercx)
                Evento(fm.esatto, "OnClick", EventArgs.Empty)
                Lascia(fm)
            End Sub)
        Assert.Equal("71", File.ReadAllLines("voti.txt")(28))
    End Sub

    <Fact>
    Sub Lezione_30_dall_inizio_al_voto()
        File.Delete("voti.txt")
        Sta(Sub()
                Dim fm = ApriLezione(30)
                ' Exercise 1: decimetre and centimetre with their values, one wrong drop.
                Trascina(l2_t(5), l2_t(3))
                Assert.Equal("97", fm.punti.Text)
                Trascina(l2_t(5), l2_t(4))
                Trascina(l2_t(6), l2_t(3))
                Assert.Equal("Procedi", fm.inizio.Text)
                fm.inizio.PerformClick()
                ' Exercise 2: 10 dm, 100 cm, 10 cm among the choices, one wrong click.
                Clic(ct(2))
                Assert.Equal("94", fm.punti.Text)
                For Each n In {1, 4, 5} : Clic(ct(n)) : Next
                Assert.Equal("Procedi", fm.inizio.Text)
                fm.inizio.PerformClick()
                ' Exercises 3 to 10 repeat these inputs: passed with the hint (-5 each).
                For e = 3 To 10
                    Assert.Equal(e, esercx)
                    Evento(fm.esatto, "OnClick", EventArgs.Empty)
                Next
                Assert.Equal("54", fm.punti.Text)
                ' Exercise 11: the equivalences typed, then the two questions with the hint.
                Dim r = {"30", "60", "120", "180", "100", "300", "700", "800"}
                For i = 1 To 8
                    Scrivi(tt(i), r(i - 1))
                    fm.ok.PerformClick()
                Next
                Assert.Equal("3 m = 30 dm", tt(1).Text)
                Assert.Equal("Continua", fm.inizio.Text)
                fm.inizio.PerformClick()
                Evento(fm.esatto, "OnClick", EventArgs.Empty)
                Evento(fm.esatto, "OnClick", EventArgs.Empty)
                ' Exercise 12, the last one: the hint is free.
                Assert.Equal(12, esercx)
                Evento(fm.esatto, "OnClick", EventArgs.Empty)
                Evento(fm.esatto, "OnClick", EventArgs.Empty)
                Lascia(fm)
            End Sub)
        Assert.Equal("44", File.ReadAllLines("voti.txt")(29))
    End Sub

    <Fact>
    Sub Lezione_33_dall_inizio_al_voto()
        File.Delete("voti.txt")
        Sta(Sub()
                Dim fm = ApriLezione(33)
                ' Exercise 1: the operation and the answer written, one wrong key (-1).
                Scrivi(tt(4), "9")
                Assert.Equal("99", fm.punti.Text)
                Scrivi(tt(4), "8-5=3")
                fm.ok.PerformClick()
                Scrivi(tt(6), "3")
                fm.ok.PerformClick()
                Assert.Equal("In confronto ai bambini, i palloni sono 3 in meno.", tt(6).Text)
                fm.inizio.PerformClick()
                ' The second card asks the same: the hint (-5).
                Evento(fm.esatto, "OnClick", EventArgs.Empty)
                ' Exercise 2: 46 - 42 in columns, one wrong key (-1); the answer with the hint.
                Assert.Equal(2, esercx)
                Tasti(fm, "5")
                Assert.Equal("93", fm.punti.Text)
                Tasti(fm, "46-42=4-")
                Assert.Equal("Continua", fm.inizio.Text)
                fm.inizio.PerformClick()
                Evento(fm.esatto, "OnClick", EventArgs.Empty)
                ' Exercise 3, the last: its two cards with the free hint.
                Assert.Equal(3, esercx)
                Evento(fm.esatto, "OnClick", EventArgs.Empty)
                Evento(fm.esatto, "OnClick", EventArgs.Empty)
                Lascia(fm)
            End Sub)
        Assert.Equal("88", File.ReadAllLines("voti.txt")(32))
    End Sub

    <Fact>
    Sub Lezione_36_dall_inizio_al_voto()
        File.Delete("voti.txt")
        Sta(Sub()
                Dim fm = ApriLezione(36)
                ' Problems 1 to 4: read, the operation in the white box, the answer in the sentence.
                Dim op = {"15-10=5", "8+12=20", "16-12=4", "15-9=6"}, r = {"5", "20", "4", "6"}
                For e = 0 To 3
                    Assert.Contains({"Luca ha 15", "Giovanni ha 12", "16 posti", "Mauro ha 15"}(e), fm.rtb.Text)
                    fm.inizio.PerformClick()
                    If e = 0 Then t2_t(1).Text = "15+10=25" : fm.ok.PerformClick() : Assert.Equal("97", fm.punti.Text)
                    t2_t(1).Text = op(e)
                    fm.ok.PerformClick()
                    fm.inizio.PerformClick()
                    Scrivi(tt(1), r(e))
                    fm.ok.PerformClick()
                    fm.inizio.PerformClick()
                    Assert.Equal("Procedi", fm.inizio.Text)
                    fm.inizio.PerformClick()
                Next
                ' Problems 5 and 6: the operation without its result, worked in columns.
                Dim o2 = {"58+34", "76-43="}, col = {"58+34=29", "76-43=33"}, r2 = {"92 fiori", "33 figurine"}
                For e = 0 To 1
                    Assert.Equal(5 + e, esercx)
                    fm.inizio.PerformClick()
                    t2_t(1).Text = o2(e)
                    fm.ok.PerformClick()
                    fm.inizio.PerformClick()
                    ' A wrong dash as the US keyboard gives it, key code then character (-1, once).
                    If e = 0 Then Evento(fm.ok, "OnKeyDown", New KeyEventArgs(Keys.OemMinus)) : Evento(fm.ok, "OnKeyPress", New KeyPressEventArgs("-"c)) : Assert.Equal("96", fm.punti.Text)
                    Tasti(fm, col(e))
                    fm.inizio.PerformClick()
                    Scrivi(tt(1), r2(e))
                    fm.ok.PerformClick()
                    fm.inizio.PerformClick()
                    If e = 0 Then fm.inizio.PerformClick()
                Next
                Assert.Equal(" Se ne vuole avere tante come Luca, Mario deve procurarsi ancora 33 figurine.", tt(1).Text)
                Lascia(fm)
            End Sub)
        Assert.Equal("96", File.ReadAllLines("voti.txt")(35))
    End Sub

    <Fact>
    Sub Lezione_40_dall_inizio_al_voto()
        File.Delete("voti.txt")
        Sta(Sub()
                Dim fm = ApriLezione(40)
                ' Exercise 1: metro, decametro, ettometro after the text; one wrong key (-1).
                Assert.Contains("100 metri formano un ettometro", fm.rtb.Text)
                Scrivi(tt(1), "x")
                Assert.Equal("99", fm.punti.Text)
                Dim p = {"metro", "decametro", "ettometro"}
                For i = 1 To 3
                    Scrivi(tt(i), p(i - 1))
                    fm.ok.PerformClick()
                Next
                Assert.Equal("L'unità di misura cento volte più grande del metro è l'ettometro.", tt(3).Text)
                fm.inizio.PerformClick()
                ' Exercise 2: the seven right choices, one wrong (-3).
                Clic(ct(2))
                Assert.Equal("96", fm.punti.Text)
                For Each n In {1, 4, 5, 8, 9, 12, 13} : Clic(ct(n)) : Next
                fm.inizio.PerformClick()
                ' Exercise 3: the five symbols on their units.
                Dim r = {4, 1, 3, 5, 2}
                For i = 1 To 5 : Trascina(l2_t(10 + i), l2_t(5 + r(i - 1))) : Next
                Assert.Equal("Procedi", fm.inizio.Text)
                fm.inizio.PerformClick()
                ' Exercises 4 to 6 repeat these inputs: both cards with the hint (-5, free on the last).
                For e = 4 To 6
                    Assert.Equal(e, esercx)
                    ' Each table's instruction gives its own rule.
                    Assert.StartsWith({"Ricordando che un decametro è uguale a 10 m", "Ricordando che un ettometro è uguale a 100 m", "Ricordando che un hm è uguale a 10 dam"}(e - 4), fm.porta_cons.Text)
                    Evento(fm.esatto, "OnClick", EventArgs.Empty)
                    Evento(fm.esatto, "OnClick", EventArgs.Empty)
                Next
                Lascia(fm)
            End Sub)
        Assert.Equal("76", File.ReadAllLines("voti.txt")(39))
    End Sub

    <Fact>
    Sub Lezione_41_dall_inizio_al_voto()
        File.Delete("voti.txt")
        Sta(Sub()
                Dim fm = ApriLezione(41)
                ' Exercise 1: six numbers taken off the abacus, each followed by its two questions;
                ' ok before taking off is wrong (-1).
                fm.ok.PerformClick()
                Assert.Equal("99", fm.punti.Text)
                For Each n In {7, 27, 36, 54, 44, 248}
                    Togli(n)
                    fm.ok.PerformClick()
                    fm.inizio.PerformClick()
                    Clic(ct(1)) : Clic(ct(3))
                    fm.inizio.PerformClick()
                Next
                ' Exercise 2: what is left on the abacus, typed.
                For Each r In {"0493", "1271"}
                    For i = 1 To 4
                        Scrivi(t5_t(i), r(i - 1))
                        fm.ok.PerformClick()
                    Next
                    fm.inizio.PerformClick()
                Next
                ' Exercises 3 to 10, card by card: "" reads on, "a" takes a number off the abacus,
                ' the rest is typed in the columns.
                Dim carte = {"|a5|8|4|a20|2|", "|a4|8|6|a30|3|", "|a4|1|a30|8|2|a100|1|", "|a4|2|a50|8|0|-|", "|8|5|2|", "|2|6|0|-|", "4942", "843-"}
                For e = 3 To 10
                    Assert.Equal(e, esercx)
                    For Each k In carte(e - 3).Split("|"c)
                        If k.StartsWith("a") Then Togli(k.Substring(1)) : fm.ok.PerformClick() Else Tasti(fm, k)
                        fm.inizio.PerformClick()
                    Next
                Next
                Lascia(fm)
            End Sub)
        Assert.Equal("99", File.ReadAllLines("voti.txt")(40))
    End Sub

    <Fact>
    Sub Lezione_45_dall_inizio_al_voto()
        File.Delete("voti.txt")
        Sta(Sub()
                Dim fm = ApriLezione(45)
                ' Exercises 1 to 5: the cards shuffled, the question (the "why" too in 5), the
                ' cards turned one by one; one wrong answer (-3).
                Dim risp = {1, 1, 3, 2, 1}
                For e = 1 To 5
                    Dim n = If(e = 5, 8, 4)
                    fm.ok.PerformClick()
                    fm.inizio.PerformClick()
                    If e = 1 Then Premi(ct(3)) : Assert.Equal("97", fm.punti.Text)
                    Premi(ct(risp(e - 1)))
                    fm.inizio.PerformClick()
                    If e = 5 Then Premi(ct(1)) : fm.inizio.PerformClick()
                    For i = 1 To n : Rilascia(pt(n + i)) : Next
                    Assert.Equal("Procedi", fm.inizio.Text)
                    fm.inizio.PerformClick()
                Next
                ' Exercises 6 and 7: certain, possible or impossible for each sentence.
                For Each r In {({1, 6, 8, 11, 13, 17}), ({2, 4, 7, 11, 14, 18})}
                    For Each k In r : Clic(ct(k)) : Next
                    fm.inizio.PerformClick()
                Next
                Lascia(fm)
            End Sub)
        Assert.Equal("97", File.ReadAllLines("voti.txt")(44))
    End Sub
End Class
