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
End Module
