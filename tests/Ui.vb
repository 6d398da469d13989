''' <summary>
''' Runs the program's own form f as the modules reach it, and raises mouse events on its controls.
''' </summary>
Public Module Ui
    ''' <summary>
    ''' Runs body on a new STA thread, with a fresh default instance of f, and rethrows its failure.
    ''' </summary>
    Sub Sta(body As Action)
        Dim err As Exception = Nothing
        Dim t As New Thread(Sub()
                                Try
                                    body()
                                Catch ex As Exception
                                    err = ex
                                End Try
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        t.Join()
        If err IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(err).Throw()
    End Sub

    ''' <summary>
    ''' The default instance of f that the modules call "f", shown: f_Load runs entrata.partenza.
    ''' </summary>
    Function Avvia() As f
        Dim my = GetType(f).Assembly.GetType("My.MyProject")
        Dim forms = my.GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
        Dim fm = CType(forms.GetType().GetProperty("f").GetValue(forms), f)
        fm.Show()
        Return fm
    End Function

    Sub Premi(c As Control, Optional tasto As MouseButtons = MouseButtons.Left)
        Evento(c, "OnMouseDown", New MouseEventArgs(tasto, 1, 1, 1, 0))
    End Sub

    Sub Rilascia(c As Control, Optional tasto As MouseButtons = MouseButtons.Left)
        Evento(c, "OnMouseUp", New MouseEventArgs(tasto, 1, 1, 1, 0))
    End Sub

    Sub Evento(c As Control, metodo As String, e As EventArgs)
        GetType(Control).GetMethod(metodo, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {e})
    End Sub

    ''' <summary>
    ''' A key as the keyboard gives it to the control that has the focus: Enter through the key
    ''' processing that runs up to the form, any other key as KeyDown and KeyPress.
    ''' </summary>
    Sub Tasto(fm As f, ch As Char)
        Dim c = fm.ActiveControl
        If ch = vbCr Then
            c.PreProcessMessage(Message.Create(c.Handle, &H100, New IntPtr(Keys.Enter), IntPtr.Zero))
        Else
            Evento(c, "OnKeyDown", New KeyEventArgs(AscW(Char.ToUpper(ch))))
            Evento(c, "OnKeyPress", New KeyPressEventArgs(ch))
        End If
    End Sub

    ''' <summary>
    ''' Lets the timers tick until cond holds or ms pass.
    ''' </summary>
    Function Attendi(cond As Func(Of Boolean), Optional ms As Integer = 5000) As Boolean
        Dim fine = Date.Now.AddMilliseconds(ms)
        Do Until cond() OrElse Date.Now > fine
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return cond()
    End Function
End Module

Public Module Lezione
    ''' <summary>
    ''' Opens lesson n as int00 does, behind the licence check, and presses Inizio.
    ''' </summary>
    Function ApriLezione(n As Integer) As f
        Dim fm = Avvia()
        scarica_tutto()
        salva_int = n : n_intervento = n
        comincia()
        fm.inizio.PerformClick()
        Return fm
    End Function

    ''' <summary>
    ''' Drags c with the pointer onto the centre of dest.
    ''' </summary>
    Sub Trascina(c As Control, dest As Control)
        Cursor.Position = c.PointToScreen(New Point(c.Width \ 2, c.Height \ 2))
        Premi(c)
        Cursor.Position = dest.PointToScreen(New Point(dest.Width \ 2, dest.Height \ 2))
        Evento(c, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 1, 1, 0))
        Rilascia(c)
    End Sub

    Sub Clic(c As Control)
        Premi(c)
        Rilascia(c)
    End Sub

    ''' <summary>
    ''' Types testo into c, one key press a character.
    ''' </summary>
    Sub Scrivi(c As Control, testo As String)
        For Each ch In testo
            Evento(c, "OnKeyPress", New KeyPressEventArgs(ch))
        Next
    End Sub

    ''' <summary>
    ''' Digits and signs typed on the grid of p_operaz, on f.ok, which holds the focus, as Mono gives
    ''' them on the Italian keyboard: keydown with the code of the key's place on a US keyboard,
    ''' then the character. "=" is typed with the key of "+", which gives it where it is due.
    ''' </summary>
    Sub Tasti(fm As f, s As String)
        For Each ch In s
            Dim k = If(ch = "-"c, Keys.OemQuestion, If(ch = "+"c Or ch = "="c, Keys.OemCloseBrackets, Keys.D0 + Val(ch)))
            Evento(fm.ok, "OnKeyDown", New KeyEventArgs(k))
            Evento(fm.ok, "OnKeyPress", New KeyPressEventArgs(If(ch = "="c, "+"c, ch)))
        Next
    End Sub

    ' The times tables against the clock (lessons 18, 28, 48, 58): the products typed in the yellow boxes tt(1..10),
    ' exercise 2 on the on-screen digits ct(1..10) ("0".."9"); one wrong digit first.
    Sub Tabellina(n As Integer)
        File.Delete("voti.txt")
        Sta(Sub()
                Dim fm = ApriLezione(n)
                Scrivi(tt(1), "0"c)
                Assert.Equal("Sbagliato", fm.esatto.Text)
                Assert.Equal("95", fm.punti.Text)
                For es = 1 To 6
                    Assert.Equal(es, esercx)
                    For k = 1 To 10
                        Dim x = tt(k).Text.Split("x"c, "="c)
                        For Each ch In CStr(x(0) * x(1))
                            If es = 2 Then Premi(ct(AscW(ch) - 47)) Else Scrivi(tt(k), ch)
                        Next
                    Next
                    If es < 6 Then fm.inizio.PerformClick()
                Next
                Lascia(fm)
            End Sub)
        Assert.Equal("95", File.ReadAllLines("voti.txt")(n - 1))
    End Sub

    ''' <summary>
    ''' The lesson is at Fine; Ritorno leaves it for int00.
    ''' </summary>
    Sub Lascia(fm As f)
        Assert.Equal("Fine", fm.inizio.Text)
        fm.rit.PerformClick()
        Assert.Equal(0, n_intervento)
        fm.Close()
    End Sub
End Module
