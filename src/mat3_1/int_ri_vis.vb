' Builds a maximized screen of 60 grade labels and responds to mouse events on them. prep_int
' resets the exercise counters and calls prep_intervento. prep_intervento creates the controls,
' loads voti.txt into pagella2 and the labels, and colours each label by its value. ritorno_int
' sends each later event through ritorno to esercizio01. That handler shows the label's content in
' lt(61), or briefly shows the label's own number, until the matching mouseup. elimina removes one
' entry from nomial and pagella by shifting the later entries down.
Imports System.IO.File
Namespace mat3_1
Module int_ri_vis


#Region "preparazione"

    ''' <summary>
    ''' Sets the counters so that esercx, ne, sotto_es and sotto_sotto_es all start at 1. These are
    ''' the values the Select Case branches in ritorno and esercizio01 test, so routing begins at
    ''' the first branch.
    ''' </summary>
    Sub prep_int()

        eserc(1) = 1
        eserc(2) = 1
        eserc(3) = 8
        eserc(4) = 8
        eserc(5) = 8
        eserc(6) = 1
        eserc(7) = 1
        eserc(8) = 0
        eserc(9) = 0
        eserc(10) = 4

        eserc(11) = 0
        eserc(12) = 0
        ult_eserc = 1
        esercx = 1
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1
        numi = 0

        prep_intervento()
    End Sub
#End Region
#Region "ritorno"
    Sub ritorno_int()
        ritorno()

    End Sub

#End Region
#Region "categoria ln1"


    Private Sub ritorno()
        ' Right after prep_int both values are 1, so the counter shows 0.
        f.conta_es.text = (ult_eserc - esercx)
        ' Only case 1 does any work. For any other esercx, events just update the counter above.
        Select Case esercx
            Case 1
                esercizio01()

            Case 2

            Case 3

            Case 4

            Case 5

            Case 6


            Case 7


            Case 8


            Case 9


            Case 10


            Case 11

            Case 12

        End Select
    End Sub

    Private Sub esercizio01()
        ' Each value is read through a different optional argument of memorizza. The same position
        ' is read again below for the event.
        Dim sorgente = memorizza(, , , , , , , , , , , True)
        Dim numero = memorizza(, , , , , , , , True)
        Dim evento = memorizza(, , , , , , , , , , , , , True)
        Dim tasto
        ' Static keeps the text saved on mousedown until the matching mouseup call. There is one
        ' slot for all labels, so a second mousedown before the mouseup overwrites it.
        Static temp_testo_input

        ' Button 1 ("c") clears n_intervento and restarts through comincia.
        If sorgente = "c" And numero = 1 Then
            ' n_intervento is set to -1 before scarica_tutto and comincia run.
            n_intervento = -1
            scarica_tutto()

            comincia()
        End If
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If sorgente = "l" Then
                            tasto = memorizza(, , , , , , , True)
                            evento = memorizza(, , , , , , , , , , , , , True)
                            ' On mousedown, tasto 1 shows lt(61) with contenuto(numero). Tasto 2
                            ' saves the label's text and shows its index instead.
                            If evento = "mousedown" Then


                                If tasto = 1 Then
                                    lt(61).Visible = True
                                    lt(61).text = contenuto(numero)
                                End If

                                If tasto = 2 Then
                                    temp_testo_input = (lt(numero).text)
                                    lt(numero).text = numero
                                End If

                            End If

                            ' On mouseup, each mousedown action is undone: lt(61) is hidden for
                            ' tasto 1, and the saved text is put back for tasto 2.
                            If evento = "mouseup" Then

                                If tasto = 1 Then
                                    lt(61).Visible = False
                                End If
                                If tasto = 2 Then
                                    lt(numero).text = temp_testo_input
                                End If
                            End If

                        End If

                End Select

        End Select
    End Sub
#End Region
#Region "elimina"
    ''' <summary>
    ''' Names move from index a to a-1, and pagella rows move from a+1 to a. For example,
    ''' eliminato=3 copies nomial(3..9) into nomial(2..8) and pagella rows 4..10 into rows 3..9.
    ''' </summary>
    Sub elimina(eliminato)
        For a = eliminato To 9
            nomial(a - 1) = nomial(a)
            For b = 1 To 60
                pagella(a, b) = pagella(a + 1, b)
            Next
        Next
        ' The freed last name slot and all 60 cells of pagella row 10 are then cleared.
        nomial(9) = Nothing
        For a = 1 To 60
            pagella(10, a) = 0
        Next
    End Sub
#End Region
    ' =====================
    ' PREP_INTERVENTO: azioni da svolgere prima dell'inizio dell'intervento grafico
    ' =====================
    Private Sub prep_intervento()
        f.Show()
        f.WindowState = FormWindowState.Maximized



        '-----------------------------------------------------------------------------
        Dim dimensione_font = {2}
        ' Each setting is a one-element array, with one entry per control passed to p_l, p_c and
        ' p_l_trasp.
        Dim assex3 = {1}
        Dim forec3 = {Color.Black}
        Dim stile3 = {New Font("arial", 18 * rsh, FontStyle.Bold)}
        Dim lung1 = {70}
        Dim alt1 = {40}

        Dim x888 = calc_posx(43, 71, 6, 10)
        Dim y888 = calc_posy(270, 41, 6, 10)

        Dim backcolor6 = {Color.White}
        Dim testo6 = {""}
        p_l(alt1, lung1, testo6, x888, y888, backcolor6, stile3, dimensione_font, assex3, forec3)
        '-----------------------------------------------------------------------------
        stile3 = {New Font("arial", 10 * rsh, FontStyle.Bold)}
        lung1 = {99}
        alt1 = {28}
        Dim x10 = {700}
        Dim y10 = {571}


        Dim backcolor9 = {Color.DarkGray}
        Dim testo9 = {"Ritorno"}
        p_c(alt1, lung1, testo9, x10, y10, backcolor9, stile3)
        '-----------------------------------------------------------------------------

        alt1 = {70}
        lung1 = {750}
        x10 = {25}
        y10 = {520}
        Dim colore7 = {Color.Transparent}
        Dim forec4 = {Color.White}
        Dim testo8 = {""}
        Dim assey4 = {1}
        Dim assex4 = {0}

        stile3 = {New Font("arial", 12 * rsh, FontStyle.Bold)}
        p_l_trasp(alt1, lung1, testo8, x10, y10, stile3, assey4, assex4, colore7, forec4)

        '-----------------------------------------------------------------------------

        f.porta_cons.Height = 220 * rsh
        f.porta_cons.Width = 780 * rs
        f.porta_cons.Top = 20 * rsh
        f.porta_cons.Left = 5 * rs
        f.porta_cons.Font = New Font("arial", 12 * rsh)
        f.porta_cons.AutoSize = False
        f.porta_cons.BorderStyle = BorderStyle.None
        f.porta_cons.BackColor = Color.Transparent
        f.porta_cons.ForeColor = Color.Black
        f.porta_cons.Visible = (True)
        f.porta_cons.Enabled = True
        f.porta_cons.Text = (spieg_ri_vis2)

        f.sfondo.Height = 608 * rsh
        f.sfondo.Width = 808 * rs
        f.sfondo.Left = -4 * rs
        f.sfondo.Top = -6 * rsh
        f.sfondo.Image = mag_imm.PictureBox3.Image
        f.sfondo.SizeMode = PictureBoxSizeMode.Normal
        f.sfondo.Visible = (False)
        f.sfondo.Enabled = (False)

        ' The relative path is resolved against the current working directory. If the file is
        ' missing, the labels keep their text.
        Dim percorso2 As String = "voti.txt"
        If Exists(percorso2) Then
            Dim voto2 As String() = ReadAllLines(percorso2)
            ' Math.Min reads at most 60 lines. An empty file gives an upper bound of -1, so the
            ' loop body never runs.
            For a = 0 To Math.Min(59, voto2.Length - 1)
                pagella2(a) = (voto2(a))
            Next
            For a = 0 To Math.Min(59, voto2.Length - 1)
                lt(a + 1).text = voto2(a)
            Next
        End If

        ' Blank labels get -200 so that the numeric comparisons below do not have to convert an
        ' empty string.
        For a = 1 To 60
            If lt(a).text = "" Then
                lt(a).text = -200
            End If
        Next
        ' A text of 90 fails the tests above 95, then passes 96 > 90 > 85 and turns orange. A
        ' value of 20 turns red.
        For a = 1 To 60
            If lt(a).text > 95 Then lt(a).BackColor = Color.Yellow
            If lt(a).text < 96 And lt(a).text > 85 Then lt(a).BackColor = Color.Orange
            If lt(a).text < 86 And lt(a).text > 65 Then lt(a).BackColor = Color.GreenYellow
            If lt(a).text < 66 And lt(a).text > 30 Then lt(a).BackColor = Color.DarkCyan
            If lt(a).text < 31 Then lt(a).BackColor = Color.Red
            If lt(a).text = -200 Then
                lt(a).BackColor = Color.White
                lt(a).text = ""

            End If
        Next

    End Sub
End Module
End Namespace
