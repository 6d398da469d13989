''' <summary>
''' The start on the menu int_1, Spiegazioni, a lesson's goal, Chiudi.
''' </summary>
Public Class MenuTests
    ' The print jobs that CUPS knows of, finished or not.
    Private Shared Function Lavori_stampati() As Integer
        Dim lp = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("lpstat", "-W all -o") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim n = lp.StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Length
        lp.WaitForExit()
        Return n
    End Function

    <Fact>
    Sub Avvio_apre_il_menu_massimizzato_con_60_lezioni_e_4_comandi()
        Sta(Sub()
                Dim fm = Avvia()
                ' Maximized: the window takes the whole working area of the screen.
                Assert.True(Attendi(Function() fm.Bounds.Size = Screen.PrimaryScreen.WorkingArea.Size))
                Assert.Equal(-1, n_intervento)
                For n = 1 To 60
                    Assert.True(ct(n).Visible)
                    Assert.Equal(CStr(n), ct(n).Text)
                Next
                Assert.Equal({"Spiegazioni", "Obiettivi", "Esiti delle esercitazioni", "Chiudi"},
                             {ct(61).Text, ct(62).Text, ct(63).Text, ct(64).Text})
                Assert.Equal("MATEMATICA 3^ ELEMENTARE (parte prima)", lt(1).Text)
                Assert.False(fm.rtb.Visible)
                fm.Close()
            End Sub)
    End Sub

    <Fact>
    Sub Spiegazioni_mostra_il_testo_e_fa_scorrere_la_riga_poi_lo_nasconde()
        Sta(Sub()
                Dim fm = Avvia()
                Premi(ct(61))
                Assert.True(fm.rtb.Visible)
                Assert.Contains("COME FUNZIONA IL PROGRAMMA", fm.rtb.Text)
                Assert.DoesNotContain("s_spieg", fm.rtb.Text)
                Assert.DoesNotContain("f.i.n.e", fm.rtb.Text)
                Assert.StartsWith("Premere di nuovo", lt(3).Text)
                Assert.True(lt(3).Left < 0)
                ' The timer moves the line right until it stops at its place.
                Assert.True(Attendi(Function() Not fm.timer.Enabled))
                Assert.Equal(CInt(43 * rs), lt(3).Left)
                Premi(ct(61))
                Assert.False(fm.rtb.Visible)
                Assert.StartsWith("Premere il pulsante", lt(3).Text)
                fm.Close()
            End Sub)
    End Sub

    <Fact>
    Sub Tasto_destro_su_una_lezione_mostra_il_suo_obiettivo_finche_e_premuto()
        Sta(Sub()
                Dim fm = Avvia()
                Premi(ct(45), MouseButtons.Right)
                Assert.True(lt(4).Visible)
                Assert.StartsWith("Probabilità", lt(4).Text)
                Assert.Equal(-1, n_intervento)
                Rilascia(ct(45), MouseButtons.Right)
                Assert.False(lt(4).Visible)
                fm.Close()
            End Sub)
    End Sub

    <Fact>
    Sub Chiudi_termina_il_programma()
        ' End stops the whole process, so the program runs on its own, as a user starts it, and
        ' Chiudi is clicked on the screen.
        Dim p = Process.Start(New ProcessStartInfo("mono", "App.exe") With {.UseShellExecute = False})
        Try
            Dim w = Process.Start(New ProcessStartInfo("xdotool", "search --sync --onlyvisible --name ^rtb$") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Assert.True(w.WaitForExit(30000))
            Dim sx = Screen.PrimaryScreen.Bounds.Width / 800, sy = Screen.PrimaryScreen.Bounds.Height / 600
            ' The window is maximized and laid out a while after it shows, on a slow machine
            ' seconds later: Chiudi is clicked until the program ends.
            For i = 1 To 15
                Process.Start("xdotool", String.Format("mousemove {0} {1} click 1", CInt(749 * sx), CInt(585 * sy))).WaitForExit()
                If p.WaitForExit(2000) Then Exit For
            Next
            Assert.True(p.HasExited)
            Assert.Equal(0, p.ExitCode)
        Finally
            If Not p.HasExited Then p.Kill()
        End Try
    End Sub

    <Fact>
    Sub Obiettivi_mostra_gli_obiettivi_li_fa_vedere_in_anteprima_e_torna_al_menu()
        Sta(Sub()
                Dim fm = Avvia()
                Premi(ct(62))
                Assert.Equal(-2, n_intervento)
                Assert.Contains("OBIETTIVI DELLE LEZIONI", fm.rtb.Text)
                Assert.Contains("60 - Misure di lunghezza", fm.rtb.Text)
                Assert.DoesNotContain("f.i.n.e", fm.rtb.Text)
                ' The preview prints rtb's text on one page; the dialog, and any box over it, is
                ' closed after a while.
                Dim testo = ""
                AddHandler fm.PrintDocument1.PrintPage, Sub(o, e) testo = fm.rtb.Text
                Dim chiudi As New Windows.Forms.Timer With {.Interval = 1500}
                AddHandler chiudi.Tick, Sub() Application.OpenForms.Cast(Of Form).Last(Function(x) x.Visible).Close()
                chiudi.Start()
                fm.anteprima.PerformClick()
                chiudi.Stop()
                Assert.Contains("OBIETTIVI DELLE LEZIONI", testo)
                ' stampa after the preview, OK in its dialog: the page goes to the printer.
                Dim lavori = Lavori_stampati()
                Dim alla_stampante = False
                AddHandler fm.PrintDocument1.PrintPage, Sub(o, e) alla_stampante = Not fm.PrintDocument1.PrintController.IsPreview
                Dim ok As New Windows.Forms.Timer With {.Interval = 1000}
                AddHandler ok.Tick, Sub() Application.OpenForms(Application.OpenForms.Count - 1).AcceptButton.PerformClick()
                ok.Start()
                fm.stampa.PerformClick()
                ok.Stop()
                Assert.True(alla_stampante)
                Assert.Equal(lavori + 1, Lavori_stampati())
                ' anteprima after the stampa: the page goes to the preview again, not to the printer.
                chiudi.Start()
                fm.anteprima.PerformClick()
                chiudi.Stop()
                Assert.False(alla_stampante)
                Assert.Equal(lavori + 1, Lavori_stampati())
                fm.rit.PerformClick()
                Assert.Equal(-1, n_intervento)
                Assert.True(ct(60).Visible)
                fm.Close()
            End Sub)
    End Sub

    <Fact>
    Sub Esiti_colora_i_voti_per_fascia_e_torna_al_menu()
        Dim voti = Enumerable.Repeat("", 60).ToArray()
        Dim fasce = {"96", "95", "86", "85", "66", "65", "31", "30"}
        fasce.CopyTo(voti, 0)
        File.WriteAllLines("voti.txt", voti)
        Sta(Sub()
                Dim fm = Avvia()
                Premi(ct(63))
                Assert.Equal(-3, n_intervento)
                Assert.Equal({Color.Yellow, Color.Orange, Color.Orange, Color.GreenYellow, Color.GreenYellow, Color.DarkCyan, Color.DarkCyan, Color.Red, Color.White},
                             Enumerable.Range(1, 9).Select(Function(i) lt(i).BackColor).ToArray())
                Assert.Equal("95", lt(2).Text)
                Assert.Equal("", lt(9).Text)
                ' A left press shows the lesson's goal, a right one its number, until release.
                Premi(lt(2))
                Assert.True(lt(61).Visible)
                Assert.Equal(contenuto(2), lt(61).Text)
                Rilascia(lt(2))
                Assert.False(lt(61).Visible)
                Premi(lt(3), MouseButtons.Right)
                Assert.Equal("3", lt(3).Text)
                Rilascia(lt(3), MouseButtons.Right)
                Assert.Equal("86", lt(3).Text)
                Premi(ct(1))
                Assert.Equal(-1, n_intervento)
                ' A file shorter than the 60 lessons shows what it holds.
                File.WriteAllLines("voti.txt", {"96"})
                Premi(ct(63))
                Assert.Equal(Color.Yellow, lt(1).BackColor)
                Assert.Equal("", lt(2).Text)
                fm.Close()
            End Sub)
        File.Delete("voti.txt")
    End Sub
End Class
