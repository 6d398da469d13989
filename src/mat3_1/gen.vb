Namespace mat3_1
''' <summary>
''' The engine that every screen runs through: the record of the last event, the position grids,
''' the unloading of the board and the moves from card to card, exercise to exercise and screen
''' to screen.
''' </summary>
Module gen
    Public Const SM_CXSCREEN As Integer = 0
    Public Const SM_CYSCREEN As Integer = 1

    ' The last event, as the handlers wrote it. It stays until the next event or a reset, so the
    ' screens called again through ritorno still read it.
    Private r_tasto, r_sorgente, r_numero, r_x, r_y, r_evento, r_cod_tasto, r_car As Object

    ''' <summary>
    ''' The screen size; GetSystemMetrics of User32 is not there outside Windows.
    ''' </summary>
    Public Function GetSystemMetrics(ByVal nIndex As Integer) As Integer
        If nIndex = SM_CXSCREEN Then Return Screen.PrimaryScreen.Bounds.Width
        Return Screen.PrimaryScreen.Bounds.Height
    End Function

    ''' <summary>
    ''' With scrivi True it records one event: mouse button (1 left, 2 right), source ("c", "l",
    ''' "t", "im", "inizio", "ok", ...), slot number, x, y, event name, KeyCode and character code.
    ''' Otherwise it returns the one value whose read flag is True; azzera clears the record.
    ''' key, ware and flag_inizio read the source, as l_sorgente does.
    ''' </summary>
    Public Function memorizza(Optional scrivi = Nothing, Optional tasto = Nothing, Optional sorgente = Nothing,
                              Optional numero = Nothing, Optional x = Nothing, Optional y = Nothing,
                              Optional libero = Nothing, Optional l_tasto = Nothing, Optional l_numero = Nothing,
                              Optional l_x = Nothing, Optional l_y = Nothing, Optional l_sorgente = Nothing,
                              Optional evento = Nothing, Optional l_evento = Nothing, Optional cod_tasto = Nothing,
                              Optional l_cod_tasto = Nothing, Optional car = Nothing, Optional l_car = Nothing,
                              Optional azzera = Nothing, Optional key = Nothing, Optional ware = Nothing,
                              Optional flag_inizio = Nothing) As Object
        If scrivi = True Then
            r_tasto = tasto : r_sorgente = sorgente : r_numero = numero : r_x = x : r_y = y
            r_evento = evento : r_cod_tasto = cod_tasto : r_car = car
            Return Nothing
        End If
        If azzera = True Then
            r_tasto = Nothing : r_sorgente = Nothing : r_numero = Nothing : r_x = Nothing
            r_y = Nothing : r_evento = Nothing : r_cod_tasto = Nothing : r_car = Nothing
            Return Nothing
        End If
        If l_tasto = True Then Return r_tasto
        If l_numero = True Then Return r_numero
        If l_x = True Then Return r_x
        If l_y = True Then Return r_y
        If l_sorgente = True Or key = True Or ware = True Or flag_inizio = True Then Return r_sorgente
        If l_evento = True Then Return r_evento
        If l_cod_tasto = True Then Return r_cod_tasto
        If l_car = True Then Return r_car
        Return Nothing
    End Function

    ''' <summary>
    ''' Left edges of a grid of righe by colonne, row by row: calc_posx(43, 70, 2, 3) gives
    ''' 43, 113, 183, 43, 113, 183.
    ''' </summary>
    Public Function calc_posx(pos, larg, largi, sp) As Integer()
        Dim r(largi * sp - 1) As Integer
        For i = 0 To UBound(r) : r(i) = pos + (i Mod sp) * larg : Next
        Return r
    End Function

    ''' <summary>
    ''' Top edges of the same grid: calc_posy(179, 60, 2, 3) gives 179, 179, 179, 239, 239, 239.
    ''' </summary>
    Public Function calc_posy(pos, larg, largi, sp) As Integer()
        Dim r(largi * sp - 1) As Integer
        For i = 0 To UBound(r) : r(i) = pos + (i \ sp) * larg : Next
        Return r
    End Function

    ''' <summary>
    ''' Left edges column by column (the beads of the abacus: righe beads on each of colonne rods).
    ''' </summary>
    Public Function calc2_posx(pos, larg, righe, colonne) As Integer()
        Dim r(righe * colonne - 1) As Integer
        For i = 0 To UBound(r) : r(i) = pos + (i \ righe) * larg : Next
        Return r
    End Function

    ''' <summary>
    ''' Top edges column by column; the beads pile up from pos.
    ''' </summary>
    Public Function calc2_posy(pos, larg, righe, colonne) As Integer()
        Dim r(righe * colonne - 1) As Integer
        For i = 0 To UBound(r) : r(i) = pos - (i Mod righe) * larg : Next
        Return r
    End Function

    ''' <summary>
    ''' Hides every control of the exercise board, so the p_ routines fill it again from slot 1.
    ''' </summary>
    Public Sub scarica_es()
        For Each gruppo As Object() In {ct, lt, l1_t, l2_t, l3_t, op_t, pt, p1_t, p2_t, tt, t1_t, t2_t, t3_t, t4_t, t5_t, pat, lin_t, elliss_t, s1_t, st}
            For Each ctl In gruppo
                If ctl IsNot Nothing Then ctl.Visible = False
            Next
        Next
        ' p_sh counts the lines in use by their tag, so the next board draws from lin_t(1).
        For i = 1 To 10 : lin_t(i).Tag = Nothing : Next
        f.rtb.Visible = False
        f.p.Visible = False
    End Sub

    ''' <summary>
    ''' Unloads the whole screen before the next one is built: every control of f hidden, the
    ''' timers stopped and the background cleared.
    ''' </summary>
    Public Sub scarica_tutto()
        scarica_es()
        For Each c As Control In f.Controls
            c.Visible = False
        Next
        f.timer.Enabled = False
        f.temporizz.Enabled = False
        f.temporizz2.Enabled = False
        f.Timer1.Enabled = False
        f.BackgroundImage = Nothing
    End Sub

    ''' <summary>
    ''' Moves on as the inizio button says: "Continua" to the next card, on the same board;
    ''' "Procedi" to the first card of the next exercise, on a cleared board; at "Fine" the lesson
    ''' is over and nothing moves.
    ''' </summary>
    Public Sub fine()
        ' The cursor of the column operations stays with the card it is left on.
        f.curs.Visible = False
        If f.inizio.Text = "Fine" Then Exit Sub
        If f.inizio.Text = "Procedi" Then
            esercx = esercx + 1
            ne = 1
            scarica_es()
        Else
            ne = ne + 1
        End If
        sotto_es = 1
        ritorno()
    End Sub

    ''' <summary>
    ''' A wrong answer: "Sbagliato", and the points of val are taken off.
    ''' </summary>
    Public Sub errore()
        Beep()
        f.esatto.Text = "Sbagliato"
        f.esatto.Visible = True
        f.temporizz2.Enabled = True
        f.punti.Text = f.punti.Text - f.val.Text
    End Sub

    ''' <summary>
    ''' A right answer.
    ''' </summary>
    Public Sub esatto()
        f.esatto.Text = "Esatto"
        f.esatto.Visible = True
        f.temporizz2.Enabled = True
    End Sub

    ''' <summary>
    ''' The Ritorno button: a lesson and the worksheets leave through their own inizio, which
    ''' sets n_intervento to 0 (the screen before the lesson); the other screens go back to the
    ''' menu. The screen chosen then opens.
    ''' </summary>
    Public Sub chiudi()
        If n_intervento > 0 Or n_intervento = -7 Then
            Dim nome = If(n_intervento = -7, "int_schede", "int" & Format(n_intervento, "00"))
            GetType(gen).Assembly.GetTypes().First(Function(t) t.Name = nome).GetMethod("inizio").Invoke(Nothing, Nothing)
        Else
            scarica_tutto()
            n_intervento = -1
        End If
        comincia()
    End Sub

    ''' <summary>
    ''' Colours the picture pt(index).
    ''' </summary>
    Public Sub evid_im(index, colore)
        pt(index).BackColor = colore
    End Sub

    ''' <summary>
    ''' Backgrounds above 10 come from the image store: sf is its slot.
    ''' </summary>
    Public Sub sfondo_panel(sf)
        f.BackgroundImage = mag_imm_picturebox(sf).Image
    End Sub

    ''' <summary>
    ''' The system folder whose date anchors the licence code; where the system names none (Mono
    ''' outside Windows gives ""), the folder of the runtime's own library.
    ''' </summary>
    Public Function cartella_sistema() As String
        If Environment.SystemDirectory <> "" Then Return Environment.SystemDirectory
        Return IO.Path.GetDirectoryName(GetType(Object).Assembly.Location)
    End Function

    ''' <summary>
    ''' The code that unlocks lessons 11 to 60 on the machine whose date number is anch_c.
    ''' </summary>
    Public Function trova_codice(anch_c) As Integer
        Return ((anch_c * 7919 + 4241) Mod 9973) * 1000 + (anch_c * 37) Mod 997
    End Function
End Module
End Namespace
