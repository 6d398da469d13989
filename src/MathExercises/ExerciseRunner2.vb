Namespace MathExercises
''' <summary>
''' Holds the exercises of one intervention and the public entry points that reach them. Shared
''' globals select the current exercise (esercx), its variant (ne) and its sub-step (sotto_es), and
''' ritorno dispatches on esercx.
''' </summary>
Module int05
  ''' <summary>
  ''' Only variants 1 to 4 run. On sub-step 1 it builds the scene when memorizza reports "inizio".
  ''' On later sub-steps it only sets up the answer check again, so nothing is redrawn.
  ''' </summary>
  Private Sub esercizio01() 'definizione sottoinsieme
    ' Any other ne leaves without drawing anything. Every If chain below therefore sets its
    ' variable in one of exactly four cases.
    If ne <> 1 And ne <> 2 And ne <> 3 And ne <> 4 Then Exit Sub
    Select Case sotto_es
      Case 1
        Dim sorgente
        Dim evento

        sorgente = memorizza(, , , , , , , , , , , True)
        evento = memorizza(, , , , , , , , , , , , , True)

        ' When sorgente is not "inizio", sub-step 1 does nothing at all. This keeps the scene from
        ' being rebuilt on every call.
        If sorgente = "inizio" Then
          scarica_es()
          Dim messaggio_1$ = "", messaggio_2
          ' Variant 1 gets the long first-time instruction. Variants 2 to 4 get the shorter one
          ' from the next line.
          If ne = 1 Then messaggio_1 = "Dall'insieme dei blocchi logici gialli è stato formato il sottoinsieme B. Come possiamo definirlo? Completa la frase scritta in fondo (leggi le spiegazioni a fianco)."
          If ne > 1 Then messaggio_1 = "Definisci il sottoinsieme B completando la frase del cartellino giallo."
          messaggio_2 = "I blocchi logici possono essere di diversa grandezza (grandi e piccoli), di diversa forma (rettangolare, quadrata, circolare, triangolare), di diverso spessore (grossi, sottili). Scrivi nel cartelino la caratteristica del sottoinsieme e poi premi Invio."
          ' Variant 2 adds colour to the listed attributes because its expected answer, "rossi",
          ' is a colour. The default text names only size, shape and thickness.
          If ne = 2 Then messaggio_2 = "I blocchi logici possono essere di diversa grandezza (grandi e piccoli), di diversa forma (rettangolare, quadrata, circolare, triangolare), di diverso spessore (grossi, sottili), di diverso colore (giallo, rosso, blu). Scrivi nel cartelino la caratteristica del sottoinsieme e poi premi Invio."
          p_cons8(messaggio_1, 80, 12, 12, 0, True, messaggio_2, 3)

          ' y2 and alt2 start at 0 but cannot stay 0, because the guard limits ne to 1 to 4 and
          ' each value is assigned below.
          Dim y2 = 0, alt2 = 0
          Dim x1
          x1 = 10
          Dim x2 = 90
          Dim y1 = 100
          ' Variant 4 uses a larger y2 and a smaller alt2 than variants 1–3.
          If ne = 1 Then y2 = 300
          If ne = 2 Then y2 = 284
          If ne = 3 Then y2 = 284
          If ne = 4 Then y2 = 370
          Dim alt1 = 445
          If ne = 1 Then alt2 = 180
          If ne = 2 Then alt2 = 180
          If ne = 3 Then alt2 = 180
          If ne = 4 Then alt2 = 100
          Dim larg1 = 530
          Dim larg2 = 355
          Dim colore_ins1 = Color.Red
          Dim colore_intorno = Color.Black
          Dim sp_intorno = 4
          p_2elliss(x1, x2, y1, y2, alt1, alt2, larg1, larg2, colore_ins1, colore_intorno, sp_intorno)

          Dim altezza_init
          ' With ne = 4 the label sits at 420 instead of 350. This follows the lower second
          ' ellipse (y2 370 instead of 284 or 300).
          If ne < 4 Then altezza_init = 350
          If ne = 4 Then altezza_init = 420
          p_nome_ins(60, 150, 90, altezza_init, Color.Magenta)

          Dim dx() As Integer, dy() As Integer, pos_x_blocc, pos_y_blocc
          Dim prop_blocc() As Double
          Dim lista_blocc() As Integer
          ReDim dx(0)
          ReDim dy(0)
          pos_x_blocc = calc_posx(150, 68, 4, 4)
          pos_y_blocc = calc_posy(170, 90, 4, 4)
          ReDim prop_blocc(0)
          prop_blocc(0) = 0.75
          ' Each variant's list holds 16 block numbers. Since ne is 1 to 4 here, lista_blocc is
          ' always assigned before p_blocc_log uses it.
          If ne = 1 Then
            lista_blocc = {31, 32, 33, 34, 35, 36, 37, 38, 55, 56, 57, 58, 59, 60, 61, 62}
          End If
          If ne = 2 Then
            lista_blocc = {31, 32, 37, 38, 55, 56, 61, 62, 39, 40, 45, 46, 63, 64, 69, 70}
          End If
          If ne = 3 Then
            lista_blocc = {31, 32, 39, 40, 55, 56, 63, 64, 37, 38, 45, 46, 61, 62, 69, 70}
          End If
          If ne = 4 Then
            lista_blocc = {32, 33, 34, 40, 41, 42, 56, 57, 58, 64, 65, 66, 35, 39, 55, 67}
          End If
          p_blocc_log(dx, dy, pos_x_blocc, pos_y_blocc, prop_blocc, lista_blocc)

          Dim col_cartellino = {Color.Black}
          Dim font_cartellino = {New Font("arial", 18 * rsh, FontStyle.Bold)}
          Dim larg = {540}
          Dim alt = {40}
          Dim x = {5}
          Dim y = {550}
          Dim colore_ins_cartellino = {Color.Yellow}
          Dim ins_cartellino = {" B è il sottoinsieme dei blocchi logici ........"}
          p_t(alt, larg, ins_cartellino, x, y, colore_ins_cartellino, col_cartellino, font_cartellino)

          ' Collapses the selection of tt(1) to position 0, length 0, before the label check is
          ' attached to it.
          tt(1).select(0, 0)

          Dim et As String = ""
          If ne = 1 Then et = "piccoli"
          If ne = 2 Then et = "rossi"
          If ne = 3 Then et = "sottili"
          If ne = 4 Then et = "quadrati"
          att_scrivi_etich_mezzo_t(et, tt(1), ".", 7, False)

        End If

      ' Choose(ne, ...) returns the ne-th word, so ne = 3 gives "sottili". It would return Nothing
      ' outside 1 to 4, but the guard at the top rules that out.
      Case Is > 1
        att_scrivi_etich_mezzo_t(Choose(ne, "piccoli", "rossi", "sottili", "quadrati"), tt(1), ".", 7, False)

    End Select

  End Sub
  
  ''' <summary>
  ''' Follows the same pattern as esercizio01, but the pupil drags blocks into the subset instead of
  ''' typing a word.
  ''' </summary>
  Private Sub esercizio02() 'forma sottoinsieme
    If ne <> 1 And ne <> 2 And ne <> 3 And ne <> 4 Then Exit Sub
    Select Case sotto_es
      Case 1 'spostamento
        Dim sorgente
        Dim evento
        sorgente = memorizza(, , , , , , , , , , , True)
        evento = memorizza(, , , , , , , , , , , , , True)
        If sorgente = "inizio" Then
          scarica_es()
          Dim messaggio$
          If ne = 1 Then messaggio = "Forma il sottoinsieme dei blocchi piccoli."
          If ne = 2 Then messaggio = "Forma il sottoinsieme dei blocchi rossi."
          If ne = 3 Then messaggio = "Forma il sottoinsieme dei blocchi sottili."
          If ne = 4 Then messaggio = "Forma il sottoinsieme dei blocchi triangolari."
          p_cons8(messaggio, 80, 18, 12, 2, True, spieg_spost_im_ins1_ok, 3)
          Dim x1
          x1 = 10
          Dim x2
          x2 = 125
          Dim y1
          y1 = 100
          Dim y2
          y2 = 365
          Dim diametro
          diametro = 485
          Dim altezza
          altezza = 175
          Dim larg1
          larg1 = 545
          Dim diametro_ins2
          diametro_ins2 = 300
          Dim colore_ins1
          colore_ins1 = Color.Red
          Dim colore_intorno
          colore_intorno = Color.Black
          Dim sp_intorno
          sp_intorno = 4
        
          p_2elliss(x1, x2, y1, y2, diametro, altezza, larg1, diametro_ins2, colore_ins1, colore_intorno, sp_intorno)
         
          altezza = 420
          p_nome_ins(80, 150, 100, altezza, Color.Magenta)


          Dim dx() As Integer, dy() As Integer, pos_x_blocc, pos_y_blocc
          Dim prop_blocc() As Double
          ' lista_blocc(7) declares 8 slots, indexes 0 to 7, so UBound gives 7 and the loop fills
          ' all 8 slots.
          Dim lista_blocc(7)

          ReDim dx(0)
          ReDim dy(0)

          pos_x_blocc = calc_posx(150, 70, 2, 4)
          pos_y_blocc = calc_posy(190, 65, 2, 4)
          ReDim prop_blocc(0)
          prop_blocc(0) = 0.65
          For a = 0 To UBound(lista_blocc, 1)
            lista_blocc(a) = 31 + a * 2
          Next
          p_blocc_log(dx, dy, pos_x_blocc, pos_y_blocc, prop_blocc, lista_blocc)

          Dim lista_blocc2(15), pos_x_blocc2, pos_y_blocc2
          ' ReDim without Preserve discards whatever dx and dy held after the first call. The
          ' second group of blocks then starts from a single zero element, like the first.
          ReDim dx(0)
          ReDim dy(0)
          pos_x_blocc2 = calc_posx(30, 65, 2, 8)
          pos_y_blocc2 = calc_posy(310, 50, 2, 8)
          ' For a = 15 the last value is 47 + 30 = 77. The numbers stay odd and never overlap the
          ' first list.
          For a = 0 To UBound(lista_blocc2, 1)
            lista_blocc2(a) = 47 + a * 2
          Next
          ReDim prop_blocc(0)
          prop_blocc(0) = 0.65
          p_blocc_log(dx, dy, pos_x_blocc2, pos_y_blocc2, prop_blocc, lista_blocc2)

          ' The 24 equals the 8 blocks from lista_blocc (31, 33 … 45) plus the 16 from lista_blocc2
          ' (47, 49 … 77) placed above. Each list names the blocks that belong in the subset for
          ' that variant.
          If ne = 1 Then att_spost_im_ins1_ok({13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24}, 24)
          If ne = 2 Then att_spost_im_ins1_ok({5, 6, 7, 8, 17, 18, 19, 20}, 24)
          If ne = 3 Then att_spost_im_ins1_ok({3, 4, 7, 8, 11, 12, 15, 16, 19, 20, 23, 24}, 24)
          If ne = 4 Then att_spost_im_ins1_ok({2, 4, 6, 8, 10, 12, 14, 16, 18, 20, 22, 24}, 24)

        End If
      Case Is > 1
        If ne = 1 Then att_spost_im_ins1_ok({13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24}, 24)
        If ne = 2 Then att_spost_im_ins1_ok({5, 6, 7, 8, 17, 18, 19, 20}, 24)
        If ne = 3 Then att_spost_im_ins1_ok({3, 4, 7, 8, 11, 12, 15, 16, 19, 20, 23, 24}, 24)
        If ne = 4 Then att_spost_im_ins1_ok({2, 4, 6, 8, 10, 12, 14, 16, 18, 20, 22, 24}, 24)
    End Select

  End Sub

  ''' <summary>
  ''' Has no body. ritorno reaches it only when esercx is 3, and prep_int gives exercises 3 to 12 a
  ''' count of 0.
  ''' </summary>
  Private Sub esercizio03()
    
  End Sub

  Private Sub esercizio04()

  End Sub

  Private Sub esercizio05()

  End Sub

  Private Sub esercizio06()
    
  End Sub

  Private Sub esercizio07()

  End Sub
 
  Private Sub esercizio08()

  End Sub

  Private Sub esercizio09()
   
  End Sub

  Private Sub esercizio10()

  End Sub

  Private Sub esercizio11()

  End Sub
  Private Sub esercizio12()

  End Sub

  ''' <summary>
  ''' The two tests are mutually exclusive. With f.rit hidden only p_schermo runs. Otherwise
  ''' n_intervento is reset, everything is unloaded and the current exercise is entered again
  ''' through ritorno.
  ''' </summary>
  Public Sub inizio()
    If f.rit.Visible = False Then
      p_schermo()
      Exit Sub
    End If
    If f.rit.Visible = True Then
      n_intervento = 0
      scarica_tutto()
      ritorno()
    End If

  End Sub

  ''' <summary>
  ''' Exercises 1 and 2 get 4, matching the four ne variants each handles. ult_eserc = 2 marks the
  ''' last exercise. Position and counters are reset to exercise 1, variant 1, sub-step 1 before
  ''' prep_intervento is called.
  ''' </summary>
  Public Sub prep_int()

    eserc(1) = 4
    eserc(2) = 4
    eserc(3) = 0
    eserc(4) = 0
    eserc(5) = 0
    eserc(6) = 0
    eserc(7) = 0
    eserc(8) = 0
    eserc(9) = 0
    eserc(10) = 0
    eserc(11) = 0
    eserc(12) = 0

    ult_eserc = 2

    esercx = 1
    ne = 1
    sotto_es = 1
    sotto_sotto_es = 1
    numi = 0

    prep_intervento()

  End Sub

  ''' <summary>
  ''' Public wrapper so that other code can re-enter the current exercise through the private
  ''' dispatcher.
  ''' </summary>
  Public Sub ritorno_int()

    ritorno()

  End Sub
 
  Private Sub ritorno()
    ' Shows how many exercises remain after the current one. With ult_eserc 2, esercx 1 shows 1
    ' and esercx 2 shows 0.
    f.conta_es.text = ult_eserc - esercx
    ' An esercx outside 1 to 12 matches no case, so nothing runs.
    Select Case esercx
      Case 1
        esercizio01()
      Case 2
        esercizio02()
      Case 3
        esercizio03()
      Case 4
        esercizio04()
      Case 5
        esercizio05()
      Case 6
        esercizio06()
      Case 7
        esercizio07()
      Case 8
        esercizio08()
      Case 9
        esercizio09()
      Case 10
        esercizio10()
      Case 11
        esercizio11()
      Case 12
        esercizio12()
    End Select

  End Sub

End Module
End Namespace
