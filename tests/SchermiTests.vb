''' <summary>
''' int00 between the menu and a lesson, the licence screen int_codice with int_istr,
''' and the worksheets int_schede.
''' </summary>
Public Class SchermiTests
    ''' <summary>
    ''' The expected licence code is whatever trova_codice returns for the last two characters of
    ''' the system folder's creation time as text, plus 10, so it is derived on each machine rather
    ''' than fixed.
    ''' </summary>
    Function CodiceGiusto() As Integer
        Return trova_codice(Right(New FileInfo(cartella_sistema()).CreationTime, 2) + 10)
    End Function

    <Fact>
    Sub Lezione_5_apre_int00_che_avvia_la_lezione_e_torna_al_menu()
        Sta(Sub()
                Dim fm = Avvia()
                Premi(ct(5))
                ' Pressing lesson 5 on the menu only reaches int00, with n_intervento 0, while
                ' salva_int keeps 5 so that ct(1) can start that lesson.
                Assert.Equal(0, n_intervento)
                Assert.Equal(5, salva_int)
                Assert.Equal("Inizia l'esercitazione", ct(1).Text)
                Assert.False(ct(4).Visible)
                Premi(ct(1))
                Assert.Equal(5, n_intervento)
                Assert.True(fm.rit.Visible)
                ' Ritorno leaves the lesson through its inizio and comes back to int00.
                fm.rit.PerformClick()
                Assert.Equal(0, n_intervento)
                Assert.Equal("Ritorno al menu", ct(2).Text)
                Premi(ct(2))
                ' Leaving int00 gives -1, and ct(60) showing "60" checks that the menu buttons are
                ' back.
                Assert.Equal(-1, n_intervento)
                Assert.Equal("60", ct(60).Text)
                fm.Close()
            End Sub)
    End Sub

    <Fact>
    Sub Senza_codice_la_lezione_15_chiede_il_codice_che_solo_trova_codice_apre()
        ' The file is deleted first so that no stored code exists and lesson 15 must stop at the
        ' licence screen, -5.
        File.Delete("codice.dll")
        Sta(Sub()
                Dim fm = Avvia()
                Premi(ct(15))
                Assert.Equal(-5, n_intervento)
                Assert.Equal("Numero di identificazione: " & n_identificativo_vero, lt(2).Text)
                Assert.True(lt(2).Visible)
                Premi(ct(1))
                Assert.Equal("Il codice non è esatto.", lt(3).Text)
                ' A code one above the right one is refused: the screen stays at -5 and no file is
                ' written.
                Scrivi(tt(1), CStr(CodiceGiusto() + 1))
                Premi(ct(1))
                Assert.Equal(-5, n_intervento)
                Assert.False(File.Exists("codice.dll"))
                ' The instructions, and their Ritorno back to this screen.
                Premi(ct(3))
                Assert.Equal(-6, n_intervento)
                Assert.Contains("ATTIVARE LE LEZIONI", fm.rtb.Text)
                ' Ritorno on the instructions acts on mouse up, so Rilascia is used, not Premi.
                Rilascia(ct(2))
                Assert.Equal(-5, n_intervento)
                Scrivi(tt(1), CStr(CodiceGiusto()))
                Premi(ct(1))
                Assert.Equal(0, n_intervento)
                Assert.Equal(15, salva_int)
                fm.Close()
            End Sub)
        Try
            ' A code that is accepted is stored as a single Int32 in codice.dll, read back here
            ' after the STA thread has ended.
            Using r As New BinaryReader(File.OpenRead("codice.dll"))
                Assert.Equal(CodiceGiusto(), r.ReadInt32())
            End Using
        Finally
            ' The file is removed even on failure, so later tests start without a licence.
            File.Delete("codice.dll")
        End Try
    End Sub

    <Fact>
    Sub Un_codice_dll_sbagliato_e_cancellato_uno_giusto_apre_la_lezione()
        Try
            ' The stored value is off by 7, so opening lesson 20 deletes the file and falls back
            ' to the licence screen.
            File.WriteAllBytes("codice.dll", BitConverter.GetBytes(CodiceGiusto() + 7))
            Sta(Sub()
                    Dim fm = Avvia()
                    Premi(ct(20))
                    Assert.Equal(-5, n_intervento)
                    Assert.False(File.Exists("codice.dll"))
                    fm.Close()
                End Sub)
            ' With the right value stored, the same press skips the licence screen and goes
            ' straight to int00.
            File.WriteAllBytes("codice.dll", BitConverter.GetBytes(CodiceGiusto()))
            Sta(Sub()
                    Dim fm = Avvia()
                    Premi(ct(20))
                    Assert.Equal(0, n_intervento)
                    Assert.Equal(20, salva_int)
                    fm.Close()
                End Sub)
        Finally
            File.Delete("codice.dll")
        End Try
    End Sub

    <Fact>
    Sub Le_schede_girano_pagina_si_ingrandiscono_e_tornano_a_int00()
        Sta(Sub()
                Dim fm = Avvia()
                ' Lesson 2, then ct(3) on int00, opens its worksheets at -7: page 1 of 5, which
                ' shows picture 4.
                Premi(ct(2))
                Premi(ct(3))
                Assert.Equal(-7, n_intervento)
                Assert.Equal({"1", "5"}, {lt(1).Text, lt(2).Text})
                Assert.Same(sch_ar_picturebox(4).Image, pt(1).Image)
                ' ct(2) turns forward on release to picture 5, and ct(1) turns back.
                Rilascia(ct(2))
                Assert.Equal("2", lt(1).Text)
                Assert.Same(sch_ar_picturebox(5).Image, pt(1).Image)
                Rilascia(ct(1))
                Assert.Equal("1", lt(1).Text)
                Dim larg = pt(1).Width
                Rilascia(pt(1))
                ' Each release on the picture scales its width by 1.35, rounded by CInt.
                Assert.Equal(CInt(larg * 1.35), pt(1).Width)
                ' The preview draws the page: PrintDocument1 prints pt(1)'s picture at -7.
                Dim pagine = 0
                AddHandler fm.PrintDocument1.PrintPage, Sub(o, e) If n_intervento = -7 Then pagine += 1
                ' The preview dialog blocks PerformClick, so a timer closes it after 1.5 s and the
                ' click can return.
                Dim chiudi As New Windows.Forms.Timer With {.Interval = 1500}
                AddHandler chiudi.Tick, Sub() fm.PrintPreviewDialog1.Close()
                chiudi.Start()
                fm.anteprima.PerformClick()
                chiudi.Stop()
                Assert.Equal(1, pagine)
                ' Left on page 2, then lesson 5's worksheet: it opens on its own page 1 of 1.
                Rilascia(ct(2))
                fm.rit.PerformClick()
                Assert.Equal(0, n_intervento)
                Premi(ct(2))
                Premi(ct(5))
                Premi(ct(3))
                ' The page left at 2 does not carry over: lesson 5's worksheet starts at page 1 of
                ' 1, on picture 11.
                Assert.Equal({"1", "1"}, {lt(1).Text, lt(2).Text})
                Assert.Same(sch_ar_picturebox(11).Image, pt(1).Image)
                fm.Close()
            End Sub)
    End Sub
End Class
