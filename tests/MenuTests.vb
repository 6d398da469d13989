''' <summary>
''' Jobs 1 to 4: the start on the menu int_1, Spiegazioni, a lesson's goal, Chiudi.
''' </summary>
Public Class MenuTests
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
            Dim w = Process.Start(New ProcessStartInfo("xdotool", "search --sync --onlyvisible --name ^rtb$") With {.UseShellExecute = False})
            Assert.True(w.WaitForExit(30000))
            Thread.Sleep(2000)
            Dim sx = Screen.PrimaryScreen.Bounds.Width / 800, sy = Screen.PrimaryScreen.Bounds.Height / 600
            Process.Start("xdotool", String.Format("mousemove {0} {1} click 1", CInt(749 * sx), CInt(585 * sy))).WaitForExit()
            Assert.True(p.WaitForExit(10000))
            Assert.Equal(0, p.ExitCode)
        Finally
            If Not p.HasExited Then p.Kill()
        End Try
    End Sub
End Class
